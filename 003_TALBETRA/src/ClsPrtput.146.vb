' Two parallel routines rebuild the work tables JISYFINP1 and JISYFINP2. Each one empties its
' table and reads the NENDO/TCD/HCD keys from JISY09F31 that match the globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the g選択 mode, then inserts one row per key. In every
' inserted row the first block of 15 J columns is null and the other 150 J columns are 0. The two
' methods run the same selection and differ only in the target table and the column prefix (J1
' versus J2), so neither needs the other to have run. The globals must be set before either call
' because they are pasted straight into the SQL text. Option Strict Off is needed where a reader
' value of type Object is joined with + into the insert text.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsPrtput

    '---------------------------------------------------------------
    ' 実行処理その１(集計用ワークの削除及び作成)
    '---------------------------------------------------------------
    Public Function J08031FS1(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained. If
        ' the delete throws, ExecuteSql2 is never reached and there is nothing to dispose.
        Dim myDataReader As OdbcDataReader = Nothing
        ' Stays False until every row has been inserted. Because the Catch always rethrows, the
        ' method in practice returns True or throws, and never returns False.
        Dim rtn As Boolean = False
        ' The delete has no WHERE clause, so it removes every row in JISYFINP1, including rows for
        ' other NENDO or TCD values, not only the keys about to be rebuilt.
        Dim strDelSQL As String = "delete from JISYFINP1;"
        Dim strSQL As String
        ' Only the three key columns are read. Everything else in the inserted row is a constant,
        ' so nothing more is needed from JISY09F31.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & " from JISY09F31 as tb1"
        ' g選択 switches between two branches that exclude each other. With g選択 = 0 the text becomes
        ' "(tb1.HCD = 350 and 0 = 0) or (... and 0 = 1)" when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 350, so only HCD 350
        ' qualifies. With g選択 = 1 the first branch is false, and every HCD whose 保険者マスタ row for
        ' the same TCD/HCD has SEL = 1 qualifies. An HCD with no 保険者マスタ row gives a null subquery
        ' result, so it fails "= 1" and is skipped. Any other g選択 value matches nothing. HCD must
        ' also fall in 300..887 inclusive, and DIV must be 1. NENDO is compared as a quoted
        ' string, while TCD and HCD are compared as bare numbers.
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & _
                         " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                         "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                         "  and   " & g選択.ToString & " = 0) " + _
                         "or ( (select SEL " + _
                         "from 保険者マスタ " + _
                         "where  TCD = tb1.TCD " + _
                         " and  HCD = tb1.HCD)  = 1 " + _
                         " and   " & g選択.ToString & "= 1))" + _
                         "  and  tb1.HCD between 300 and 887" + _
                         "  and  tb1.DIV = 1"
        ' Any failure in the delete, the select or any single insert goes to the Catch below. Rows
        ' already inserted before the failure stay in the table.
        Try
            ' The delete runs before the select. If the select or an insert then fails, JISYFINP1
            ' is left empty or partly filled rather than holding the previous contents.
            db.ExecuteSql(strDelSQL, -1)
            ' The reader stays open for the whole loop, and the inserts are issued while it is
            ' still positioned on the current row.
            myDataReader = db.ExecuteSql2(strSQL, -1)

            ' When no key matches, the loop is skipped and the method still succeeds, leaving
            ' JISYFINP1 empty after the delete.
            If myDataReader.HasRows = True Then
                ' Each Read advances to one selected key and produces exactly one insert, so N
                ' matching keys give N rows in JISYFINP1.
                While myDataReader.Read()

                    '集計データワークに一連番号毎の各項目に該当する人数のﾃﾞｰﾀを追加

                    Dim intst As String = "insert into JISYFINP1("
                    ' The column list and the values list below are matched by position only.
                    ' Adding, removing or reordering a column here needs the same change to the
                    ' values, or the insert fails or writes values into the wrong columns.
                    intst = intst & "  NENDO"
                    intst = intst & " ,TCD"
                    intst = intst & " ,HCD"
                    ' The J1010xx block of 15 columns is the one that receives null rather than 0
                    ' in the values list.
                    intst = intst & " ,J101001"
                    intst = intst & " ,J101002"
                    intst = intst & " ,J101003"
                    intst = intst & " ,J101004"
                    intst = intst & " ,J101005"
                    intst = intst & " ,J101006"
                    intst = intst & " ,J101007"
                    intst = intst & " ,J101008"
                    intst = intst & " ,J101009"
                    intst = intst & " ,J101010"
                    intst = intst & " ,J101011"
                    intst = intst & " ,J101012"
                    intst = intst & " ,J101013"
                    intst = intst & " ,J101014"
                    intst = intst & " ,J101015"
                    '1乗数用（汎用回数40歳以上男)
                    intst = intst & " ,J101101"
                    intst = intst & " ,J101102"
                    intst = intst & " ,J101103"
                    intst = intst & " ,J101104"
                    intst = intst & " ,J101105"
                    intst = intst & " ,J101106"
                    intst = intst & " ,J101107"
                    intst = intst & " ,J101108"
                    intst = intst & " ,J101109"
                    intst = intst & " ,J101110"
                    intst = intst & " ,J101111"
                    intst = intst & " ,J101112"
                    intst = intst & " ,J101113"
                    intst = intst & " ,J101114"
                    intst = intst & " ,J101115"
                    '1乗数用（汎用回数40～64歳男)
                    intst = intst & " ,J101201"
                    intst = intst & " ,J101202"
                    intst = intst & " ,J101203"
                    intst = intst & " ,J101204"
                    intst = intst & " ,J101205"
                    intst = intst & " ,J101206"
                    intst = intst & " ,J101207"
                    intst = intst & " ,J101208"
                    intst = intst & " ,J101209"
                    intst = intst & " ,J101210"
                    intst = intst & " ,J101211"
                    intst = intst & " ,J101212"
                    intst = intst & " ,J101213"
                    intst = intst & " ,J101214"
                    intst = intst & " ,J101215"
                    '1乗数用（汎用回数65歳以上男)
                    intst = intst & " ,J101301"
                    intst = intst & " ,J101302"
                    intst = intst & " ,J101303"
                    intst = intst & " ,J101304"
                    intst = intst & " ,J101305"
                    intst = intst & " ,J101306"
                    intst = intst & " ,J101307"
                    intst = intst & " ,J101308"
                    intst = intst & " ,J101309"
                    intst = intst & " ,J101310"
                    intst = intst & " ,J101311"
                    intst = intst & " ,J101312"
                    intst = intst & " ,J101313"
                    intst = intst & " ,J101314"
                    intst = intst & " ,J101315"
                    '1乗数用（汎用回数40歳以上女)
                    intst = intst & " ,J101401"
                    intst = intst & " ,J101402"
                    intst = intst & " ,J101403"
                    intst = intst & " ,J101404"
                    intst = intst & " ,J101405"
                    intst = intst & " ,J101406"
                    intst = intst & " ,J101407"
                    intst = intst & " ,J101408"
                    intst = intst & " ,J101409"
                    intst = intst & " ,J101410"
                    intst = intst & " ,J101411"
                    intst = intst & " ,J101412"
                    intst = intst & " ,J101413"
                    intst = intst & " ,J101414"
                    intst = intst & " ,J101415"
                    '1乗数用（汎用回数40～64歳女)
                    intst = intst & " ,J101501"
                    intst = intst & " ,J101502"
                    intst = intst & " ,J101503"
                    intst = intst & " ,J101504"
                    intst = intst & " ,J101505"
                    intst = intst & " ,J101506"
                    intst = intst & " ,J101507"
                    intst = intst & " ,J101508"
                    intst = intst & " ,J101509"
                    intst = intst & " ,J101510"
                    intst = intst & " ,J101511"
                    intst = intst & " ,J101512"
                    intst = intst & " ,J101513"
                    intst = intst & " ,J101514"
                    intst = intst & " ,J101515"
                    '1乗数用（汎用回数65歳以上女)
                    intst = intst & " ,J101601"
                    intst = intst & " ,J101602"
                    intst = intst & " ,J101603"
                    intst = intst & " ,J101604"
                    intst = intst & " ,J101605"
                    intst = intst & " ,J101606"
                    intst = intst & " ,J101607"
                    intst = intst & " ,J101608"
                    intst = intst & " ,J101609"
                    intst = intst & " ,J101610"
                    intst = intst & " ,J101611"
                    intst = intst & " ,J101612"
                    intst = intst & " ,J101613"
                    intst = intst & " ,J101614"
                    intst = intst & " ,J101615"
                    '2特定保健指導指導対象レベル分布（Ⅰ)
                    intst = intst & " ,J101701"
                    intst = intst & " ,J101702"
                    intst = intst & " ,J101703"
                    intst = intst & " ,J101704"
                    intst = intst & " ,J101705"
                    intst = intst & " ,J101706"
                    intst = intst & " ,J101707"
                    intst = intst & " ,J101708"
                    intst = intst & " ,J101709"
                    intst = intst & " ,J101710"
                    intst = intst & " ,J101711"
                    intst = intst & " ,J101712"
                    intst = intst & " ,J101713"
                    intst = intst & " ,J101714"
                    intst = intst & " ,J101715"
                    '2特定保健指導指導対象レベル分布（Ⅱ)
                    intst = intst & " ,J101801"
                    intst = intst & " ,J101802"
                    intst = intst & " ,J101803"
                    intst = intst & " ,J101804"
                    intst = intst & " ,J101805"
                    intst = intst & " ,J101806"
                    intst = intst & " ,J101807"
                    intst = intst & " ,J101808"
                    intst = intst & " ,J101809"
                    intst = intst & " ,J101810"
                    intst = intst & " ,J101811"
                    intst = intst & " ,J101812"
                    intst = intst & " ,J101813"
                    intst = intst & " ,J101814"
                    intst = intst & " ,J101815"
                    '2特定保健指導指導対象レベル分布（Ⅲ)
                    intst = intst & " ,J101901"
                    intst = intst & " ,J101902"
                    intst = intst & " ,J101903"
                    intst = intst & " ,J101904"
                    intst = intst & " ,J101905"
                    intst = intst & " ,J101906"
                    intst = intst & " ,J101907"
                    intst = intst & " ,J101908"
                    intst = intst & " ,J101909"
                    intst = intst & " ,J101910"
                    intst = intst & " ,J101911"
                    intst = intst & " ,J101912"
                    intst = intst & " ,J101913"
                    intst = intst & " ,J101914"
                    intst = intst & " ,J101915"
                    '3健診に関する情報-指導区分
                    intst = intst & " ,J116101"
                    intst = intst & " ,J116102"
                    intst = intst & " ,J116103"
                    intst = intst & " ,J116104"
                    intst = intst & " ,J116105"
                    intst = intst & " ,J116106"
                    intst = intst & " ,J116107"
                    intst = intst & " ,J116108"
                    intst = intst & " ,J116109"
                    intst = intst & " ,J116110"
                    intst = intst & " ,J116111"
                    intst = intst & " ,J116112"
                    intst = intst & " ,J116113"
                    intst = intst & " ,J116114"
                    intst = intst & " ,J116115"
                    ' At this point the list holds 168 columns: NENDO, TCD, HCD plus 11 blocks of
                    ' 15 J columns.
                    intst = intst & ")"
                    ' The values must also come to 168: three key values, then 15 nulls, then 150
                    ' zeros.
                    intst = intst & " values("
                    ' NENDO is wrapped in single quotes as a string literal. The reader value is
                    ' an Object joined with +, which compiles only because Option Strict is Off.
                    intst += " '" + myDataReader("tb1_NENDO") + "'"
                    ' TCD and HCD are written without quotes, in the same numeric form the select
                    ' compared them in.
                    intst = intst & "," & myDataReader("tb1_TCD").ToString
                    intst = intst & "," & myDataReader("tb1_HCD").ToString
                    ' These 15 nulls line up with J101001 to J101015. For example, the 4th value
                    ' in the list lands in J101001 and the 18th in J101015.
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    ' The first 0 is the 19th value and lands in J101101. Counting 150 zeros from
                    ' here, the last one lands in J116115.
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    ' Closes the values list; the count here must equal the 168 columns named
                    ' above.
                    intst = intst & ");"
                    ' One statement runs per selected key, with no batching in this method. A
                    ' failure on any row stops the loop and leaves the earlier rows in place.
                    db.ExecuteSql(intst, -1)
                End While
            End If
            ' Reached only after the delete, the select and every insert have completed.
            rtn = True
        Catch ex As Exception
            ' The method name is put in front of the message so the caller can tell which rebuild
            ' failed. The original exception is kept as the inner exception.
            Throw New System.Exception("J08031FS1 " & ex.Message, ex)
        Finally
            ' The reader is disposed even when an insert throws, so it is released on both the
            ' success path and the failure path.
            If myDataReader IsNot Nothing Then
                myDataReader.Dispose()
            End If
        End Try
        ' Returns True here, because a failure has already left the method through the rethrow in
        ' the Catch.
        Return rtn
    End Function

    '---------------------------------------------------------------
    ' 実行処理その２(集計用ワークの削除及び作成)
    '　           共同　事業所別
    '---------------------------------------------------------------
    Public Function J08031FS2(ByVal g選択 As Integer) As Boolean
        ' Set to Nothing for the same reason as in J08031FS1: the Finally check must work when the
        ' delete throws before a reader exists.
        Dim myDataReader As OdbcDataReader = Nothing
        ' As in J08031FS1, this is only set True at the end, and failures leave the method as
        ' exceptions rather than returning False.
        Dim rtn As Boolean = False
        ' Clears the whole of JISYFINP2 with no condition. JISYFINP1 is not touched by this
        ' method.
        Dim strDelSQL As String = "delete from JISYFINP2;"
        Dim strSQL As String
        ' The selection is character for character the same as in J08031FS1, so for the same
        ' globals and g選択 both work tables receive the same set of keys.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & " from JISY09F31 as tb1"
        ' The same two modes apply as in J08031FS1: g選択 = 0 picks only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択 = 1
        ' picks every HCD flagged SEL = 1 in 保険者マスタ, and any other value picks nothing. A change
        ' to one method's filter has to be copied to the other to keep the two tables on the same
        ' keys.
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & _
                         " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                         "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                         "  and   " & g選択.ToString & " = 0) " + _
                         "or ( (select SEL " + _
                         "from 保険者マスタ " + _
                         "where  TCD = tb1.TCD " + _
                         " and  HCD = tb1.HCD)  = 1 " + _
                         " and   " & g選択.ToString & "= 1))" + _
                         "  and  tb1.HCD between 300 and 887" + _
                         "  and  tb1.DIV = 1"
        ' A failure at any step is rethrown below. Rows already inserted into JISYFINP2 stay in
        ' place.
        Try
            ' The delete comes first, so a failed select or insert leaves JISYFINP2 empty or
            ' partial, not with its earlier rows.
            db.ExecuteSql(strDelSQL, -1)
            ' The reader is held open while each row's insert is built and run.
            myDataReader = db.ExecuteSql2(strSQL, -1)

            ' When nothing matches, JISYFINP2 stays empty and the method still returns True.
            If myDataReader.HasRows = True Then
                ' One insert is issued per selected key.
                While myDataReader.Read()

                    '集計データワークに一連番号毎の各項目に該当する人数のﾃﾞｰﾀを追加

                    Dim intst As String = "insert into JISYFINP2("
                    ' The layout mirrors J08031FS1 with prefix J2 instead of J1. Columns and
                    ' values are matched purely by position, so both lists must change together.
                    intst = intst & "  NENDO"
                    intst = intst & " ,TCD"
                    intst = intst & " ,HCD"
                    ' The J2010xx block is the one that receives null, matching the J1010xx block
                    ' in JISYFINP1.
                    intst = intst & " ,J201001"
                    intst = intst & " ,J201002"
                    intst = intst & " ,J201003"
                    intst = intst & " ,J201004"
                    intst = intst & " ,J201005"
                    intst = intst & " ,J201006"
                    intst = intst & " ,J201007"
                    intst = intst & " ,J201008"
                    intst = intst & " ,J201009"
                    intst = intst & " ,J201010"
                    intst = intst & " ,J201011"
                    intst = intst & " ,J201012"
                    intst = intst & " ,J201013"
                    intst = intst & " ,J201014"
                    intst = intst & " ,J201015"
                    '1乗数用（汎用回数40歳以上男)
                    intst = intst & " ,J201101"
                    intst = intst & " ,J201102"
                    intst = intst & " ,J201103"
                    intst = intst & " ,J201104"
                    intst = intst & " ,J201105"
                    intst = intst & " ,J201106"
                    intst = intst & " ,J201107"
                    intst = intst & " ,J201108"
                    intst = intst & " ,J201109"
                    intst = intst & " ,J201110"
                    intst = intst & " ,J201111"
                    intst = intst & " ,J201112"
                    intst = intst & " ,J201113"
                    intst = intst & " ,J201114"
                    intst = intst & " ,J201115"
                    '1乗数用（汎用回数40～64歳男)
                    intst = intst & " ,J201201"
                    intst = intst & " ,J201202"
                    intst = intst & " ,J201203"
                    intst = intst & " ,J201204"
                    intst = intst & " ,J201205"
                    intst = intst & " ,J201206"
                    intst = intst & " ,J201207"
                    intst = intst & " ,J201208"
                    intst = intst & " ,J201209"
                    intst = intst & " ,J201210"
                    intst = intst & " ,J201211"
                    intst = intst & " ,J201212"
                    intst = intst & " ,J201213"
                    intst = intst & " ,J201214"
                    intst = intst & " ,J201215"
                    '1乗数用（汎用回数65歳以上男)
                    intst = intst & " ,J201301"
                    intst = intst & " ,J201302"
                    intst = intst & " ,J201303"
                    intst = intst & " ,J201304"
                    intst = intst & " ,J201305"
                    intst = intst & " ,J201306"
                    intst = intst & " ,J201307"
                    intst = intst & " ,J201308"
                    intst = intst & " ,J201309"
                    intst = intst & " ,J201310"
                    intst = intst & " ,J201311"
                    intst = intst & " ,J201312"
                    intst = intst & " ,J201313"
                    intst = intst & " ,J201314"
                    intst = intst & " ,J201315"
                    '1乗数用（汎用回数40歳以上女)
                    intst = intst & " ,J201401"
                    intst = intst & " ,J201402"
                    intst = intst & " ,J201403"
                    intst = intst & " ,J201404"
                    intst = intst & " ,J201405"
                    intst = intst & " ,J201406"
                    intst = intst & " ,J201407"
                    intst = intst & " ,J201408"
                    intst = intst & " ,J201409"
                    intst = intst & " ,J201410"
                    intst = intst & " ,J201411"
                    intst = intst & " ,J201412"
                    intst = intst & " ,J201413"
                    intst = intst & " ,J201414"
                    intst = intst & " ,J201415"
                    '1乗数用（汎用回数40～64歳女)
                    intst = intst & " ,J201501"
                    intst = intst & " ,J201502"
                    intst = intst & " ,J201503"
                    intst = intst & " ,J201504"
                    intst = intst & " ,J201505"
                    intst = intst & " ,J201506"
                    intst = intst & " ,J201507"
                    intst = intst & " ,J201508"
                    intst = intst & " ,J201509"
                    intst = intst & " ,J201510"
                    intst = intst & " ,J201511"
                    intst = intst & " ,J201512"
                    intst = intst & " ,J201513"
                    intst = intst & " ,J201514"
                    intst = intst & " ,J201515"
                    '1乗数用（汎用回数65歳以上女)
                    intst = intst & " ,J201601"
                    intst = intst & " ,J201602"
                    intst = intst & " ,J201603"
                    intst = intst & " ,J201604"
                    intst = intst & " ,J201605"
                    intst = intst & " ,J201606"
                    intst = intst & " ,J201607"
                    intst = intst & " ,J201608"
                    intst = intst & " ,J201609"
                    intst = intst & " ,J201610"
                    intst = intst & " ,J201611"
                    intst = intst & " ,J201612"
                    intst = intst & " ,J201613"
                    intst = intst & " ,J201614"
                    intst = intst & " ,J201615"
                    '2特定保健指導指導対象レベル分布（Ⅰ)
                    intst = intst & " ,J201701"
                    intst = intst & " ,J201702"
                    intst = intst & " ,J201703"
                    intst = intst & " ,J201704"
                    intst = intst & " ,J201705"
                    intst = intst & " ,J201706"
                    intst = intst & " ,J201707"
                    intst = intst & " ,J201708"
                    intst = intst & " ,J201709"
                    intst = intst & " ,J201710"
                    intst = intst & " ,J201711"
                    intst = intst & " ,J201712"
                    intst = intst & " ,J201713"
                    intst = intst & " ,J201714"
                    intst = intst & " ,J201715"
                    '2特定保健指導指導対象レベル分布（Ⅱ)
                    intst = intst & " ,J201801"
                    intst = intst & " ,J201802"
                    intst = intst & " ,J201803"
                    intst = intst & " ,J201804"
                    intst = intst & " ,J201805"
                    intst = intst & " ,J201806"
                    intst = intst & " ,J201807"
                    intst = intst & " ,J201808"
                    intst = intst & " ,J201809"
                    intst = intst & " ,J201810"
                    intst = intst & " ,J201811"
                    intst = intst & " ,J201812"
                    intst = intst & " ,J201813"
                    intst = intst & " ,J201814"
                    intst = intst & " ,J201815"
                    '2特定保健指導指導対象レベル分布（Ⅲ)
                    intst = intst & " ,J201901"
                    intst = intst & " ,J201902"
                    intst = intst & " ,J201903"
                    intst = intst & " ,J201904"
                    intst = intst & " ,J201905"
                    intst = intst & " ,J201906"
                    intst = intst & " ,J201907"
                    intst = intst & " ,J201908"
                    intst = intst & " ,J201909"
                    intst = intst & " ,J201910"
                    intst = intst & " ,J201911"
                    intst = intst & " ,J201912"
                    intst = intst & " ,J201913"
                    intst = intst & " ,J201914"
                    intst = intst & " ,J201915"
                    '3健診に関する情報-指導区分
                    intst = intst & " ,J216101"
                    intst = intst & " ,J216102"
                    intst = intst & " ,J216103"
                    intst = intst & " ,J216104"
                    intst = intst & " ,J216105"
                    intst = intst & " ,J216106"
                    intst = intst & " ,J216107"
                    intst = intst & " ,J216108"
                    intst = intst & " ,J216109"
                    intst = intst & " ,J216110"
                    intst = intst & " ,J216111"
                    intst = intst & " ,J216112"
                    intst = intst & " ,J216113"
                    intst = intst & " ,J216114"
                    intst = intst & " ,J216115"
                    ' 168 columns in total: three keys plus 11 blocks of 15.
                    intst = intst & ")"
                    ' The values must match that count exactly: three keys, 15 nulls, then 150
                    ' zeros.
                    intst = intst & " values("
                    ' NENDO is quoted as text, and the Object-to-string + depends on Option Strict
                    ' Off, as in J08031FS1.
                    intst += " '" + myDataReader("tb1_NENDO") + "'"
                    ' TCD and HCD go in unquoted, as numbers.
                    intst = intst & "," & myDataReader("tb1_TCD").ToString
                    intst = intst & "," & myDataReader("tb1_HCD").ToString
                    ' The 15 nulls fill positions 4 to 18, which are J201001 to J201015.
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    intst = intst & ",null"
                    ' The first 0 is value 19 and goes to J201101. The 150th zero goes to J216115.
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    intst = intst & ",0"
                    ' Closes the values list at 168 entries, the same as the column count.
                    intst = intst & ");"
                    ' Each selected key becomes its own insert. An error on one row aborts the
                    ' loop and keeps the rows written before it.
                    db.ExecuteSql(intst, -1)
                End While
            End If
            ' Set only after the delete, the select and all inserts have finished.
            rtn = True
        Catch ex As Exception
            ' The message is prefixed with this method's name so it can be told apart from a
            ' J08031FS1 failure. The cause is kept as the inner exception.
            Throw New System.Exception("J08031FS2 " & ex.Message, ex)
        Finally
            ' The reader is released whether the loop finished or an insert threw.
            If myDataReader IsNot Nothing Then
                myDataReader.Dispose()
            End If
        End Try
        ' Reaching this line means success, so the value is True; failures have already been
        ' rethrown.
        Return rtn
    End Function

End Class
