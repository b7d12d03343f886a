' Copies values from JISY09F31 into JISYFINP4 for the NENDO held in gﾈﾝﾄﾞ and the TCD held in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, one column slot for each DIV code from 28 to 34. J08031FS8 reads the joined rows
' through db.ExecuteSql2. For each row it then builds one UPDATE keyed on NENDO, TCD and HCD and
' runs it through db.ExecuteSql. The DIV code picks the last two digits of every target column, so
' each source row fills one column in each of the J4010, J4011 to J4015 and J4017 to J4019 groups.
' Text is written quoted and escaped, numbers are written raw, and empty numbers become NULL. The
' method reads the class members db, gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must already hold the wanted
' values when it is called.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
#Region "月次-新新-その他中項目"
    '月次-新新-財源内訳作成
    Public Function J08031FS8() As Boolean
        ' The reader is declared outside the Try so that the Finally block can dispose it
        ' whichever way the method leaves.
        Dim dr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        ' This stays False until the loop has finished. Because the Catch always rethrows, the
        ' method in practice either returns True or throws.
        Dim flg As Boolean = False

        ' Every column is aliased with its table prefix (tb1_, tb2_) because both tables have
        ' NENDO, TCD and HCD. The loop looks values up by these aliases, so renaming an alias here
        ' means changing the matching dr(...) or dr! lookup as well.
        sqlstr = "select "
        sqlstr += " tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.J401001 as tb1_J401001"
        sqlstr += ",tb1.J401002 as tb1_J401002"
        sqlstr += ",tb1.J401003 as tb1_J401003"
        sqlstr += ",tb1.J401004 as tb1_J401004"
        sqlstr += ",tb1.J401005 as tb1_J401005"
        sqlstr += ",tb1.J401006 as tb1_J401006"
        sqlstr += ",tb1.J401007 as tb1_J401007"
        sqlstr += ",tb1.J401008 as tb1_J401008"
        sqlstr += ",tb1.J401009 as tb1_J401009"
        sqlstr += ",tb1.J401010 as tb1_J401010"
        sqlstr += ",tb1.J401011 as tb1_J401011"
        sqlstr += ",tb1.J401012 as tb1_J401012"
        sqlstr += ",tb1.J401013 as tb1_J401013"
        sqlstr += ",tb1.J401014 as tb1_J401014"
        sqlstr += ",tb1.J401015 as tb1_J401015"
        sqlstr += ",tb1.J401101 as tb1_J401101"
        sqlstr += ",tb1.J401102 as tb1_J401102"
        sqlstr += ",tb1.J401103 as tb1_J401103"
        sqlstr += ",tb1.J401104 as tb1_J401104"
        sqlstr += ",tb1.J401105 as tb1_J401105"
        sqlstr += ",tb1.J401106 as tb1_J401106"
        sqlstr += ",tb1.J401107 as tb1_J401107"
        sqlstr += ",tb1.J401108 as tb1_J401108"
        sqlstr += ",tb1.J401109 as tb1_J401109"
        sqlstr += ",tb1.J401110 as tb1_J401110"
        sqlstr += ",tb1.J401111 as tb1_J401111"
        sqlstr += ",tb1.J401112 as tb1_J401112"
        sqlstr += ",tb1.J401113 as tb1_J401113"
        sqlstr += ",tb1.J401114 as tb1_J401114"
        sqlstr += ",tb1.J401115 as tb1_J401115"
        sqlstr += ",tb1.J401201 as tb1_J401201"
        sqlstr += ",tb1.J401202 as tb1_J401202"
        sqlstr += ",tb1.J401203 as tb1_J401203"
        sqlstr += ",tb1.J401204 as tb1_J401204"
        sqlstr += ",tb1.J401205 as tb1_J401205"
        sqlstr += ",tb1.J401206 as tb1_J401206"
        sqlstr += ",tb1.J401207 as tb1_J401207"
        sqlstr += ",tb1.J401208 as tb1_J401208"
        sqlstr += ",tb1.J401209 as tb1_J401209"
        sqlstr += ",tb1.J401210 as tb1_J401210"
        sqlstr += ",tb1.J401211 as tb1_J401211"
        sqlstr += ",tb1.J401212 as tb1_J401212"
        sqlstr += ",tb1.J401213 as tb1_J401213"
        sqlstr += ",tb1.J401214 as tb1_J401214"
        sqlstr += ",tb1.J401215 as tb1_J401215"
        sqlstr += ",tb1.J401301 as tb1_J401301"
        sqlstr += ",tb1.J401302 as tb1_J401302"
        sqlstr += ",tb1.J401303 as tb1_J401303"
        sqlstr += ",tb1.J401304 as tb1_J401304"
        sqlstr += ",tb1.J401305 as tb1_J401305"
        sqlstr += ",tb1.J401306 as tb1_J401306"
        sqlstr += ",tb1.J401307 as tb1_J401307"
        sqlstr += ",tb1.J401308 as tb1_J401308"
        sqlstr += ",tb1.J401309 as tb1_J401309"
        sqlstr += ",tb1.J401310 as tb1_J401310"
        sqlstr += ",tb1.J401311 as tb1_J401311"
        sqlstr += ",tb1.J401312 as tb1_J401312"
        sqlstr += ",tb1.J401313 as tb1_J401313"
        sqlstr += ",tb1.J401314 as tb1_J401314"
        sqlstr += ",tb1.J401315 as tb1_J401315"
        sqlstr += ",tb1.J401401 as tb1_J401401"
        sqlstr += ",tb1.J401402 as tb1_J401402"
        sqlstr += ",tb1.J401403 as tb1_J401403"
        sqlstr += ",tb1.J401404 as tb1_J401404"
        sqlstr += ",tb1.J401405 as tb1_J401405"
        sqlstr += ",tb1.J401406 as tb1_J401406"
        sqlstr += ",tb1.J401407 as tb1_J401407"
        sqlstr += ",tb1.J401408 as tb1_J401408"
        sqlstr += ",tb1.J401409 as tb1_J401409"
        sqlstr += ",tb1.J401410 as tb1_J401410"
        sqlstr += ",tb1.J401411 as tb1_J401411"
        sqlstr += ",tb1.J401412 as tb1_J401412"
        sqlstr += ",tb1.J401413 as tb1_J401413"
        sqlstr += ",tb1.J401414 as tb1_J401414"
        sqlstr += ",tb1.J401415 as tb1_J401415"
        sqlstr += ",tb1.J401501 as tb1_J401501"
        sqlstr += ",tb1.J401502 as tb1_J401502"
        sqlstr += ",tb1.J401503 as tb1_J401503"
        sqlstr += ",tb1.J401504 as tb1_J401504"
        sqlstr += ",tb1.J401505 as tb1_J401505"
        sqlstr += ",tb1.J401506 as tb1_J401506"
        sqlstr += ",tb1.J401507 as tb1_J401507"
        sqlstr += ",tb1.J401508 as tb1_J401508"
        sqlstr += ",tb1.J401509 as tb1_J401509"
        sqlstr += ",tb1.J401510 as tb1_J401510"
        sqlstr += ",tb1.J401511 as tb1_J401511"
        sqlstr += ",tb1.J401512 as tb1_J401512"
        sqlstr += ",tb1.J401513 as tb1_J401513"
        sqlstr += ",tb1.J401514 as tb1_J401514"
        sqlstr += ",tb1.J401515 as tb1_J401515"
        sqlstr += ",tb1.J401701 as tb1_J401701"
        sqlstr += ",tb1.J401702 as tb1_J401702"
        sqlstr += ",tb1.J401703 as tb1_J401703"
        sqlstr += ",tb1.J401704 as tb1_J401704"
        sqlstr += ",tb1.J401705 as tb1_J401705"
        sqlstr += ",tb1.J401706 as tb1_J401706"
        sqlstr += ",tb1.J401707 as tb1_J401707"
        sqlstr += ",tb1.J401708 as tb1_J401708"
        sqlstr += ",tb1.J401709 as tb1_J401709"
        sqlstr += ",tb1.J401710 as tb1_J401710"
        sqlstr += ",tb1.J401711 as tb1_J401711"
        sqlstr += ",tb1.J401712 as tb1_J401712"
        sqlstr += ",tb1.J401713 as tb1_J401713"
        sqlstr += ",tb1.J401714 as tb1_J401714"
        sqlstr += ",tb1.J401715 as tb1_J401715"
        sqlstr += ",tb1.J401801 as tb1_J401801"
        sqlstr += ",tb1.J401802 as tb1_J401802"
        sqlstr += ",tb1.J401803 as tb1_J401803"
        sqlstr += ",tb1.J401804 as tb1_J401804"
        sqlstr += ",tb1.J401805 as tb1_J401805"
        sqlstr += ",tb1.J401806 as tb1_J401806"
        sqlstr += ",tb1.J401807 as tb1_J401807"
        sqlstr += ",tb1.J401808 as tb1_J401808"
        sqlstr += ",tb1.J401809 as tb1_J401809"
        sqlstr += ",tb1.J401810 as tb1_J401810"
        sqlstr += ",tb1.J401811 as tb1_J401811"
        sqlstr += ",tb1.J401812 as tb1_J401812"
        sqlstr += ",tb1.J401813 as tb1_J401813"
        sqlstr += ",tb1.J401814 as tb1_J401814"
        sqlstr += ",tb1.J401815 as tb1_J401815"
        sqlstr += ",tb1.J401901 as tb1_J401901"
        sqlstr += ",tb1.J401902 as tb1_J401902"
        sqlstr += ",tb1.J401903 as tb1_J401903"
        sqlstr += ",tb1.J401904 as tb1_J401904"
        sqlstr += ",tb1.J401905 as tb1_J401905"
        sqlstr += ",tb1.J401906 as tb1_J401906"
        sqlstr += ",tb1.J401907 as tb1_J401907"
        sqlstr += ",tb1.J401908 as tb1_J401908"
        sqlstr += ",tb1.J401909 as tb1_J401909"
        sqlstr += ",tb1.J401910 as tb1_J401910"
        sqlstr += ",tb1.J401911 as tb1_J401911"
        sqlstr += ",tb1.J401912 as tb1_J401912"
        sqlstr += ",tb1.J401913 as tb1_J401913"
        sqlstr += ",tb1.J401914 as tb1_J401914"
        sqlstr += ",tb1.J401915 as tb1_J401915"
        ' The tb2 columns are the source values for the update. J0016 is not in this list, so this
        ' method writes no J4016xx column.
        sqlstr += ",tb2.DIV as tb2_DIV"
        sqlstr += ",tb2.J0010 as tb2_J0010"
        sqlstr += ",tb2.J0011 as tb2_J0011"
        sqlstr += ",tb2.J0012 as tb2_J0012"
        sqlstr += ",tb2.J0013 as tb2_J0013"
        sqlstr += ",tb2.J0014 as tb2_J0014"
        sqlstr += ",tb2.J0015 as tb2_J0015"
        sqlstr += ",tb2.J0017 as tb2_J0017"
        sqlstr += ",tb2.J0018 as tb2_J0018"
        sqlstr += ",tb2.J0019 as tb2_J0019"
        sqlstr += " from JISYFINP4 as tb1"
        ' The join matches on the full key NENDO, TCD and HCD, so each result row carries the key
        ' of the JISYFINP4 row that its UPDATE will target.
        sqlstr += " inner join JISY09F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This limits DIV to the seven codes 28 to 34, which the If chains below map to column
        ' suffixes 01 to 07. A DIV outside that set would leave the UPDATE with only the NENDO
        ' assignment.
        sqlstr += " where tb2.DIV between 28 and 34"
        ' NENDO is compared as quoted text and TCD as an unquoted number, the same way the WHERE
        ' clause of each UPDATE treats them. Ordering by DIV fixes the sequence of updates. If two
        ' rows share a key and a DIV, the one read later overwrites the earlier one.
        sqlstr += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            dr = db.ExecuteSql2(sqlstr, -1)
            ' With no matching rows nothing is written, and the method still returns True.
            If dr.HasRows = True Then
                ' レコードが取得できたら
                While dr.Read()
                    ' Setting NENDO to its own value changes nothing, but it gives the SET list a
                    ' first item so that every later assignment can begin with a comma.
                    Dim sqlcmd As String = "UPDATE JISYFINP4 SET "
                    sqlcmd += " NENDO =  " & "'" + dr("tb1_NENDO") + "'"
                    ' DIV 28 to 34 maps to suffix 01 to 07 (DIV minus 27); for example, DIV 30
                    ' writes J401003. J0010 is written as a quoted string with each apostrophe
                    ' doubled, so text that contains an apostrophe stays inside its literal.
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' This marks where the quoted J4010xx text ends, so the NULL fix-up below
                    ' scans only the unquoted numeric assignments and cannot change text that
                    ' happens to contain "=  ,". Trace for DIV 28 with J0011 null and J0012 = 5:
                    ' the tail begins ",J401101 =  ,J401201 =  5". A comma is added, the empty
                    ' assignment becomes "J401101 =  NULL", and the trailing comma is trimmed.
                    Dim nullPos As Integer = sqlcmd.Length
                    If dr!tb2_DIV = 28 Then
                        ' A database null turns into empty text here, and that assignment is
                        ' given NULL before the WHERE clause is added.
                        sqlcmd += ",J401101 =  " + dr!tb2_J0011.ToString
                    End If
                    ' Numeric values are appended without quotes, so the ToString form of the
                    ' source value goes straight into the SQL text. Each chain uses the same
                    ' DIV-to-suffix mapping as the J0010 chain.
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401102 =  " + dr!tb2_J0011.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401103 =  " + dr!tb2_J0011.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401104 =  " + dr!tb2_J0011.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401105 =  " + dr!tb2_J0011.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401106 =  " + dr!tb2_J0011.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401107 =  " + dr!tb2_J0011.ToString
                    End If
                    ' The target group follows the source column number, so J0012 fills J4012xx,
                    ' J0013 fills J4013xx, and so on. DIV 31 with J0013, for example, writes
                    ' J401304.
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401201 =  " + dr!tb2_J0012.ToString
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401202 =  " + dr!tb2_J0012.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401203 =  " + dr!tb2_J0012.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401204 =  " + dr!tb2_J0012.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401205 =  " + dr!tb2_J0012.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401206 =  " + dr!tb2_J0012.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401207 =  " + dr!tb2_J0012.ToString
                    End If
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401301 =  " + dr!tb2_J0013.ToString
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401302 =  " + dr!tb2_J0013.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401303 =  " + dr!tb2_J0013.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401304 =  " + dr!tb2_J0013.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401305 =  " + dr!tb2_J0013.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401306 =  " + dr!tb2_J0013.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401307 =  " + dr!tb2_J0013.ToString
                    End If
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401401 =  " + dr!tb2_J0014.ToString
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401402 =  " + dr!tb2_J0014.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401403 =  " + dr!tb2_J0014.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401404 =  " + dr!tb2_J0014.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401405 =  " + dr!tb2_J0014.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401406 =  " + dr!tb2_J0014.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401407 =  " + dr!tb2_J0014.ToString
                    End If
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401501 =  " + dr!tb2_J0015.ToString
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401502 =  " + dr!tb2_J0015.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401503 =  " + dr!tb2_J0015.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401504 =  " + dr!tb2_J0015.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401505 =  " + dr!tb2_J0015.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401506 =  " + dr!tb2_J0015.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401507 =  " + dr!tb2_J0015.ToString
                    End If
                    ' J0017 to J0019 fill J4017xx to J4019xx. The numbering jumps from 15 to 17 on
                    ' both the source and the target side.
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401701 =  " + dr!tb2_J0017.ToString
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401702 =  " + dr!tb2_J0017.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401703 =  " + dr!tb2_J0017.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401704 =  " + dr!tb2_J0017.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401705 =  " + dr!tb2_J0017.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401706 =  " + dr!tb2_J0017.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401707 =  " + dr!tb2_J0017.ToString
                    End If
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401801 =  " + dr!tb2_J0018.ToString
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401802 =  " + dr!tb2_J0018.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401803 =  " + dr!tb2_J0018.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401804 =  " + dr!tb2_J0018.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401805 =  " + dr!tb2_J0018.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401806 =  " + dr!tb2_J0018.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401807 =  " + dr!tb2_J0018.ToString
                    End If
                    If dr!tb2_DIV = 28 Then
                        sqlcmd += ",J401901 =  " + dr!tb2_J0019.ToString
                    End If
                    If dr!tb2_DIV = 29 Then
                        sqlcmd += ",J401902 =  " + dr!tb2_J0019.ToString
                    End If
                    If dr!tb2_DIV = 30 Then
                        sqlcmd += ",J401903 =  " + dr!tb2_J0019.ToString
                    End If
                    If dr!tb2_DIV = 31 Then
                        sqlcmd += ",J401904 =  " + dr!tb2_J0019.ToString
                    End If
                    If dr!tb2_DIV = 32 Then
                        sqlcmd += ",J401905 =  " + dr!tb2_J0019.ToString
                    End If
                    If dr!tb2_DIV = 33 Then
                        sqlcmd += ",J401906 =  " + dr!tb2_J0019.ToString
                    End If
                    If dr!tb2_DIV = 34 Then
                        sqlcmd += ",J401907 =  " + dr!tb2_J0019.ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlcmd = sqlcmd.Substring(0, nullPos) & (sqlcmd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' データが既に存在していたら、UPDATEを実行する 
                    sqlcmd += " where NENDO = '" & dr("tb1_NENDO") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' One UPDATE runs per reader row. A key that has all seven DIV codes therefore
                    ' gets seven separate updates, each touching a different suffix column in
                    ' every group.
                    db.ExecuteSql(sqlcmd, -1)
                End While
            End If
            ' This is reached only after every row has been read and its update has been run.
            flg = True
        Catch ex As Exception
            ' Any failure is rethrown with the method name as a prefix and the original exception
            ' kept as the inner exception. Updates already run for earlier rows are not undone
            ' here.
            Throw New Exception("J08031FS8 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the rethrow path. It stays
            ' Nothing only when ExecuteSql2 itself threw before returning a reader.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Returns True on success; a failure leaves through the exception instead.
        Return flg
    End Function

#End Region

End Class
