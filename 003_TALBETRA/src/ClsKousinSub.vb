' Resets the J300 and J400 statistic columns of JISY07012 rows picked by year, prefecture, insurer
' and DIV, and holds the ClsKousin method J060111更CL2. The method joins a SELECT into one string,
' passes it to db.ExecuteSql2, and walks the returned OdbcDataReader one row at a time. For each
' row it builds one UPDATE that writes the key values back as read, sets some statistic columns to
' '' and the rest to 0, and hands it to db.ExecuteSql while the reader is still open. The year,
' prefecture and insurer come from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so they must hold the
' wanted values before the call.
Partial Public Class ClsKousin

    '    機能      : 該当者連番以外の値を設定する 保険証更新

    '    返り値      : True=正常終了,False=異常終了
    '    機能説明    : 該当者連番以外の値を設定する
    Public Function J060111更CL2(ByVal gikbn1 As Integer) As Boolean

        ' The reader is declared outside the Try because a Visual Basic variable declared inside
        ' Try cannot be seen in Finally, and Finally is where it gets disposed.
        Dim reader As Odbc.OdbcDataReader = Nothing
        ' This False is never returned. The only ways out are the True below or the rethrown
        ' exception, so callers see a failure as an exception, not as False.
        J060111更CL2 = False       'エラーの場合

        ' The SELECT lists PKSEQ, the key columns and every statistic column with a tb1_ prefix on
        ' each alias. The loop reads the row through those aliases.
        Dim BASESQL = ""
        ' The SELECT is built one column per line by plain concatenation, and the full text is
        ' sent only once, inside the Try below.
        BASESQL = BASESQL & "select "
        ' PKSEQ is the only column without a leading comma, and every later column starts with
        ' one. A column added anywhere after this one has to keep that form, or the statement text
        ' ends up with a missing or doubled comma.
        BASESQL = BASESQL & " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO, TUKI, TCD, HCD, DIV and CHKKEY together form the unique key named inside the
        ' loop. Five of them are written back unchanged by each UPDATE.
        BASESQL = BASESQL & ",tb1.NENDO as tb1_NENDO"
        BASESQL = BASESQL & ",tb1.TUKI as tb1_TUKI"
        BASESQL = BASESQL & ",tb1.TCD as tb1_TCD"
        BASESQL = BASESQL & ",tb1.HCD as tb1_HCD"
        BASESQL = BASESQL & ",tb1.DIV as tb1_DIV"
        BASESQL = BASESQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' The statistic columns come in groups of seven, with suffixes 01 to 07. The J300 side has
        ' twelve groups (J3001 to J3004, J3040, J3041, J3044, J3045, J3341, J3345, J3641, J3645),
        ' which gives 84 columns.
        BASESQL = BASESQL & ",tb1.J300101 as tb1_J300101"
        BASESQL = BASESQL & ",tb1.J300102 as tb1_J300102"
        BASESQL = BASESQL & ",tb1.J300103 as tb1_J300103"
        BASESQL = BASESQL & ",tb1.J300104 as tb1_J300104"
        BASESQL = BASESQL & ",tb1.J300105 as tb1_J300105"
        BASESQL = BASESQL & ",tb1.J300106 as tb1_J300106"
        BASESQL = BASESQL & ",tb1.J300107 as tb1_J300107"
        BASESQL = BASESQL & ",tb1.J300201 as tb1_J300201"
        BASESQL = BASESQL & ",tb1.J300202 as tb1_J300202"
        BASESQL = BASESQL & ",tb1.J300203 as tb1_J300203"
        BASESQL = BASESQL & ",tb1.J300204 as tb1_J300204"
        BASESQL = BASESQL & ",tb1.J300205 as tb1_J300205"
        BASESQL = BASESQL & ",tb1.J300206 as tb1_J300206"
        BASESQL = BASESQL & ",tb1.J300207 as tb1_J300207"
        BASESQL = BASESQL & ",tb1.J300301 as tb1_J300301"
        BASESQL = BASESQL & ",tb1.J300302 as tb1_J300302"
        BASESQL = BASESQL & ",tb1.J300303 as tb1_J300303"
        BASESQL = BASESQL & ",tb1.J300304 as tb1_J300304"
        BASESQL = BASESQL & ",tb1.J300305 as tb1_J300305"
        BASESQL = BASESQL & ",tb1.J300306 as tb1_J300306"
        BASESQL = BASESQL & ",tb1.J300307 as tb1_J300307"
        BASESQL = BASESQL & ",tb1.J300401 as tb1_J300401"
        BASESQL = BASESQL & ",tb1.J300402 as tb1_J300402"
        BASESQL = BASESQL & ",tb1.J300403 as tb1_J300403"
        BASESQL = BASESQL & ",tb1.J300404 as tb1_J300404"
        BASESQL = BASESQL & ",tb1.J300405 as tb1_J300405"
        BASESQL = BASESQL & ",tb1.J300406 as tb1_J300406"
        BASESQL = BASESQL & ",tb1.J300407 as tb1_J300407"
        ' The J3040 group is the last J300 group that the loop clears to ''. It ends at J304007.
        BASESQL = BASESQL & ",tb1.J304001 as tb1_J304001"
        BASESQL = BASESQL & ",tb1.J304002 as tb1_J304002"
        BASESQL = BASESQL & ",tb1.J304003 as tb1_J304003"
        BASESQL = BASESQL & ",tb1.J304004 as tb1_J304004"
        BASESQL = BASESQL & ",tb1.J304005 as tb1_J304005"
        BASESQL = BASESQL & ",tb1.J304006 as tb1_J304006"
        BASESQL = BASESQL & ",tb1.J304007 as tb1_J304007"
        ' From J3041 onward, every J300 group listed here is set to 0 in the loop rather than to
        ' ''.
        BASESQL = BASESQL & ",tb1.J304101 as tb1_J304101"
        BASESQL = BASESQL & ",tb1.J304102 as tb1_J304102"
        BASESQL = BASESQL & ",tb1.J304103 as tb1_J304103"
        BASESQL = BASESQL & ",tb1.J304104 as tb1_J304104"
        BASESQL = BASESQL & ",tb1.J304105 as tb1_J304105"
        BASESQL = BASESQL & ",tb1.J304106 as tb1_J304106"
        BASESQL = BASESQL & ",tb1.J304107 as tb1_J304107"
        BASESQL = BASESQL & ",tb1.J304401 as tb1_J304401"
        BASESQL = BASESQL & ",tb1.J304402 as tb1_J304402"
        BASESQL = BASESQL & ",tb1.J304403 as tb1_J304403"
        BASESQL = BASESQL & ",tb1.J304404 as tb1_J304404"
        BASESQL = BASESQL & ",tb1.J304405 as tb1_J304405"
        BASESQL = BASESQL & ",tb1.J304406 as tb1_J304406"
        BASESQL = BASESQL & ",tb1.J304407 as tb1_J304407"
        BASESQL = BASESQL & ",tb1.J304501 as tb1_J304501"
        BASESQL = BASESQL & ",tb1.J304502 as tb1_J304502"
        BASESQL = BASESQL & ",tb1.J304503 as tb1_J304503"
        BASESQL = BASESQL & ",tb1.J304504 as tb1_J304504"
        BASESQL = BASESQL & ",tb1.J304505 as tb1_J304505"
        BASESQL = BASESQL & ",tb1.J304506 as tb1_J304506"
        BASESQL = BASESQL & ",tb1.J304507 as tb1_J304507"
        ' The J3341 and J3345 groups are two of the groups that are set to 0, 14 columns in all.
        BASESQL = BASESQL & ",tb1.J334101 as tb1_J334101"
        BASESQL = BASESQL & ",tb1.J334102 as tb1_J334102"
        BASESQL = BASESQL & ",tb1.J334103 as tb1_J334103"
        BASESQL = BASESQL & ",tb1.J334104 as tb1_J334104"
        BASESQL = BASESQL & ",tb1.J334105 as tb1_J334105"
        BASESQL = BASESQL & ",tb1.J334106 as tb1_J334106"
        BASESQL = BASESQL & ",tb1.J334107 as tb1_J334107"
        BASESQL = BASESQL & ",tb1.J334501 as tb1_J334501"
        BASESQL = BASESQL & ",tb1.J334502 as tb1_J334502"
        BASESQL = BASESQL & ",tb1.J334503 as tb1_J334503"
        BASESQL = BASESQL & ",tb1.J334504 as tb1_J334504"
        BASESQL = BASESQL & ",tb1.J334505 as tb1_J334505"
        BASESQL = BASESQL & ",tb1.J334506 as tb1_J334506"
        BASESQL = BASESQL & ",tb1.J334507 as tb1_J334507"
        BASESQL = BASESQL & ",tb1.J364101 as tb1_J364101"
        BASESQL = BASESQL & ",tb1.J364102 as tb1_J364102"
        BASESQL = BASESQL & ",tb1.J364103 as tb1_J364103"
        BASESQL = BASESQL & ",tb1.J364104 as tb1_J364104"
        BASESQL = BASESQL & ",tb1.J364105 as tb1_J364105"
        BASESQL = BASESQL & ",tb1.J364106 as tb1_J364106"
        BASESQL = BASESQL & ",tb1.J364107 as tb1_J364107"
        BASESQL = BASESQL & ",tb1.J364501 as tb1_J364501"
        BASESQL = BASESQL & ",tb1.J364502 as tb1_J364502"
        BASESQL = BASESQL & ",tb1.J364503 as tb1_J364503"
        BASESQL = BASESQL & ",tb1.J364504 as tb1_J364504"
        BASESQL = BASESQL & ",tb1.J364505 as tb1_J364505"
        BASESQL = BASESQL & ",tb1.J364506 as tb1_J364506"
        BASESQL = BASESQL & ",tb1.J364507 as tb1_J364507"
        ' The J400 side repeats the J300 layout with 4 in place of 3 at the same digit position.
        ' It also has twelve groups of seven, 84 columns, so the SELECT lists 168 statistic
        ' columns in all.
        BASESQL = BASESQL & ",tb1.J400101 as tb1_J400101"
        BASESQL = BASESQL & ",tb1.J400102 as tb1_J400102"
        BASESQL = BASESQL & ",tb1.J400103 as tb1_J400103"
        BASESQL = BASESQL & ",tb1.J400104 as tb1_J400104"
        BASESQL = BASESQL & ",tb1.J400105 as tb1_J400105"
        BASESQL = BASESQL & ",tb1.J400106 as tb1_J400106"
        BASESQL = BASESQL & ",tb1.J400107 as tb1_J400107"
        BASESQL = BASESQL & ",tb1.J400201 as tb1_J400201"
        BASESQL = BASESQL & ",tb1.J400202 as tb1_J400202"
        BASESQL = BASESQL & ",tb1.J400203 as tb1_J400203"
        BASESQL = BASESQL & ",tb1.J400204 as tb1_J400204"
        BASESQL = BASESQL & ",tb1.J400205 as tb1_J400205"
        BASESQL = BASESQL & ",tb1.J400206 as tb1_J400206"
        BASESQL = BASESQL & ",tb1.J400207 as tb1_J400207"
        BASESQL = BASESQL & ",tb1.J400301 as tb1_J400301"
        BASESQL = BASESQL & ",tb1.J400302 as tb1_J400302"
        BASESQL = BASESQL & ",tb1.J400303 as tb1_J400303"
        BASESQL = BASESQL & ",tb1.J400304 as tb1_J400304"
        BASESQL = BASESQL & ",tb1.J400305 as tb1_J400305"
        BASESQL = BASESQL & ",tb1.J400306 as tb1_J400306"
        BASESQL = BASESQL & ",tb1.J400307 as tb1_J400307"
        BASESQL = BASESQL & ",tb1.J400401 as tb1_J400401"
        BASESQL = BASESQL & ",tb1.J400402 as tb1_J400402"
        BASESQL = BASESQL & ",tb1.J400403 as tb1_J400403"
        BASESQL = BASESQL & ",tb1.J400404 as tb1_J400404"
        BASESQL = BASESQL & ",tb1.J400405 as tb1_J400405"
        BASESQL = BASESQL & ",tb1.J400406 as tb1_J400406"
        BASESQL = BASESQL & ",tb1.J400407 as tb1_J400407"
        ' J4040 closes the J400 groups that are cleared to '', in the same way J3040 does on the
        ' J300 side.
        BASESQL = BASESQL & ",tb1.J404001 as tb1_J404001"
        BASESQL = BASESQL & ",tb1.J404002 as tb1_J404002"
        BASESQL = BASESQL & ",tb1.J404003 as tb1_J404003"
        BASESQL = BASESQL & ",tb1.J404004 as tb1_J404004"
        BASESQL = BASESQL & ",tb1.J404005 as tb1_J404005"
        BASESQL = BASESQL & ",tb1.J404006 as tb1_J404006"
        BASESQL = BASESQL & ",tb1.J404007 as tb1_J404007"
        BASESQL = BASESQL & ",tb1.J404101 as tb1_J404101"
        BASESQL = BASESQL & ",tb1.J404102 as tb1_J404102"
        BASESQL = BASESQL & ",tb1.J404103 as tb1_J404103"
        BASESQL = BASESQL & ",tb1.J404104 as tb1_J404104"
        BASESQL = BASESQL & ",tb1.J404105 as tb1_J404105"
        BASESQL = BASESQL & ",tb1.J404106 as tb1_J404106"
        BASESQL = BASESQL & ",tb1.J404107 as tb1_J404107"
        BASESQL = BASESQL & ",tb1.J404401 as tb1_J404401"
        BASESQL = BASESQL & ",tb1.J404402 as tb1_J404402"
        BASESQL = BASESQL & ",tb1.J404403 as tb1_J404403"
        BASESQL = BASESQL & ",tb1.J404404 as tb1_J404404"
        BASESQL = BASESQL & ",tb1.J404405 as tb1_J404405"
        BASESQL = BASESQL & ",tb1.J404406 as tb1_J404406"
        BASESQL = BASESQL & ",tb1.J404407 as tb1_J404407"
        BASESQL = BASESQL & ",tb1.J404501 as tb1_J404501"
        BASESQL = BASESQL & ",tb1.J404502 as tb1_J404502"
        BASESQL = BASESQL & ",tb1.J404503 as tb1_J404503"
        BASESQL = BASESQL & ",tb1.J404504 as tb1_J404504"
        BASESQL = BASESQL & ",tb1.J404505 as tb1_J404505"
        BASESQL = BASESQL & ",tb1.J404506 as tb1_J404506"
        BASESQL = BASESQL & ",tb1.J404507 as tb1_J404507"
        ' The J4341, J4345, J4641 and J4645 groups follow, and all of them are set to 0 in the
        ' loop.
        BASESQL = BASESQL & ",tb1.J434101 as tb1_J434101"
        BASESQL = BASESQL & ",tb1.J434102 as tb1_J434102"
        BASESQL = BASESQL & ",tb1.J434103 as tb1_J434103"
        BASESQL = BASESQL & ",tb1.J434104 as tb1_J434104"
        BASESQL = BASESQL & ",tb1.J434105 as tb1_J434105"
        BASESQL = BASESQL & ",tb1.J434106 as tb1_J434106"
        BASESQL = BASESQL & ",tb1.J434107 as tb1_J434107"
        BASESQL = BASESQL & ",tb1.J434501 as tb1_J434501"
        BASESQL = BASESQL & ",tb1.J434502 as tb1_J434502"
        BASESQL = BASESQL & ",tb1.J434503 as tb1_J434503"
        BASESQL = BASESQL & ",tb1.J434504 as tb1_J434504"
        BASESQL = BASESQL & ",tb1.J434505 as tb1_J434505"
        BASESQL = BASESQL & ",tb1.J434506 as tb1_J434506"
        BASESQL = BASESQL & ",tb1.J434507 as tb1_J434507"
        BASESQL = BASESQL & ",tb1.J464101 as tb1_J464101"
        BASESQL = BASESQL & ",tb1.J464102 as tb1_J464102"
        BASESQL = BASESQL & ",tb1.J464103 as tb1_J464103"
        BASESQL = BASESQL & ",tb1.J464104 as tb1_J464104"
        BASESQL = BASESQL & ",tb1.J464105 as tb1_J464105"
        BASESQL = BASESQL & ",tb1.J464106 as tb1_J464106"
        BASESQL = BASESQL & ",tb1.J464107 as tb1_J464107"
        BASESQL = BASESQL & ",tb1.J464501 as tb1_J464501"
        BASESQL = BASESQL & ",tb1.J464502 as tb1_J464502"
        BASESQL = BASESQL & ",tb1.J464503 as tb1_J464503"
        BASESQL = BASESQL & ",tb1.J464504 as tb1_J464504"
        BASESQL = BASESQL & ",tb1.J464505 as tb1_J464505"
        BASESQL = BASESQL & ",tb1.J464506 as tb1_J464506"
        ' This is the last column in the list and has no trailing comma, so the " from" text added
        ' next joins onto it directly.
        BASESQL = BASESQL & ",tb1.J464507 as tb1_J464507"
        ' The WHERE built after this line picks one year and one prefecture, DIV 3 (03 is a bare
        ' number), and HCD from 300 to 887 inclusive. gikbn1 is pasted in as a literal, so 0
        ' selects only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 1 selects every insurer whose 保険者マスタ row
        ' has SEL = 1. Any other value matches no row, and the function still returns True.
        ' Example: gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 150 selects nothing, because 150 is below 300.
        BASESQL = BASESQL & " from JISY07012 as tb1"
        '同月別データの結合を追加するため、where内は付加条件を入れない
        BASESQL = BASESQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
                    " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" & _
                    " or ( (select SEL from 保険者マスタ where " & _
                    " TCD = tb1.TCD " & _
                    " and  HCD = tb1.HCD) " & _
                    " = 1 " & _
                    " and   " & gikbn1.ToString() & "= 1)) " & _
                    " and  tb1.HCD between 300 and 887 " & _
                    " and  tb1.DIV = 03 "

        ' Only running the query, reading rows and sending the UPDATEs sit inside the Try.
        ' Failures there are the ones that get the method-name prefix in the Catch.
        Try

            'SQL文の実行
            reader = db.ExecuteSql2(BASESQL)

            ' One string variable is reused for every row. It is reassigned at the start of each
            ' pass, so no text from the previous row's statement carries over.
            Dim sql As String
            ' If no row matches, no UPDATE is sent and the function still ends with True.
            If reader.HasRows Then

                ' Read moves to the next row and returns False after the last one. Each pass
                ' therefore builds and sends exactly one statement.
                While reader.Read = True

                    ' The assignment with = (not &) starts a fresh statement. Without it, each
                    ' row's SET list would be appended to the previous row's text.
                    sql = "UPDATE JISY07012 SET "

                    'CHKKEYの一意制約対策として、ここで現在のデータを元に一編更新を行う
                    'ユニークキーはNENDO,TUKI,TCD,HCD,DIV,CHKKEY

                    sql = sql & " NENDO =  '" & reader.Item("tb1_NENDO") & "'"

                    ' TUKI is not in the SET list, so it keeps its stored value. The other five
                    ' unique key columns get back exactly the values just read, so each row's key
                    ' is unchanged. TCD, HCD and DIV go in as bare numbers and NENDO and CHKKEY as
                    ' quoted text, the same forms the WHERE above uses.
                    sql = sql & ",TCD =  " & reader.Item("tb1_TCD")
                    ' reader.Item returns an Object, and & turns it into its string form. For
                    ' example, an HCD of 301 adds the text ",HCD =  301".
                    sql = sql & ",HCD =  " & reader.Item("tb1_HCD")
                    ' DIV comes back as stored, so for a selected row it renders as 3 and matches
                    ' the DIV = 03 filter.
                    sql = sql & ",DIV =  " & reader.Item("tb1_DIV")
                    ' CHKKEY is written back inside single quotes exactly as read, so the unique
                    ' key that includes it stays the same value for the row.
                    sql = sql & ",CHKKEY =  '" & reader.Item("tb1_CHKKEY") & "'"


                    ' The groups J3001 to J3004 and J3040 are cleared to empty text. The J3041,
                    ' J3044 and J3045 groups, along with the J334 and J364 groups, are set to 0
                    ' below. Keeping this split per column matters, because a column that takes
                    ' text must not get 0 and a numeric one must not get ''.
                    sql = sql & ",J300101 = " & " ''"
                    ' The rest of the J3001 group follows. Each of its seven columns gets the same
                    ' empty-text literal.
                    sql = sql & ",J300102 = " & " ''"
                    sql = sql & ",J300103 = " & " ''"
                    sql = sql & ",J300104 = " & " ''"
                    sql = sql & ",J300105 = " & " ''"
                    sql = sql & ",J300106 = " & " ''"
                    sql = sql & ",J300107 = " & " ''"

                    ' The J3002 group is cleared the same way, seven columns with suffixes 01 to
                    ' 07.
                    sql = sql & ",J300201 = " & " ''"
                    sql = sql & ",J300202 = " & " ''"
                    sql = sql & ",J300203 = " & " ''"
                    sql = sql & ",J300204 = " & " ''"
                    sql = sql & ",J300205 = " & " ''"
                    sql = sql & ",J300206 = " & " ''"
                    sql = sql & ",J300207 = " & " ''"

                    ' The J3003 group is cleared to '' as well.
                    sql = sql & ",J300301 = " & " ''"
                    sql = sql & ",J300302 = " & " ''"
                    sql = sql & ",J300303 = " & " ''"
                    sql = sql & ",J300304 = " & " ''"
                    sql = sql & ",J300305 = " & " ''"
                    sql = sql & ",J300306 = " & " ''"
                    sql = sql & ",J300307 = " & " ''"

                    ' The J3004 group is the last of the four numbered J300 groups cleared to ''.
                    sql = sql & ",J300401 = " & " ''"
                    sql = sql & ",J300402 = " & " ''"
                    sql = sql & ",J300403 = " & " ''"
                    sql = sql & ",J300404 = " & " ''"
                    sql = sql & ",J300405 = " & " ''"
                    sql = sql & ",J300406 = " & " ''"
                    sql = sql & ",J300407 = " & " ''"

                    ' The J3040 group is cleared to '' too. That makes five groups, 35 of the 84
                    ' J300 columns, that take empty text.
                    sql = sql & ",J304001 = " & " ''"
                    sql = sql & ",J304002 = " & " ''"
                    sql = sql & ",J304003 = " & " ''"
                    sql = sql & ",J304004 = " & " ''"
                    sql = sql & ",J304005 = " & " ''"
                    sql = sql & ",J304006 = " & " ''"
                    sql = sql & ",J304007 = " & " ''"

                    ' CStr(0) gives "0", so each line adds an unquoted numeric literal such as
                    ' ",J304101 =  0". This run covers the J3041, J3044 and J3045 groups, 21
                    ' columns.
                    sql = sql & ",J304101 =  " & CStr(0)
                    sql = sql & ",J304102 =  " & CStr(0)
                    sql = sql & ",J304103 =  " & CStr(0)
                    sql = sql & ",J304104 =  " & CStr(0)
                    sql = sql & ",J304105 =  " & CStr(0)
                    sql = sql & ",J304106 =  " & CStr(0)
                    sql = sql & ",J304107 =  " & CStr(0)
                    sql = sql & ",J304401 =  " & CStr(0)
                    sql = sql & ",J304402 =  " & CStr(0)
                    sql = sql & ",J304403 =  " & CStr(0)
                    sql = sql & ",J304404 =  " & CStr(0)
                    sql = sql & ",J304405 =  " & CStr(0)
                    sql = sql & ",J304406 =  " & CStr(0)
                    sql = sql & ",J304407 =  " & CStr(0)
                    sql = sql & ",J304501 =  " & CStr(0)
                    sql = sql & ",J304502 =  " & CStr(0)
                    sql = sql & ",J304503 =  " & CStr(0)
                    sql = sql & ",J304504 =  " & CStr(0)
                    sql = sql & ",J304505 =  " & CStr(0)
                    sql = sql & ",J304506 =  " & CStr(0)
                    sql = sql & ",J304507 =  " & CStr(0)

                    ' The J3341 and J3345 groups add 14 more zeros.
                    sql = sql & ",J334101 =  " & CStr(0)
                    sql = sql & ",J334102 =  " & CStr(0)
                    sql = sql & ",J334103 =  " & CStr(0)
                    sql = sql & ",J334104 =  " & CStr(0)
                    sql = sql & ",J334105 =  " & CStr(0)
                    sql = sql & ",J334106 =  " & CStr(0)
                    sql = sql & ",J334107 =  " & CStr(0)
                    sql = sql & ",J334501 =  " & CStr(0)
                    sql = sql & ",J334502 =  " & CStr(0)
                    sql = sql & ",J334503 =  " & CStr(0)
                    sql = sql & ",J334504 =  " & CStr(0)
                    sql = sql & ",J334505 =  " & CStr(0)
                    sql = sql & ",J334506 =  " & CStr(0)
                    sql = sql & ",J334507 =  " & CStr(0)

                    ' The J3641 and J3645 groups add the last 14 zeros on the J300 side. That
                    ' gives 21 + 14 + 14 = 49 zeroed columns, and with the 35 cleared to '' it
                    ' accounts for all 84 J300 columns.
                    sql = sql & ",J364101 =  " & CStr(0)
                    sql = sql & ",J364102 =  " & CStr(0)
                    sql = sql & ",J364103 =  " & CStr(0)
                    sql = sql & ",J364104 =  " & CStr(0)
                    sql = sql & ",J364105 =  " & CStr(0)
                    sql = sql & ",J364106 =  " & CStr(0)
                    sql = sql & ",J364107 =  " & CStr(0)
                    sql = sql & ",J364501 =  " & CStr(0)
                    sql = sql & ",J364502 =  " & CStr(0)
                    sql = sql & ",J364503 =  " & CStr(0)
                    sql = sql & ",J364504 =  " & CStr(0)
                    sql = sql & ",J364505 =  " & CStr(0)
                    sql = sql & ",J364506 =  " & CStr(0)
                    sql = sql & ",J364507 =  " & CStr(0)

                    ' The J400 block follows the same pattern as the J300 block. The J4001 to
                    ' J4004 and J4040 groups are cleared to empty text, and the J4041, J4044,
                    ' J4045, J434 and J464 groups are set to 0.
                    sql = sql & ",J400101 = " & " ''"
                    ' The rest of the J4001 group follows, each column set to empty text.
                    sql = sql & ",J400102 = " & " ''"
                    sql = sql & ",J400103 = " & " ''"
                    sql = sql & ",J400104 = " & " ''"
                    sql = sql & ",J400105 = " & " ''"
                    sql = sql & ",J400106 = " & " ''"
                    sql = sql & ",J400107 = " & " ''"

                    ' The J4002 group is cleared to ''.
                    sql = sql & ",J400201 = " & " ''"
                    sql = sql & ",J400202 = " & " ''"
                    sql = sql & ",J400203 = " & " ''"
                    sql = sql & ",J400204 = " & " ''"
                    sql = sql & ",J400205 = " & " ''"
                    sql = sql & ",J400206 = " & " ''"
                    sql = sql & ",J400207 = " & " ''"

                    ' The J4003 group is cleared to ''.
                    sql = sql & ",J400301 = " & " ''"
                    sql = sql & ",J400302 = " & " ''"
                    sql = sql & ",J400303 = " & " ''"
                    sql = sql & ",J400304 = " & " ''"
                    sql = sql & ",J400305 = " & " ''"
                    sql = sql & ",J400306 = " & " ''"
                    sql = sql & ",J400307 = " & " ''"

                    ' The J4004 group is cleared to ''.
                    sql = sql & ",J400401 = " & " ''"
                    sql = sql & ",J400402 = " & " ''"
                    sql = sql & ",J400403 = " & " ''"
                    sql = sql & ",J400404 = " & " ''"
                    sql = sql & ",J400405 = " & " ''"
                    sql = sql & ",J400406 = " & " ''"
                    sql = sql & ",J400407 = " & " ''"

                    ' The J4040 group is the fifth and last J400 group cleared to empty text,
                    ' which brings the J400 total to 35 such columns.
                    sql = sql & ",J404001 = " & " ''"
                    sql = sql & ",J404002 = " & " ''"
                    sql = sql & ",J404003 = " & " ''"
                    sql = sql & ",J404004 = " & " ''"
                    sql = sql & ",J404005 = " & " ''"
                    sql = sql & ",J404006 = " & " ''"
                    sql = sql & ",J404007 = " & " ''"

                    ' The J4041, J4044 and J4045 groups, 21 columns, are set to the unquoted
                    ' literal 0.
                    sql = sql & ",J404101 =  " & CStr(0)
                    sql = sql & ",J404102 =  " & CStr(0)
                    sql = sql & ",J404103 =  " & CStr(0)
                    sql = sql & ",J404104 =  " & CStr(0)
                    sql = sql & ",J404105 =  " & CStr(0)
                    sql = sql & ",J404106 =  " & CStr(0)
                    sql = sql & ",J404107 =  " & CStr(0)
                    sql = sql & ",J404401 =  " & CStr(0)
                    sql = sql & ",J404402 =  " & CStr(0)
                    sql = sql & ",J404403 =  " & CStr(0)
                    sql = sql & ",J404404 =  " & CStr(0)
                    sql = sql & ",J404405 =  " & CStr(0)
                    sql = sql & ",J404406 =  " & CStr(0)
                    sql = sql & ",J404407 =  " & CStr(0)
                    sql = sql & ",J404501 =  " & CStr(0)
                    sql = sql & ",J404502 =  " & CStr(0)
                    sql = sql & ",J404503 =  " & CStr(0)
                    sql = sql & ",J404504 =  " & CStr(0)
                    sql = sql & ",J404505 =  " & CStr(0)
                    sql = sql & ",J404506 =  " & CStr(0)
                    sql = sql & ",J404507 =  " & CStr(0)

                    ' The J4341 and J4345 groups add 14 zeroed columns.
                    sql = sql & ",J434101 =  " & CStr(0)
                    sql = sql & ",J434102 =  " & CStr(0)
                    sql = sql & ",J434103 =  " & CStr(0)
                    sql = sql & ",J434104 =  " & CStr(0)
                    sql = sql & ",J434105 =  " & CStr(0)
                    sql = sql & ",J434106 =  " & CStr(0)
                    sql = sql & ",J434107 =  " & CStr(0)
                    sql = sql & ",J434501 =  " & CStr(0)
                    sql = sql & ",J434502 =  " & CStr(0)
                    sql = sql & ",J434503 =  " & CStr(0)
                    sql = sql & ",J434504 =  " & CStr(0)
                    sql = sql & ",J434505 =  " & CStr(0)
                    sql = sql & ",J434506 =  " & CStr(0)
                    sql = sql & ",J434507 =  " & CStr(0)

                    ' The J4641 and J4645 groups add the last 14. As on the J300 side, 49 zeroed
                    ' columns plus 35 cleared ones make 84.
                    sql = sql & ",J464101 =  " & CStr(0)
                    sql = sql & ",J464102 =  " & CStr(0)
                    sql = sql & ",J464103 =  " & CStr(0)
                    sql = sql & ",J464104 =  " & CStr(0)
                    sql = sql & ",J464105 =  " & CStr(0)
                    sql = sql & ",J464106 =  " & CStr(0)
                    sql = sql & ",J464107 =  " & CStr(0)
                    sql = sql & ",J464501 =  " & CStr(0)
                    sql = sql & ",J464502 =  " & CStr(0)
                    sql = sql & ",J464503 =  " & CStr(0)
                    sql = sql & ",J464504 =  " & CStr(0)
                    sql = sql & ",J464505 =  " & CStr(0)
                    sql = sql & ",J464506 =  " & CStr(0)
                    ' Like every SET entry, this last one has its comma in front, so the SET list
                    ' ends cleanly and the " where" text can follow right after it.
                    sql = sql & ",J464507 =  " & CStr(0)


                    ' Each UPDATE targets exactly one row through the PKSEQ read from the same row
                    ' of the reader, so every selected row gets its own statement.
                    sql = sql & " where PKSEQ = " & reader.Item("tb1_PKSEQ") & ";"

                    ' Each statement is sent while the reader is still open. If one throws, the
                    ' loop stops, and the rows before it have already been sent. Nothing here
                    ' groups the statements into one unit.
                    db.ExecuteSql(sql)

                End While

            End If

            ' Success is set only after every selected row has had its UPDATE sent.
            J060111更CL2 = True

            ' Leaving here still runs the Finally block, so the reader is released on success as
            ' well.
            Exit Function

        Catch ex As Exception

            ' The method name goes in front of the message, and the original exception is kept as
            ' the inner exception, so the caller can tell where the failure came from.
            Throw New Exception("J060111更CL2 " + ex.Message, ex)

        Finally

            ' The reader stays Nothing if ExecuteSql2 threw before returning, so this test keeps
            ' Finally from failing on that path.
            If reader IsNot Nothing Then
                ' Dispose closes the reader. On the error path, Finally runs before the wrapped
                ' exception leaves the method, so the reader is released whether the method ends
                ' normally or by rethrowing.
                reader.Dispose()
            End If

        End Try

    End Function
End Class
