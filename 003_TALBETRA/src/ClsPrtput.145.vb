' Copies one group of values from JISY09F21A rows into matching JISYFINP4 rows, scoped to the year
' in Me.gﾈﾝﾄﾞ and the TCD in Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single join query pairs each JISYFINP4 row with
' its JISY09F21A rows whose DIV is 28 to 34. Each pair is then turned into its own UPDATE, sent
' through db.ExecuteSql while the reader from db.ExecuteSql2 is still open. The DIV value picks
' which of seven numbered column slots is written. The function returns True once every pair has
' been written, or throws with the method name added to the message.
Option Explicit On

Partial Public Class ClsPrtput

#Region "26.提言"

    ''' <summary>
    ''' 26.提言 J08022FS8
    ''' </summary>
    Public Function J08022FS8() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes it.
        Dim odReader As Odbc.OdbcDataReader = Nothing
        ' Stays False until the loop finishes. Any exception is rethrown from the Catch block, so
        ' a caller sees either True or an exception, never False.
        Dim WRET As Boolean = False
        Dim wSql As String
        ' The select lists every J401 target column of tb1 plus the tb2 source columns under
        ' tb1_/tb2_ aliases. The loop reads values only through these aliases, so renaming one
        ' here means changing its odReader lookup too.
        wSql = "select "
        wSql = wSql & " tb1.NENDO as tb1_NENDO"
        wSql = wSql & ",tb1.TCD as tb1_TCD"
        wSql = wSql & ",tb1.HCD as tb1_HCD"
        wSql = wSql & ",tb1.J401001 as tb1_J401001"
        wSql = wSql & ",tb1.J401002 as tb1_J401002"
        wSql = wSql & ",tb1.J401003 as tb1_J401003"
        wSql = wSql & ",tb1.J401004 as tb1_J401004"
        wSql = wSql & ",tb1.J401005 as tb1_J401005"
        wSql = wSql & ",tb1.J401006 as tb1_J401006"
        wSql = wSql & ",tb1.J401007 as tb1_J401007"
        wSql = wSql & ",tb1.J401008 as tb1_J401008"
        wSql = wSql & ",tb1.J401009 as tb1_J401009"
        wSql = wSql & ",tb1.J401010 as tb1_J401010"
        wSql = wSql & ",tb1.J401011 as tb1_J401011"
        wSql = wSql & ",tb1.J401012 as tb1_J401012"
        wSql = wSql & ",tb1.J401013 as tb1_J401013"
        wSql = wSql & ",tb1.J401014 as tb1_J401014"
        wSql = wSql & ",tb1.J401015 as tb1_J401015"
        wSql = wSql & ",tb1.J401101 as tb1_J401101"
        wSql = wSql & ",tb1.J401102 as tb1_J401102"
        wSql = wSql & ",tb1.J401103 as tb1_J401103"
        wSql = wSql & ",tb1.J401104 as tb1_J401104"
        wSql = wSql & ",tb1.J401105 as tb1_J401105"
        wSql = wSql & ",tb1.J401106 as tb1_J401106"
        wSql = wSql & ",tb1.J401107 as tb1_J401107"
        wSql = wSql & ",tb1.J401108 as tb1_J401108"
        wSql = wSql & ",tb1.J401109 as tb1_J401109"
        wSql = wSql & ",tb1.J401110 as tb1_J401110"
        wSql = wSql & ",tb1.J401111 as tb1_J401111"
        wSql = wSql & ",tb1.J401112 as tb1_J401112"
        wSql = wSql & ",tb1.J401113 as tb1_J401113"
        wSql = wSql & ",tb1.J401114 as tb1_J401114"
        wSql = wSql & ",tb1.J401115 as tb1_J401115"
        wSql = wSql & ",tb1.J401201 as tb1_J401201"
        wSql = wSql & ",tb1.J401202 as tb1_J401202"
        wSql = wSql & ",tb1.J401203 as tb1_J401203"
        wSql = wSql & ",tb1.J401204 as tb1_J401204"
        wSql = wSql & ",tb1.J401205 as tb1_J401205"
        wSql = wSql & ",tb1.J401206 as tb1_J401206"
        wSql = wSql & ",tb1.J401207 as tb1_J401207"
        wSql = wSql & ",tb1.J401208 as tb1_J401208"
        wSql = wSql & ",tb1.J401209 as tb1_J401209"
        wSql = wSql & ",tb1.J401210 as tb1_J401210"
        wSql = wSql & ",tb1.J401211 as tb1_J401211"
        wSql = wSql & ",tb1.J401212 as tb1_J401212"
        wSql = wSql & ",tb1.J401213 as tb1_J401213"
        wSql = wSql & ",tb1.J401214 as tb1_J401214"
        wSql = wSql & ",tb1.J401215 as tb1_J401215"
        wSql = wSql & ",tb1.J401301 as tb1_J401301"
        wSql = wSql & ",tb1.J401302 as tb1_J401302"
        wSql = wSql & ",tb1.J401303 as tb1_J401303"
        wSql = wSql & ",tb1.J401304 as tb1_J401304"
        wSql = wSql & ",tb1.J401305 as tb1_J401305"
        wSql = wSql & ",tb1.J401306 as tb1_J401306"
        wSql = wSql & ",tb1.J401307 as tb1_J401307"
        wSql = wSql & ",tb1.J401308 as tb1_J401308"
        wSql = wSql & ",tb1.J401309 as tb1_J401309"
        wSql = wSql & ",tb1.J401310 as tb1_J401310"
        wSql = wSql & ",tb1.J401311 as tb1_J401311"
        wSql = wSql & ",tb1.J401312 as tb1_J401312"
        wSql = wSql & ",tb1.J401313 as tb1_J401313"
        wSql = wSql & ",tb1.J401314 as tb1_J401314"
        wSql = wSql & ",tb1.J401315 as tb1_J401315"
        wSql = wSql & ",tb1.J401401 as tb1_J401401"
        wSql = wSql & ",tb1.J401402 as tb1_J401402"
        wSql = wSql & ",tb1.J401403 as tb1_J401403"
        wSql = wSql & ",tb1.J401404 as tb1_J401404"
        wSql = wSql & ",tb1.J401405 as tb1_J401405"
        wSql = wSql & ",tb1.J401406 as tb1_J401406"
        wSql = wSql & ",tb1.J401407 as tb1_J401407"
        wSql = wSql & ",tb1.J401408 as tb1_J401408"
        wSql = wSql & ",tb1.J401409 as tb1_J401409"
        wSql = wSql & ",tb1.J401410 as tb1_J401410"
        wSql = wSql & ",tb1.J401411 as tb1_J401411"
        wSql = wSql & ",tb1.J401412 as tb1_J401412"
        wSql = wSql & ",tb1.J401413 as tb1_J401413"
        wSql = wSql & ",tb1.J401414 as tb1_J401414"
        wSql = wSql & ",tb1.J401415 as tb1_J401415"
        wSql = wSql & ",tb1.J401501 as tb1_J401501"
        wSql = wSql & ",tb1.J401502 as tb1_J401502"
        wSql = wSql & ",tb1.J401503 as tb1_J401503"
        wSql = wSql & ",tb1.J401504 as tb1_J401504"
        wSql = wSql & ",tb1.J401505 as tb1_J401505"
        wSql = wSql & ",tb1.J401506 as tb1_J401506"
        wSql = wSql & ",tb1.J401507 as tb1_J401507"
        wSql = wSql & ",tb1.J401508 as tb1_J401508"
        wSql = wSql & ",tb1.J401509 as tb1_J401509"
        wSql = wSql & ",tb1.J401510 as tb1_J401510"
        wSql = wSql & ",tb1.J401511 as tb1_J401511"
        wSql = wSql & ",tb1.J401512 as tb1_J401512"
        wSql = wSql & ",tb1.J401513 as tb1_J401513"
        wSql = wSql & ",tb1.J401514 as tb1_J401514"
        wSql = wSql & ",tb1.J401515 as tb1_J401515"
        wSql = wSql & ",tb1.J401701 as tb1_J401701"
        wSql = wSql & ",tb1.J401702 as tb1_J401702"
        wSql = wSql & ",tb1.J401703 as tb1_J401703"
        wSql = wSql & ",tb1.J401704 as tb1_J401704"
        wSql = wSql & ",tb1.J401705 as tb1_J401705"
        wSql = wSql & ",tb1.J401706 as tb1_J401706"
        wSql = wSql & ",tb1.J401707 as tb1_J401707"
        wSql = wSql & ",tb1.J401708 as tb1_J401708"
        wSql = wSql & ",tb1.J401709 as tb1_J401709"
        wSql = wSql & ",tb1.J401710 as tb1_J401710"
        wSql = wSql & ",tb1.J401711 as tb1_J401711"
        wSql = wSql & ",tb1.J401712 as tb1_J401712"
        wSql = wSql & ",tb1.J401713 as tb1_J401713"
        wSql = wSql & ",tb1.J401714 as tb1_J401714"
        wSql = wSql & ",tb1.J401715 as tb1_J401715"
        wSql = wSql & ",tb1.J401801 as tb1_J401801"
        wSql = wSql & ",tb1.J401802 as tb1_J401802"
        wSql = wSql & ",tb1.J401803 as tb1_J401803"
        wSql = wSql & ",tb1.J401804 as tb1_J401804"
        wSql = wSql & ",tb1.J401805 as tb1_J401805"
        wSql = wSql & ",tb1.J401806 as tb1_J401806"
        wSql = wSql & ",tb1.J401807 as tb1_J401807"
        wSql = wSql & ",tb1.J401808 as tb1_J401808"
        wSql = wSql & ",tb1.J401809 as tb1_J401809"
        wSql = wSql & ",tb1.J401810 as tb1_J401810"
        wSql = wSql & ",tb1.J401811 as tb1_J401811"
        wSql = wSql & ",tb1.J401812 as tb1_J401812"
        wSql = wSql & ",tb1.J401813 as tb1_J401813"
        wSql = wSql & ",tb1.J401814 as tb1_J401814"
        wSql = wSql & ",tb1.J401815 as tb1_J401815"
        wSql = wSql & ",tb1.J401901 as tb1_J401901"
        wSql = wSql & ",tb1.J401902 as tb1_J401902"
        wSql = wSql & ",tb1.J401903 as tb1_J401903"
        wSql = wSql & ",tb1.J401904 as tb1_J401904"
        wSql = wSql & ",tb1.J401905 as tb1_J401905"
        wSql = wSql & ",tb1.J401906 as tb1_J401906"
        wSql = wSql & ",tb1.J401907 as tb1_J401907"
        wSql = wSql & ",tb1.J401908 as tb1_J401908"
        wSql = wSql & ",tb1.J401909 as tb1_J401909"
        wSql = wSql & ",tb1.J401910 as tb1_J401910"
        wSql = wSql & ",tb1.J401911 as tb1_J401911"
        wSql = wSql & ",tb1.J401912 as tb1_J401912"
        wSql = wSql & ",tb1.J401913 as tb1_J401913"
        wSql = wSql & ",tb1.J401914 as tb1_J401914"
        wSql = wSql & ",tb1.J401915 as tb1_J401915"
        ' DIV picks the target slot. J0010 through J0019, with no J0016, are the source values,
        ' and each feeds the J401 column group with the same tens digit.
        wSql = wSql & ",tb2.DIV as tb2_DIV"
        wSql = wSql & ",tb2.J0010 as tb2_J0010"
        wSql = wSql & ",tb2.J0011 as tb2_J0011"
        wSql = wSql & ",tb2.J0012 as tb2_J0012"
        wSql = wSql & ",tb2.J0013 as tb2_J0013"
        wSql = wSql & ",tb2.J0014 as tb2_J0014"
        wSql = wSql & ",tb2.J0015 as tb2_J0015"
        wSql = wSql & ",tb2.J0017 as tb2_J0017"
        wSql = wSql & ",tb2.J0018 as tb2_J0018"
        wSql = wSql & ",tb2.J0019 as tb2_J0019"
        ' Rows are paired on the full key NENDO, TCD, HCD. One JISYFINP4 row can therefore pair
        ' with up to seven JISY09F21A rows, one for each DIV, and each pair produces a separate
        ' UPDATE.
        wSql = wSql & " from JISYFINP4 as tb1"
        wSql = wSql & " inner join JISY09F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 28 to 34 matches the seven DIV branches in the loop exactly. A DIV outside it
        ' would add nothing but the NENDO assignment.
        wSql = wSql & " where tb2.DIV between 28 and 34"
        ' NENDO is compared as a quoted string and TCD as an unquoted number. Ordering by DIV
        ' makes updates to the same row run from slot 01 up to slot 07.
        wSql = wSql & " and tb1.NENDO = '" & Me.gﾈﾝﾄﾞ & "' and tb1.TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV" & ";"
        Try
            'SQL実行
            odReader = db.ExecuteSql2(wSql, -1)
            ' With no matching rows the loop is skipped and the function still reports True.
            If odReader.HasRows = True Then
                ' Each row read becomes one UPDATE that is run at once, before the next row is
                ' read.
                Do While odReader.Read()
                    ' The SQL text is rebuilt from scratch for every row, so nothing carries over
                    ' between rows.
                    Dim wSql2 As String = "UPDATE JISYFINP4 SET "
                    ' Setting NENDO to its own value changes nothing. It gives the SET list a
                    ' fixed first item, so every later fragment can start with a comma. Embedded
                    ' quotes are doubled so the value stays a valid string literal.
                    wSql2 += " NENDO =  " & "'" + odReader("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' DIV maps to a two-digit slot suffix as DIV minus 27, so 28 gives slot 01 and
                    ' 34 gives slot 07. J0010 is the only source written as a quoted string, so a
                    ' NULL there is written as an empty string rather than NULL.
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401001 =  " & "'" + odReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401002 =  " & "'" + odReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401003 =  " & "'" + odReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401004 =  " & "'" + odReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401005 =  " & "'" + odReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401006 =  " & "'" + odReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401007 =  " & "'" + odReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    ' Records where the unquoted numeric assignments begin. The NULL substitution
                    ' below then touches only those and never the quoted J401001 to J401007 text.
                    Dim nullPos As Integer = wSql2.Length
                    ' Numeric sources are appended as raw ToString text without quotes. A DBNull
                    ' source renders as an empty string, which leaves "=  " with nothing after it
                    ' until the step that follows the last group.
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401101 =  " & odReader("tb2_J0011").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401102 =  " & odReader("tb2_J0011").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401103 =  " & odReader("tb2_J0011").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401104 =  " & odReader("tb2_J0011").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401105 =  " & odReader("tb2_J0011").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401106 =  " & odReader("tb2_J0011").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401107 =  " & odReader("tb2_J0011").ToString
                    ' Each source group repeats the same seven-way DIV test. For a given row
                    ' exactly one line per group matches, so each row adds one string assignment
                    ' and seven numeric assignments.
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401201 =  " & odReader("tb2_J0012").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401202 =  " & odReader("tb2_J0012").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401203 =  " & odReader("tb2_J0012").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401204 =  " & odReader("tb2_J0012").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401205 =  " & odReader("tb2_J0012").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401206 =  " & odReader("tb2_J0012").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401207 =  " & odReader("tb2_J0012").ToString
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401301 =  " & odReader("tb2_J0013").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401302 =  " & odReader("tb2_J0013").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401303 =  " & odReader("tb2_J0013").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401304 =  " & odReader("tb2_J0013").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401305 =  " & odReader("tb2_J0013").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401306 =  " & odReader("tb2_J0013").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401307 =  " & odReader("tb2_J0013").ToString
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401401 =  " & odReader("tb2_J0014").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401402 =  " & odReader("tb2_J0014").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401403 =  " & odReader("tb2_J0014").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401404 =  " & odReader("tb2_J0014").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401405 =  " & odReader("tb2_J0014").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401406 =  " & odReader("tb2_J0014").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401407 =  " & odReader("tb2_J0014").ToString
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401501 =  " & odReader("tb2_J0015").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401502 =  " & odReader("tb2_J0015").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401503 =  " & odReader("tb2_J0015").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401504 =  " & odReader("tb2_J0015").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401505 =  " & odReader("tb2_J0015").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401506 =  " & odReader("tb2_J0015").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401507 =  " & odReader("tb2_J0015").ToString
                    ' Slot group J4017xx follows J4015xx directly because there is no J0016 source
                    ' and no J4016xx target.
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401701 =  " & odReader("tb2_J0017").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401702 =  " & odReader("tb2_J0017").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401703 =  " & odReader("tb2_J0017").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401704 =  " & odReader("tb2_J0017").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401705 =  " & odReader("tb2_J0017").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401706 =  " & odReader("tb2_J0017").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401707 =  " & odReader("tb2_J0017").ToString
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401801 =  " & odReader("tb2_J0018").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401802 =  " & odReader("tb2_J0018").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401803 =  " & odReader("tb2_J0018").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401804 =  " & odReader("tb2_J0018").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401805 =  " & odReader("tb2_J0018").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401806 =  " & odReader("tb2_J0018").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401807 =  " & odReader("tb2_J0018").ToString
                    ' The last group. Its fragment ends the string, so a NULL here is only handled
                    ' because a comma is added before the replacement.
                    If odReader("tb2_DIV") = 28 Then wSql2 += ",J401901 =  " & odReader("tb2_J0019").ToString
                    If odReader("tb2_DIV") = 29 Then wSql2 += ",J401902 =  " & odReader("tb2_J0019").ToString
                    If odReader("tb2_DIV") = 30 Then wSql2 += ",J401903 =  " & odReader("tb2_J0019").ToString
                    If odReader("tb2_DIV") = 31 Then wSql2 += ",J401904 =  " & odReader("tb2_J0019").ToString
                    If odReader("tb2_DIV") = 32 Then wSql2 += ",J401905 =  " & odReader("tb2_J0019").ToString
                    If odReader("tb2_DIV") = 33 Then wSql2 += ",J401906 =  " & odReader("tb2_J0019").ToString
                    If odReader("tb2_DIV") = 34 Then wSql2 += ",J401907 =  " & odReader("tb2_J0019").ToString
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    wSql2 = wSql2.Substring(0, nullPos) & (wSql2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the tb1 key from the same reader row, so only the
                    ' joined JISYFINP4 row changes. NENDO is quoted with doubled quotes, while TCD
                    ' and HCD go in unquoted as numbers.
                    wSql2 += " where NENDO = '" & odReader("tb1_NENDO").ToString.Replace("'", "''") & "'" &
                             " and TCD = " & odReader("tb1_TCD") &
                             " and HCD = " & odReader("tb1_HCD") & ";"
                    ' Runs on db while odReader is still open on the select, so the update for
                    ' each row is done before the next Read.
                    db.ExecuteSql(wSql2, -1)
                Loop
            End If
            ' Reached only after every row's update has run without an exception.
            WRET = True
            ' Jumping out of the Try runs the Finally block first, so the reader is disposed
            ' before the return value is set.
            GoTo P_EXIT
        Catch ex As Exception
            ' Adds the method name in front of the message and keeps the original exception as
            ' InnerException for the caller.
            Throw New Exception("J08022FS8 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released whether the select, a Read
            ' or an update threw.
            If odReader IsNot Nothing Then odReader.Dispose()
        End Try
P_EXIT:
        ' Assigning to the function name sets the return value, which is True on this path because
        ' failures leave by the throw above.
        J08022FS8 = WRET
    End Function
#End Region

End Class
