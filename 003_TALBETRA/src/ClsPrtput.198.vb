' Rebuilds two work tables, JISYFINP3 and JISYFINP4, from the same key rows of JISY08KF741. Each
' function first empties its table. It then selects the NENDO, TCD and HCD rows that pass a shared
' set of filters. For each match it inserts one row holding 15 null columns followed by 120 zero
' columns. Both functions read gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and db, which are declared
' outside these methods and must be set before either one is called. The two functions write
' different tables, so they can run in either order.
Option Explicit On


Partial Public Class ClsPrtput

#Region "J070411FS3"
    ''' <summary>
    ''' Rebuilds JISYFINP3. g選択 chooses the HCD filter. With 0, only the row whose HCD equals
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every HCD of the same TCD whose 保険者マスタ row has SEL = 1 is
    ''' kept. Any other value matches neither branch, so nothing is inserted and the table is left
    ''' empty. g区分 must equal KBN exactly.
    ''' </summary>
    Public Function J070411FS3(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean

        ' Declared before Try so the Finally block can dispose it. It stays Nothing if the delete
        ' or the select throws before ExecuteSql2 returns.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Comm1 As String
        Dim Comm2 As String
        Dim Comm3 As String

        ' This starting value is replaced by True once the read loop finishes. Every failure path
        ' below rethrows instead, so a caller gets either True or an exception, never False.
        J070411FS3 = False

        '更新ワーク削除
        Comm1 = "delete from JISYFINP3;"
        '基データ
        Comm2 = "select "
        ' The tb1_ aliases are the names the insert loop reads back through Item. Renaming an
        ' alias requires the matching Item call to change with it.
        Comm2 = Comm2 + " tb1.NENDO as tb1_NENDO"
        Comm2 = Comm2 + ",tb1.TCD as tb1_TCD"
        Comm2 = Comm2 + ",tb1.HCD as tb1_HCD"
        Comm2 = Comm2 + " from JISY08KF741 as tb1"
        ' The year value is put inside quotes, while the TCD and HCD values on the next lines are
        ' written unquoted through ToString.
        Comm2 = Comm2 + "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' "
        Comm2 = Comm2 + " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " "
        ' With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350, the text becomes (tb1.HCD = 350 and 0 = 0) or (...
        ' = 1 and 0= 1), so only HCD 350 survives. With g選択 = 1, the first branch reads 1 = 0 and
        ' is always false.
        Comm2 = Comm2 + " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " "
        ' If 保険者マスタ has no row for a TCD and HCD pair, the subquery yields null. The comparison
        ' with 1 is then not true, and that HCD is dropped in mode 1.
        Comm2 = Comm2 + " and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1)) "
        ' BETWEEN is inclusive, so HCD 300 and 887 are both kept. The bound applies in both modes,
        ' so in mode 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300 to 887 yields no rows at all.
        Comm2 = Comm2 + " and  tb1.HCD between 300 and 887 "
        Comm2 = Comm2 + " and  tb1.DIV = 1 "
        ' Each single quote is doubled so that a quote inside g区分 cannot end the string literal
        ' early. For example, A'B is sent as 'A''B'.
        Comm2 = Comm2 + " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        Try

            ' The delete runs before the select so the table ends up holding only this run's rows.
            ' Without it, a second call would insert the same keys again.
            db.ExecuteSql(Comm1, -1)                                            ' Commandの実行

            ' ExecuteSql2 is the call that hands back a reader. ExecuteSql is used for the delete
            ' and the inserts, which return no rows.
            rs = db.ExecuteSql2(Comm2, -1)                                      ' Commandの実行

            With rs
                ' When nothing matches, the loop is skipped. The table then stays empty after the
                ' delete, and the function still returns True.
                If .HasRows Then
                    ' Each key row yields exactly one insert, issued while the reader is still
                    ' open. The number of JISYFINP3 rows therefore equals the number of rows the
                    ' select returns.
                    While .Read()
                        '基データがある

                        Comm3 = "insert into JISYFINP3("
                        ' The column list and the values list are paired by position only. There
                        ' are 3 key columns and 135 J columns, and the values supply 3 keys, 15
                        ' nulls and 120 zeros, 138 in all. Adding or removing a column here needs
                        ' a matching value at the same position.
                        Comm3 = Comm3 + "  NENDO"
                        Comm3 = Comm3 + " ,TCD"
                        Comm3 = Comm3 + " ,HCD"
                        ' The J3010xx block, J301001 through J301015, is the only one set to null.
                        ' Its fifteen columns pair with the fifteen null values.
                        Comm3 = Comm3 + " ,J301001"
                        Comm3 = Comm3 + " ,J301002"
                        Comm3 = Comm3 + " ,J301003"
                        Comm3 = Comm3 + " ,J301004"
                        Comm3 = Comm3 + " ,J301005"
                        Comm3 = Comm3 + " ,J301006"
                        Comm3 = Comm3 + " ,J301007"
                        Comm3 = Comm3 + " ,J301008"
                        Comm3 = Comm3 + " ,J301009"
                        Comm3 = Comm3 + " ,J301010"
                        Comm3 = Comm3 + " ,J301011"
                        Comm3 = Comm3 + " ,J301012"
                        Comm3 = Comm3 + " ,J301013"
                        Comm3 = Comm3 + " ,J301014"
                        Comm3 = Comm3 + " ,J301015"
                        ' From the J3011xx block on, every column gets 0. Each block numbers its
                        ' columns 01 to 15, and the blocks run 11, 12, 13, 14, 15, 17, 18, 19.
                        ' Eight blocks of fifteen make the 120 zeros.
                        Comm3 = Comm3 + " ,J301101"
                        Comm3 = Comm3 + " ,J301102"
                        Comm3 = Comm3 + " ,J301103"
                        Comm3 = Comm3 + " ,J301104"
                        Comm3 = Comm3 + " ,J301105"
                        Comm3 = Comm3 + " ,J301106"
                        Comm3 = Comm3 + " ,J301107"
                        Comm3 = Comm3 + " ,J301108"
                        Comm3 = Comm3 + " ,J301109"
                        Comm3 = Comm3 + " ,J301110"
                        Comm3 = Comm3 + " ,J301111"
                        Comm3 = Comm3 + " ,J301112"
                        Comm3 = Comm3 + " ,J301113"
                        Comm3 = Comm3 + " ,J301114"
                        Comm3 = Comm3 + " ,J301115"
                        ' The J3012xx columns take zero values 16 to 30 of the 120.
                        Comm3 = Comm3 + " ,J301201"
                        Comm3 = Comm3 + " ,J301202"
                        Comm3 = Comm3 + " ,J301203"
                        Comm3 = Comm3 + " ,J301204"
                        Comm3 = Comm3 + " ,J301205"
                        Comm3 = Comm3 + " ,J301206"
                        Comm3 = Comm3 + " ,J301207"
                        Comm3 = Comm3 + " ,J301208"
                        Comm3 = Comm3 + " ,J301209"
                        Comm3 = Comm3 + " ,J301210"
                        Comm3 = Comm3 + " ,J301211"
                        Comm3 = Comm3 + " ,J301212"
                        Comm3 = Comm3 + " ,J301213"
                        Comm3 = Comm3 + " ,J301214"
                        Comm3 = Comm3 + " ,J301215"
                        ' The J3013xx columns take zero values 31 to 45.
                        Comm3 = Comm3 + " ,J301301"
                        Comm3 = Comm3 + " ,J301302"
                        Comm3 = Comm3 + " ,J301303"
                        Comm3 = Comm3 + " ,J301304"
                        Comm3 = Comm3 + " ,J301305"
                        Comm3 = Comm3 + " ,J301306"
                        Comm3 = Comm3 + " ,J301307"
                        Comm3 = Comm3 + " ,J301308"
                        Comm3 = Comm3 + " ,J301309"
                        Comm3 = Comm3 + " ,J301310"
                        Comm3 = Comm3 + " ,J301311"
                        Comm3 = Comm3 + " ,J301312"
                        Comm3 = Comm3 + " ,J301313"
                        Comm3 = Comm3 + " ,J301314"
                        Comm3 = Comm3 + " ,J301315"
                        ' The J3014xx columns take zero values 46 to 60.
                        Comm3 = Comm3 + " ,J301401"
                        Comm3 = Comm3 + " ,J301402"
                        Comm3 = Comm3 + " ,J301403"
                        Comm3 = Comm3 + " ,J301404"
                        Comm3 = Comm3 + " ,J301405"
                        Comm3 = Comm3 + " ,J301406"
                        Comm3 = Comm3 + " ,J301407"
                        Comm3 = Comm3 + " ,J301408"
                        Comm3 = Comm3 + " ,J301409"
                        Comm3 = Comm3 + " ,J301410"
                        Comm3 = Comm3 + " ,J301411"
                        Comm3 = Comm3 + " ,J301412"
                        Comm3 = Comm3 + " ,J301413"
                        Comm3 = Comm3 + " ,J301414"
                        Comm3 = Comm3 + " ,J301415"
                        ' The J3015xx columns take zero values 61 to 75.
                        Comm3 = Comm3 + " ,J301501"
                        Comm3 = Comm3 + " ,J301502"
                        Comm3 = Comm3 + " ,J301503"
                        Comm3 = Comm3 + " ,J301504"
                        Comm3 = Comm3 + " ,J301505"
                        Comm3 = Comm3 + " ,J301506"
                        Comm3 = Comm3 + " ,J301507"
                        Comm3 = Comm3 + " ,J301508"
                        Comm3 = Comm3 + " ,J301509"
                        Comm3 = Comm3 + " ,J301510"
                        Comm3 = Comm3 + " ,J301511"
                        Comm3 = Comm3 + " ,J301512"
                        Comm3 = Comm3 + " ,J301513"
                        Comm3 = Comm3 + " ,J301514"
                        Comm3 = Comm3 + " ,J301515"
                        ' J3017xx follows J3015xx directly in this list. Because the values list
                        ' has no gap, J301701 pairs with zero number 76.
                        Comm3 = Comm3 + " ,J301701"
                        Comm3 = Comm3 + " ,J301702"
                        Comm3 = Comm3 + " ,J301703"
                        Comm3 = Comm3 + " ,J301704"
                        Comm3 = Comm3 + " ,J301705"
                        Comm3 = Comm3 + " ,J301706"
                        Comm3 = Comm3 + " ,J301707"
                        Comm3 = Comm3 + " ,J301708"
                        Comm3 = Comm3 + " ,J301709"
                        Comm3 = Comm3 + " ,J301710"
                        Comm3 = Comm3 + " ,J301711"
                        Comm3 = Comm3 + " ,J301712"
                        Comm3 = Comm3 + " ,J301713"
                        Comm3 = Comm3 + " ,J301714"
                        Comm3 = Comm3 + " ,J301715"
                        ' The J3018xx columns take zero values 91 to 105.
                        Comm3 = Comm3 + " ,J301801"
                        Comm3 = Comm3 + " ,J301802"
                        Comm3 = Comm3 + " ,J301803"
                        Comm3 = Comm3 + " ,J301804"
                        Comm3 = Comm3 + " ,J301805"
                        Comm3 = Comm3 + " ,J301806"
                        Comm3 = Comm3 + " ,J301807"
                        Comm3 = Comm3 + " ,J301808"
                        Comm3 = Comm3 + " ,J301809"
                        Comm3 = Comm3 + " ,J301810"
                        Comm3 = Comm3 + " ,J301811"
                        Comm3 = Comm3 + " ,J301812"
                        Comm3 = Comm3 + " ,J301813"
                        Comm3 = Comm3 + " ,J301814"
                        Comm3 = Comm3 + " ,J301815"
                        ' The J3019xx columns take the last zeros, 106 to 120.
                        Comm3 = Comm3 + " ,J301901"
                        Comm3 = Comm3 + " ,J301902"
                        Comm3 = Comm3 + " ,J301903"
                        Comm3 = Comm3 + " ,J301904"
                        Comm3 = Comm3 + " ,J301905"
                        Comm3 = Comm3 + " ,J301906"
                        Comm3 = Comm3 + " ,J301907"
                        Comm3 = Comm3 + " ,J301908"
                        Comm3 = Comm3 + " ,J301909"
                        Comm3 = Comm3 + " ,J301910"
                        Comm3 = Comm3 + " ,J301911"
                        Comm3 = Comm3 + " ,J301912"
                        Comm3 = Comm3 + " ,J301913"
                        Comm3 = Comm3 + " ,J301914"
                        Comm3 = Comm3 + " ,J301915"
                        ' The column list closes here at 138 names.
                        Comm3 = Comm3 + ")"
                        Comm3 = Comm3 + " values("
                        ' NENDO is copied back inside quotes exactly as read, so the work row
                        ' carries the same year that passed the filter.
                        Comm3 = Comm3 + (" '" + .Item("tb1_NENDO") + "'")
                        ' TCD and HCD are written unquoted, the same way the select compared them.
                        Comm3 = Comm3 + "," & .Item("tb1_TCD").ToString
                        Comm3 = Comm3 + "," & .Item("tb1_HCD").ToString
                        ' The first fifteen values are SQL null, one for each column from J301001
                        ' to J301015.
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        ' Zero values start here. The first fifteen fill J301101 to J301115, and
                        ' the last fifteen fill J301901 to J301915.
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        ' Each insert is sent as a separate command, one per key row.
                        Comm3 = Comm3 + ");"
                        ' This runs inside the loop, so a failure on any row jumps to the Catch
                        ' block. Rows already inserted before that failure are not removed here.
                        db.ExecuteSql(Comm3, -1)

                    End While
                End If


                ' This line is reached both after the loop and when there are no rows, so an empty
                ' match also counts as success.
                J070411FS3 = True
            End With

        Catch ex As Exception
            ' Adds the function name to the front of the message and keeps the original exception
            ' as InnerException, so a caller can tell which of the two builders failed.
            Throw New Exception("J070411FS3 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both the success path and the failure path. The Nothing check
            ' covers a failure that happens before the reader was assigned.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

    End Function
#End Region

#Region "J070411FS4"
    ''' <summary>
    ''' Does for JISYFINP4 what J070411FS3 does for JISYFINP3: the same select, the same g選択 and g区分
    ''' rules, and the same layout of 15 nulls then 120 zeros, with column names prefixed J4 instead
    ''' of J3. A change to the filter in one function has to be copied to the other for both tables
    ''' to hold the same keys.
    ''' </summary>
    Public Function J070411FS4(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean

        ' The reader has the same lifetime as in J070411FS3: it is declared before Try and
        ' released in Finally.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Comm1 As String
        Dim Comm2 As String
        Dim Comm3 As String

        ' As in J070411FS3, this False is overwritten by True or bypassed by a throw.
        J070411FS4 = False

        '更新ワーク削除
        Comm1 = "delete from JISYFINP4;"
        '基データ
        Comm2 = "select "
        ' The keys come straight from JISY08KF741, not from JISYFINP3, so this function does not
        ' rely on J070411FS3 having run first.
        Comm2 = Comm2 + " tb1.NENDO as tb1_NENDO"
        Comm2 = Comm2 + ",tb1.TCD as tb1_TCD"
        Comm2 = Comm2 + ",tb1.HCD as tb1_HCD"
        Comm2 = Comm2 + " from JISY08KF741 as tb1"
        ' The year filter uses the same value as J070411FS3, so two calls made without changing
        ' gﾈﾝﾄﾞ select the same years.
        Comm2 = Comm2 + "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' "
        Comm2 = Comm2 + " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " "
        Comm2 = Comm2 + " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " "
        ' Suppose g選択 = 1 and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13. Then every HCD row under TCD 13 whose 保険者マスタ
        ' SEL is 1 passes, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plays no part.
        Comm2 = Comm2 + " and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1)) "
        ' Even in mode 1, a flagged HCD below 300 or above 887 is still excluded.
        Comm2 = Comm2 + " and  tb1.HCD between 300 and 887 "
        ' Only rows with DIV = 1 are used. Rows with any other DIV value are never copied into the
        ' work table.
        Comm2 = Comm2 + " and  tb1.DIV = 1 "
        ' The quote doubling matches J070411FS3, so a g区分 such as A'B selects the same KBN in both
        ' functions.
        Comm2 = Comm2 + " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        Try


            ' Clears only JISYFINP4, so JISYFINP3 keeps whatever J070411FS3 last wrote.
            db.ExecuteSql(Comm1, -1)                                            ' Commandの実行

            ' The reader stays open through the loop while each insert is sent through the same db
            ' object.
            rs = db.ExecuteSql2(Comm2, -1)                                      ' Commandの実行

            With rs
                ' With no matching keys, JISYFINP4 ends up empty and the function still succeeds.
                If .HasRows Then
                    ' Again, one insert is issued per key row, so the row counts of the select and
                    ' JISYFINP4 match.
                    While .Read()
                        '基データがある

                        Comm3 = "insert into JISYFINP4("
                        ' Positions pair up exactly as in J070411FS3: 3 keys, 15 null columns,
                        ' then 120 zero columns.
                        Comm3 = Comm3 + "  NENDO"
                        Comm3 = Comm3 + " ,TCD"
                        Comm3 = Comm3 + " ,HCD"
                        ' J401001 to J401015 are the fifteen columns that receive null.
                        Comm3 = Comm3 + " ,J401001"
                        Comm3 = Comm3 + " ,J401002"
                        Comm3 = Comm3 + " ,J401003"
                        Comm3 = Comm3 + " ,J401004"
                        Comm3 = Comm3 + " ,J401005"
                        Comm3 = Comm3 + " ,J401006"
                        Comm3 = Comm3 + " ,J401007"
                        Comm3 = Comm3 + " ,J401008"
                        Comm3 = Comm3 + " ,J401009"
                        Comm3 = Comm3 + " ,J401010"
                        Comm3 = Comm3 + " ,J401011"
                        Comm3 = Comm3 + " ,J401012"
                        Comm3 = Comm3 + " ,J401013"
                        Comm3 = Comm3 + " ,J401014"
                        Comm3 = Comm3 + " ,J401015"
                        ' J401101 is the first zero column, and J401115 takes zero number 15.
                        Comm3 = Comm3 + " ,J401101"
                        Comm3 = Comm3 + " ,J401102"
                        Comm3 = Comm3 + " ,J401103"
                        Comm3 = Comm3 + " ,J401104"
                        Comm3 = Comm3 + " ,J401105"
                        Comm3 = Comm3 + " ,J401106"
                        Comm3 = Comm3 + " ,J401107"
                        Comm3 = Comm3 + " ,J401108"
                        Comm3 = Comm3 + " ,J401109"
                        Comm3 = Comm3 + " ,J401110"
                        Comm3 = Comm3 + " ,J401111"
                        Comm3 = Comm3 + " ,J401112"
                        Comm3 = Comm3 + " ,J401113"
                        Comm3 = Comm3 + " ,J401114"
                        Comm3 = Comm3 + " ,J401115"
                        Comm3 = Comm3 + " ,J401201"
                        Comm3 = Comm3 + " ,J401202"
                        Comm3 = Comm3 + " ,J401203"
                        Comm3 = Comm3 + " ,J401204"
                        Comm3 = Comm3 + " ,J401205"
                        Comm3 = Comm3 + " ,J401206"
                        Comm3 = Comm3 + " ,J401207"
                        Comm3 = Comm3 + " ,J401208"
                        Comm3 = Comm3 + " ,J401209"
                        Comm3 = Comm3 + " ,J401210"
                        Comm3 = Comm3 + " ,J401211"
                        Comm3 = Comm3 + " ,J401212"
                        Comm3 = Comm3 + " ,J401213"
                        Comm3 = Comm3 + " ,J401214"
                        Comm3 = Comm3 + " ,J401215"
                        Comm3 = Comm3 + " ,J401301"
                        Comm3 = Comm3 + " ,J401302"
                        Comm3 = Comm3 + " ,J401303"
                        Comm3 = Comm3 + " ,J401304"
                        Comm3 = Comm3 + " ,J401305"
                        Comm3 = Comm3 + " ,J401306"
                        Comm3 = Comm3 + " ,J401307"
                        Comm3 = Comm3 + " ,J401308"
                        Comm3 = Comm3 + " ,J401309"
                        Comm3 = Comm3 + " ,J401310"
                        Comm3 = Comm3 + " ,J401311"
                        Comm3 = Comm3 + " ,J401312"
                        Comm3 = Comm3 + " ,J401313"
                        Comm3 = Comm3 + " ,J401314"
                        Comm3 = Comm3 + " ,J401315"
                        Comm3 = Comm3 + " ,J401401"
                        Comm3 = Comm3 + " ,J401402"
                        Comm3 = Comm3 + " ,J401403"
                        Comm3 = Comm3 + " ,J401404"
                        Comm3 = Comm3 + " ,J401405"
                        Comm3 = Comm3 + " ,J401406"
                        Comm3 = Comm3 + " ,J401407"
                        Comm3 = Comm3 + " ,J401408"
                        Comm3 = Comm3 + " ,J401409"
                        Comm3 = Comm3 + " ,J401410"
                        Comm3 = Comm3 + " ,J401411"
                        Comm3 = Comm3 + " ,J401412"
                        Comm3 = Comm3 + " ,J401413"
                        Comm3 = Comm3 + " ,J401414"
                        Comm3 = Comm3 + " ,J401415"
                        Comm3 = Comm3 + " ,J401501"
                        Comm3 = Comm3 + " ,J401502"
                        Comm3 = Comm3 + " ,J401503"
                        Comm3 = Comm3 + " ,J401504"
                        Comm3 = Comm3 + " ,J401505"
                        Comm3 = Comm3 + " ,J401506"
                        Comm3 = Comm3 + " ,J401507"
                        Comm3 = Comm3 + " ,J401508"
                        Comm3 = Comm3 + " ,J401509"
                        Comm3 = Comm3 + " ,J401510"
                        Comm3 = Comm3 + " ,J401511"
                        Comm3 = Comm3 + " ,J401512"
                        Comm3 = Comm3 + " ,J401513"
                        Comm3 = Comm3 + " ,J401514"
                        Comm3 = Comm3 + " ,J401515"
                        ' As in the J3 list, J4017xx comes right after J4015xx. J401701 therefore
                        ' takes zero number 76, and J401715 takes number 90.
                        Comm3 = Comm3 + " ,J401701"
                        Comm3 = Comm3 + " ,J401702"
                        Comm3 = Comm3 + " ,J401703"
                        Comm3 = Comm3 + " ,J401704"
                        Comm3 = Comm3 + " ,J401705"
                        Comm3 = Comm3 + " ,J401706"
                        Comm3 = Comm3 + " ,J401707"
                        Comm3 = Comm3 + " ,J401708"
                        Comm3 = Comm3 + " ,J401709"
                        Comm3 = Comm3 + " ,J401710"
                        Comm3 = Comm3 + " ,J401711"
                        Comm3 = Comm3 + " ,J401712"
                        Comm3 = Comm3 + " ,J401713"
                        Comm3 = Comm3 + " ,J401714"
                        Comm3 = Comm3 + " ,J401715"
                        Comm3 = Comm3 + " ,J401801"
                        Comm3 = Comm3 + " ,J401802"
                        Comm3 = Comm3 + " ,J401803"
                        Comm3 = Comm3 + " ,J401804"
                        Comm3 = Comm3 + " ,J401805"
                        Comm3 = Comm3 + " ,J401806"
                        Comm3 = Comm3 + " ,J401807"
                        Comm3 = Comm3 + " ,J401808"
                        Comm3 = Comm3 + " ,J401809"
                        Comm3 = Comm3 + " ,J401810"
                        Comm3 = Comm3 + " ,J401811"
                        Comm3 = Comm3 + " ,J401812"
                        Comm3 = Comm3 + " ,J401813"
                        Comm3 = Comm3 + " ,J401814"
                        Comm3 = Comm3 + " ,J401815"
                        ' J401901 to J401915 take the final zeros, 106 to 120.
                        Comm3 = Comm3 + " ,J401901"
                        Comm3 = Comm3 + " ,J401902"
                        Comm3 = Comm3 + " ,J401903"
                        Comm3 = Comm3 + " ,J401904"
                        Comm3 = Comm3 + " ,J401905"
                        Comm3 = Comm3 + " ,J401906"
                        Comm3 = Comm3 + " ,J401907"
                        Comm3 = Comm3 + " ,J401908"
                        Comm3 = Comm3 + " ,J401909"
                        Comm3 = Comm3 + " ,J401910"
                        Comm3 = Comm3 + " ,J401911"
                        Comm3 = Comm3 + " ,J401912"
                        Comm3 = Comm3 + " ,J401913"
                        Comm3 = Comm3 + " ,J401914"
                        Comm3 = Comm3 + " ,J401915"
                        ' That completes 138 column names, matching the 138 values that follow.
                        Comm3 = Comm3 + ")"
                        Comm3 = Comm3 + " values("
                        ' The year is re-quoted from the reader value, so JISYFINP4 rows carry the
                        ' filtered NENDO unchanged.
                        Comm3 = Comm3 + (" '" + .Item("tb1_NENDO") + "'")
                        ' TCD and HCD are written unquoted, as they were in the select.
                        Comm3 = Comm3 + "," & .Item("tb1_TCD").ToString
                        Comm3 = Comm3 + "," & .Item("tb1_HCD").ToString
                        ' These fifteen nulls line up with J401001 through J401015.
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        Comm3 = Comm3 + ",null"
                        ' The 120 zeros begin here, in block order 11 to 15, then 17 to 19.
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ",0"
                        Comm3 = Comm3 + ");"
                        ' A failing insert leaves the rows written before it in place and goes to
                        ' the Catch block.
                        db.ExecuteSql(Comm3, -1)
                    End While
                End If


                ' Success is reported whether or not any row was inserted.
                J070411FS4 = True
            End With

        Catch ex As Exception
            ' The J070411FS4 prefix separates this failure from one raised by J070411FS3 when both
            ' are called in turn.
            Throw New Exception("J070411FS4 " & ex.Message, ex)
        Finally
            ' The reader is released here whether the loop finished or threw.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

    End Function
#End Region

End Class
