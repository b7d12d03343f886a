' Copies values from JISY08F11C into numbered slot columns of JISYFINP4 for the year held in gﾈﾝﾄﾞ
' and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07013FS8 joins the two tables on NENDO, TCD and HCD for DIV
' values 46 to 60 and reads the result once, forward only, through an OdbcDataReader from
' db.ExecuteSql2. For each joined row it builds one UPDATE and runs it through db.ExecuteSql. That
' UPDATE fills the slot numbered DIV minus 45 in each of the nine column groups J4010xx to J4019xx
' (there is no J4016 group). The shared QuoteLiteral helper turns the year and the J0010 text into
' single-quoted literals, while the other values are written unquoted. Both global filters and db
' must be set up before the call.
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back, and throws on any failure, so a
    ''' caller never receives False. JISYFINP4 rows with no partner in JISY08F11C, or whose
    ''' partner's DIV lies outside 46 to 60, are left unchanged. When nothing matches, no update is
    ''' issued and the result is still True.
    ''' </summary>
    Public Function J07013FS8() As Boolean

        ' Reader over the joined rows. It stays open while the loop runs its updates and is
        ' disposed in Finally whether the method succeeds or fails.
        Dim objRs As OdbcDataReader = Nothing
        ' Stays False unless the loop finishes; because the Catch rethrows, the only value that
        ' can actually be returned is True.
        Dim rtn As Boolean = False
        Dim strSQL As String = vbNullString

        ' Every column is aliased with its table prefix because NENDO, TCD and HCD exist in both
        ' tables. The loop reads values only by these aliases, so renaming an alias means changing
        ' each matching objRs(...) lookup below.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' Slot columns come in groups of fifteen: J4010 followed by 01 to 15, then J4011, J4012
        ' and so on. The group numbers skip 16, matching the missing J0016 in the tb2 list further
        ' down.
        strSQL += ",tb1.J401001 as tb1_J401001"
        strSQL += ",tb1.J401002 as tb1_J401002"
        strSQL += ",tb1.J401003 as tb1_J401003"
        strSQL += ",tb1.J401004 as tb1_J401004"
        strSQL += ",tb1.J401005 as tb1_J401005"
        strSQL += ",tb1.J401006 as tb1_J401006"
        strSQL += ",tb1.J401007 as tb1_J401007"
        strSQL += ",tb1.J401008 as tb1_J401008"
        strSQL += ",tb1.J401009 as tb1_J401009"
        strSQL += ",tb1.J401010 as tb1_J401010"
        strSQL += ",tb1.J401011 as tb1_J401011"
        strSQL += ",tb1.J401012 as tb1_J401012"
        strSQL += ",tb1.J401013 as tb1_J401013"
        strSQL += ",tb1.J401014 as tb1_J401014"
        strSQL += ",tb1.J401015 as tb1_J401015"
        strSQL += ",tb1.J401101 as tb1_J401101"
        strSQL += ",tb1.J401102 as tb1_J401102"
        strSQL += ",tb1.J401103 as tb1_J401103"
        strSQL += ",tb1.J401104 as tb1_J401104"
        strSQL += ",tb1.J401105 as tb1_J401105"
        strSQL += ",tb1.J401106 as tb1_J401106"
        strSQL += ",tb1.J401107 as tb1_J401107"
        strSQL += ",tb1.J401108 as tb1_J401108"
        strSQL += ",tb1.J401109 as tb1_J401109"
        strSQL += ",tb1.J401110 as tb1_J401110"
        strSQL += ",tb1.J401111 as tb1_J401111"
        strSQL += ",tb1.J401112 as tb1_J401112"
        strSQL += ",tb1.J401113 as tb1_J401113"
        strSQL += ",tb1.J401114 as tb1_J401114"
        strSQL += ",tb1.J401115 as tb1_J401115"
        strSQL += ",tb1.J401201 as tb1_J401201"
        strSQL += ",tb1.J401202 as tb1_J401202"
        strSQL += ",tb1.J401203 as tb1_J401203"
        strSQL += ",tb1.J401204 as tb1_J401204"
        strSQL += ",tb1.J401205 as tb1_J401205"
        strSQL += ",tb1.J401206 as tb1_J401206"
        strSQL += ",tb1.J401207 as tb1_J401207"
        strSQL += ",tb1.J401208 as tb1_J401208"
        strSQL += ",tb1.J401209 as tb1_J401209"
        strSQL += ",tb1.J401210 as tb1_J401210"
        strSQL += ",tb1.J401211 as tb1_J401211"
        strSQL += ",tb1.J401212 as tb1_J401212"
        strSQL += ",tb1.J401213 as tb1_J401213"
        strSQL += ",tb1.J401214 as tb1_J401214"
        strSQL += ",tb1.J401215 as tb1_J401215"
        strSQL += ",tb1.J401301 as tb1_J401301"
        strSQL += ",tb1.J401302 as tb1_J401302"
        strSQL += ",tb1.J401303 as tb1_J401303"
        strSQL += ",tb1.J401304 as tb1_J401304"
        strSQL += ",tb1.J401305 as tb1_J401305"
        strSQL += ",tb1.J401306 as tb1_J401306"
        strSQL += ",tb1.J401307 as tb1_J401307"
        strSQL += ",tb1.J401308 as tb1_J401308"
        strSQL += ",tb1.J401309 as tb1_J401309"
        strSQL += ",tb1.J401310 as tb1_J401310"
        strSQL += ",tb1.J401311 as tb1_J401311"
        strSQL += ",tb1.J401312 as tb1_J401312"
        strSQL += ",tb1.J401313 as tb1_J401313"
        strSQL += ",tb1.J401314 as tb1_J401314"
        strSQL += ",tb1.J401315 as tb1_J401315"
        strSQL += ",tb1.J401401 as tb1_J401401"
        strSQL += ",tb1.J401402 as tb1_J401402"
        strSQL += ",tb1.J401403 as tb1_J401403"
        strSQL += ",tb1.J401404 as tb1_J401404"
        strSQL += ",tb1.J401405 as tb1_J401405"
        strSQL += ",tb1.J401406 as tb1_J401406"
        strSQL += ",tb1.J401407 as tb1_J401407"
        strSQL += ",tb1.J401408 as tb1_J401408"
        strSQL += ",tb1.J401409 as tb1_J401409"
        strSQL += ",tb1.J401410 as tb1_J401410"
        strSQL += ",tb1.J401411 as tb1_J401411"
        strSQL += ",tb1.J401412 as tb1_J401412"
        strSQL += ",tb1.J401413 as tb1_J401413"
        strSQL += ",tb1.J401414 as tb1_J401414"
        strSQL += ",tb1.J401415 as tb1_J401415"
        strSQL += ",tb1.J401501 as tb1_J401501"
        strSQL += ",tb1.J401502 as tb1_J401502"
        strSQL += ",tb1.J401503 as tb1_J401503"
        strSQL += ",tb1.J401504 as tb1_J401504"
        strSQL += ",tb1.J401505 as tb1_J401505"
        strSQL += ",tb1.J401506 as tb1_J401506"
        strSQL += ",tb1.J401507 as tb1_J401507"
        strSQL += ",tb1.J401508 as tb1_J401508"
        strSQL += ",tb1.J401509 as tb1_J401509"
        strSQL += ",tb1.J401510 as tb1_J401510"
        strSQL += ",tb1.J401511 as tb1_J401511"
        strSQL += ",tb1.J401512 as tb1_J401512"
        strSQL += ",tb1.J401513 as tb1_J401513"
        strSQL += ",tb1.J401514 as tb1_J401514"
        strSQL += ",tb1.J401515 as tb1_J401515"
        strSQL += ",tb1.J401701 as tb1_J401701"
        strSQL += ",tb1.J401702 as tb1_J401702"
        strSQL += ",tb1.J401703 as tb1_J401703"
        strSQL += ",tb1.J401704 as tb1_J401704"
        strSQL += ",tb1.J401705 as tb1_J401705"
        strSQL += ",tb1.J401706 as tb1_J401706"
        strSQL += ",tb1.J401707 as tb1_J401707"
        strSQL += ",tb1.J401708 as tb1_J401708"
        strSQL += ",tb1.J401709 as tb1_J401709"
        strSQL += ",tb1.J401710 as tb1_J401710"
        strSQL += ",tb1.J401711 as tb1_J401711"
        strSQL += ",tb1.J401712 as tb1_J401712"
        strSQL += ",tb1.J401713 as tb1_J401713"
        strSQL += ",tb1.J401714 as tb1_J401714"
        strSQL += ",tb1.J401715 as tb1_J401715"
        strSQL += ",tb1.J401801 as tb1_J401801"
        strSQL += ",tb1.J401802 as tb1_J401802"
        strSQL += ",tb1.J401803 as tb1_J401803"
        strSQL += ",tb1.J401804 as tb1_J401804"
        strSQL += ",tb1.J401805 as tb1_J401805"
        strSQL += ",tb1.J401806 as tb1_J401806"
        strSQL += ",tb1.J401807 as tb1_J401807"
        strSQL += ",tb1.J401808 as tb1_J401808"
        strSQL += ",tb1.J401809 as tb1_J401809"
        strSQL += ",tb1.J401810 as tb1_J401810"
        strSQL += ",tb1.J401811 as tb1_J401811"
        strSQL += ",tb1.J401812 as tb1_J401812"
        strSQL += ",tb1.J401813 as tb1_J401813"
        strSQL += ",tb1.J401814 as tb1_J401814"
        strSQL += ",tb1.J401815 as tb1_J401815"
        strSQL += ",tb1.J401901 as tb1_J401901"
        strSQL += ",tb1.J401902 as tb1_J401902"
        strSQL += ",tb1.J401903 as tb1_J401903"
        strSQL += ",tb1.J401904 as tb1_J401904"
        strSQL += ",tb1.J401905 as tb1_J401905"
        strSQL += ",tb1.J401906 as tb1_J401906"
        strSQL += ",tb1.J401907 as tb1_J401907"
        strSQL += ",tb1.J401908 as tb1_J401908"
        strSQL += ",tb1.J401909 as tb1_J401909"
        strSQL += ",tb1.J401910 as tb1_J401910"
        strSQL += ",tb1.J401911 as tb1_J401911"
        strSQL += ",tb1.J401912 as tb1_J401912"
        strSQL += ",tb1.J401913 as tb1_J401913"
        strSQL += ",tb1.J401914 as tb1_J401914"
        strSQL += ",tb1.J401915 as tb1_J401915"
        ' DIV decides which of the fifteen slots a tb2 row fills. J0010 to J0015 and J0017 to
        ' J0019 are the nine values written, one into each group.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0010 as tb2_J0010"
        strSQL += ",tb2.J0011 as tb2_J0011"
        strSQL += ",tb2.J0012 as tb2_J0012"
        strSQL += ",tb2.J0013 as tb2_J0013"
        strSQL += ",tb2.J0014 as tb2_J0014"
        strSQL += ",tb2.J0015 as tb2_J0015"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        ' JISYFINP4 is both read here and updated inside the loop, while this reader over it is
        ' still open.
        strSQL += " from JISYFINP4 as tb1"
        ' The inner join on all three key columns drops JISYFINP4 rows without a matching
        ' JISY08F11C row, so those rows are never updated. One JISYFINP4 row may join to several
        ' tb2 rows with different DIV values, and each of them produces its own UPDATE of that
        ' same row, filling a different slot.
        strSQL += " inner join JISY08F11C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' 46 to 60 are exactly the fifteen DIV values that the If chains below handle. If this
        ' range were widened without adding branches, the extra rows would produce updates that
        ' only reassign NENDO to itself.
        strSQL += " where tb2.DIV between 46 and 60"
        ' The year filter is quoted through QuoteLiteral, but the TCD filter is inserted as bare
        ' text, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a numeric literal. Ordering by DIV makes the
        ' updates for one key run from slot 01 up to slot 15. If two joined rows share the same
        ' key and the same DIV, the one read last decides the stored values.
        strSQL += " and tb1.NENDO = " & QuoteLiteral(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' If ExecuteSql2 returns Nothing, the HasRows check below raises an exception, and the
            ' Catch rewraps it like any other failure.
            objRs = db.ExecuteSql2(strSQL, -1)

            ' With no rows the loop is skipped entirely and the method still goes on to report
            ' success.
            If objRs.HasRows = True Then
                ' Each pass works only on the current row; no values are carried from one
                ' iteration to the next.
                While objRs.Read
                    Dim strSql1 As String
                    ' One UPDATE is built for each joined row. Its SET list starts with NENDO
                    ' assigned its own value, which changes nothing but gives the list a first
                    ' item, so every later assignment can begin with a comma.
                    strSql1 = "UPDATE JISYFINP4 SET "
                    ' The year is taken from the reader rather than from gﾈﾝﾄﾞ; the SELECT only
                    ' returned rows whose NENDO matched gﾈﾝﾄﾞ.
                    strSql1 += " NENDO =  " & QuoteLiteral(objRs("tb1_NENDO"))
                    ' Worked example: DIV 50 maps to slot 05, so this chain sets only J401005, and
                    ' the later chains set J401105, J401205 and so on up to J401905. Every chain
                    ' tests the same DIV, so exactly one branch fires in each chain. The SET list
                    ' therefore ends up with ten assignments: NENDO, one quoted J4010 value and
                    ' eight unquoted values.
                    If objRs("tb2_DIV") = 46 Then
                        ' J0010 is the only tb2 value written as a quoted literal. A NULL J0010
                        ' therefore becomes an empty quoted string rather than NULL, because the
                        ' NULL substitution further down only rewrites text after nullPos.
                        strSql1 += ",J401001 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401002 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401003 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401004 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401005 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401006 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401007 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401008 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401009 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401010 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401011 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401012 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401013 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401014 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401015 =  " & QuoteLiteral(objRs("tb2_J0010"))
                    End If
                    ' nullPos marks where the unquoted assignments begin. The NULL substitution
                    ' below is limited to the text after it, so it never touches the NENDO or
                    ' J4010 literals, whose quoted contents could themselves contain the pattern
                    ' it searches for.
                    Dim nullPos As Integer = strSql1.Length
                    ' From here on the values go in unquoted, so J0011 to J0019 must render as
                    ' numeric SQL literals. A DBNull renders as an empty string, and that
                    ' assignment is given NULL before the WHERE clause is added. ToString uses the
                    ' current culture, so a value of 1.5 is written as 1,5 under a culture with a
                    ' comma decimal separator.
                    If objRs("tb2_DIV") = 46 Then
                        ' Group J4011 receives J0011 in the slot chosen by DIV. Each later chain
                        ' repeats this pattern with its own group and source column.
                        strSql1 += ",J401101 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401102 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401103 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401104 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401105 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401106 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401107 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401108 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401109 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401110 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401111 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401112 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401113 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401114 =  " & objRs("tb2_J0011").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401115 =  " & objRs("tb2_J0011").ToString
                    End If
                    ' For DIV 47 with a J0012 value of 8, this chain appends ,J401202 =  8 to the
                    ' statement.
                    If objRs("tb2_DIV") = 46 Then
                        strSql1 += ",J401201 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401202 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401203 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401204 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401205 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401206 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401207 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401208 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401209 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401210 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401211 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401212 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401213 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401214 =  " & objRs("tb2_J0012").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401215 =  " & objRs("tb2_J0012").ToString
                    End If
                    ' If J0013 holds text that does not form a valid number, the database rejects
                    ' the UPDATE. The exception reaches the Catch, and rows updated earlier in the
                    ' loop keep their new values.
                    If objRs("tb2_DIV") = 46 Then
                        strSql1 += ",J401301 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401302 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401303 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401304 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401305 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401306 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401307 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401308 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401309 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401310 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401311 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401312 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401313 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401314 =  " & objRs("tb2_J0013").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401315 =  " & objRs("tb2_J0013").ToString
                    End If
                    ' For DIV 60 the last branch of every chain fires, so slot 15 is set (J401415
                    ' in this chain). DIV 46 takes the first branch and sets slot 01.
                    If objRs("tb2_DIV") = 46 Then
                        strSql1 += ",J401401 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401402 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401403 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401404 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401405 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401406 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401407 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401408 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401409 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401410 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401411 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401412 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401413 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401414 =  " & objRs("tb2_J0014").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401415 =  " & objRs("tb2_J0014").ToString
                    End If
                    ' The chains append in the same group order as the SELECT list. For DIV 48 the
                    ' statement therefore reads ...,J401303 =  x,J401403 =  y,J401503 =  z in that
                    ' sequence.
                    If objRs("tb2_DIV") = 46 Then
                        strSql1 += ",J401501 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401502 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401503 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401504 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401505 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401506 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401507 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401508 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401509 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401510 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401511 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401512 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401513 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401514 =  " & objRs("tb2_J0015").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401515 =  " & objRs("tb2_J0015").ToString
                    End If
                    ' Group numbering jumps from J4015 to J4017 here, mirroring the jump from
                    ' J0015 to J0017 in the source columns; no J4016 column is ever assigned.
                    If objRs("tb2_DIV") = 46 Then
                        strSql1 += ",J401701 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401702 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401703 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401704 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401705 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401706 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401707 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401708 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401709 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401710 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401711 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401712 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401713 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401714 =  " & objRs("tb2_J0017").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401715 =  " & objRs("tb2_J0017").ToString
                    End If
                    ' Group J4018 is fed from J0018. With a J0018 value of 12 and DIV 47, this
                    ' chain appends ,J401802 =  12.
                    If objRs("tb2_DIV") = 46 Then
                        strSql1 += ",J401801 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401802 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401803 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401804 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401805 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401806 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401807 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401808 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401809 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401810 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401811 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401812 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401813 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401814 =  " & objRs("tb2_J0018").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401815 =  " & objRs("tb2_J0018").ToString
                    End If
                    ' This is the last chain. For DIV 55, the text after nullPos now holds eight
                    ' assignments, ending with ,J401910 =  followed by the text of J0019.
                    If objRs("tb2_DIV") = 46 Then
                        strSql1 += ",J401901 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 47 Then
                        strSql1 += ",J401902 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 48 Then
                        strSql1 += ",J401903 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 49 Then
                        strSql1 += ",J401904 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 50 Then
                        strSql1 += ",J401905 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 51 Then
                        strSql1 += ",J401906 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 52 Then
                        strSql1 += ",J401907 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 53 Then
                        strSql1 += ",J401908 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 54 Then
                        strSql1 += ",J401909 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 55 Then
                        strSql1 += ",J401910 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 56 Then
                        strSql1 += ",J401911 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 57 Then
                        strSql1 += ",J401912 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 58 Then
                        strSql1 += ",J401913 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 59 Then
                        strSql1 += ",J401914 =  " & objRs("tb2_J0019").ToString
                    End If
                    If objRs("tb2_DIV") = 60 Then
                        strSql1 += ",J401915 =  " & objRs("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSql1 = strSql1.Substring(0, nullPos) & (strSql1.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses tb1's key values read through their aliases. NENDO is
                    ' quoted, while TCD and HCD are inserted bare, so they must render as numbers.
                    ' Because the join matched tb1 and tb2 on all three columns, this targets
                    ' every JISYFINP4 row that carries the joined row's key.
                    strSql1 += " where NENDO = " & QuoteLiteral(objRs("tb1_NENDO")) & " and TCD = " & objRs("tb1_TCD") & " and HCD = " & objRs("tb1_HCD") & ";"

                    ' Each UPDATE runs at once, while the reader is still positioned on the
                    ' current row. If a later step fails, nothing in this method rolls back the
                    ' updates already executed.
                    db.ExecuteSql(strSql1, -1)
                End While
            End If

            ' Reached only after every joined row has been processed without an exception.
            rtn = True

        Catch ex As Exception
            ' Rethrows with the method name in front of the message and the original exception as
            ' InnerException, so the first failure's type and stack trace are kept.
            Throw New Exception("J07013FS8 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released before any wrapped
            ' exception leaves the method.
            If Not objRs Is Nothing Then objRs.Dispose()
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Wraps any value as a single-quoted SQL string literal and doubles each embedded single
    ''' quote, as SQL requires inside a string literal; for example, a'b becomes 'a''b'.
    ''' Convert.ToString turns Nothing and DBNull into an empty string, which gives '' rather than
    ''' NULL. It also formats numbers and dates with the current culture.
    ''' </summary>
    Private Shared Function QuoteLiteral(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function
End Class
