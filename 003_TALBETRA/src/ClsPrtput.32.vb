' Copies values from JISY08F221 rows into numbered slot columns of the matching JISYFINP4 rows,
' with the slot picked by each source row's DIV code. J07021FS8 first reads both tables joined on
' NENDO, TCD and HCD. The read is limited to DIV 46 through 60, to the NENDO held in gﾈﾝﾄﾞ and to
' the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It then builds and runs one UPDATE per joined row through the db
' member, writing source columns J0010 to J0015 and J0017 to J0019 into column families J4010xx to
' J4015xx and J4017xx to J4019xx, where xx is DIV minus 45. Rows arrive in DIV order, so for one
' key the slots are written in ascending order and each later row fills a different slot of the
' same JISYFINP4 row.
Imports System.Data.Odbc
Imports TALBETRA.ClsComFnc
Imports TALBETRA.FncCls

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been processed, including when no row matches. Any
    ''' failure in the SELECT or in an UPDATE is rethrown by the Catch, so a caller gets either True
    ''' or an exception and never a False result. Precondition: gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must
    ''' already hold the target NENDO and TCD, because both are read straight into the WHERE clause.
    ''' </summary>
    Public Function J07021FS8() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before something threw.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the read loop has finished without an exception.
        Dim flg As Boolean = False
        Dim strSQL As String

        ' Builds a single SELECT joining the target table tb1 to the source table tb2. Every
        ' column gets a tb1_ or tb2_ alias because both tables carry NENDO, TCD and HCD, and the
        ' loop below reads the reader only by these alias names.
        strSQL = "select "
        ' Key columns of the target row; the loop reads tb1_NENDO, tb1_TCD and tb1_HCD back to
        ' build the UPDATE's WHERE clause.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        ' Slot columns are named J401 plus a family digit plus a two-digit slot 01 to 15, e.g.
        ' J401203 is family 2, slot 03. Families 0 to 5 and 7 to 9 appear, 15 slots each, and
        ' there is no J4016xx family.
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

        ' DIV chooses the slot, and J0010 to J0015 and J0017 to J0019 supply the values. The
        ' source skips J0016 just as the target skips the J4016xx family, so source family n
        ' always lands in target family n.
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

        ' tb1 is the table that the loop later updates, so the rows read here are also the rows
        ' rewritten.
        strSQL += " from JISYFINP4 as tb1"
        ' Joins on the full three-part key, so only JISYFINP4 rows that have at least one
        ' JISY08F221 counterpart are ever updated; target rows without one are left untouched.
        strSQL += " inner join JISY08F221 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Only DIV 46 to 60 is read, which is exactly the range that the If chains below handle,
        ' one value per slot 01 to 15. Widening this range without extending the chains would
        ' yield UPDATEs that change nothing but NENDO, which is written back to itself.
        strSQL += " where tb2.DIV between 46 and 60"

        ' NENDO is compared as quoted text with embedded single quotes doubled, e.g. a value O'K
        ' becomes 'O''K'. TCD is appended bare from its ToString text, so it must render as a
        ' valid numeric literal for the statement to parse.
        strSQL += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Ascending DIV means slot 01 of a key is written before slot 02, and so on. If two source
        ' rows shared the same key and DIV, the one read last would win, and this ORDER BY does
        ' not fix the order among such ties.
        strSQL += " order by tb2.DIV;"

        Try
            ' Runs the SELECT and returns an open reader, which stays open across all the UPDATEs
            ' issued inside the loop and is disposed in Finally.
            dr = db.ExecuteSql2(strSQL, -1)
            ' With no matching rows, no UPDATE is issued and the method still returns True.
            If dr.HasRows = True Then
                While dr.Read
                    ' One UPDATE is built for each joined row. The leading NENDO assignment writes
                    ' the key back unchanged, which lets every following assignment begin with a
                    ' comma no matter which DIV matched.
                    Dim strupd As String = "UPDATE JISYFINP4 SET "

                    strupd += " NENDO = " & " " & "'" + dr("tb1_NENDO") + "'"
                    ' Exactly one line of each fifteen-line chain fires, because DIV is a single
                    ' value in 46 to 60. The slot is DIV minus 45, e.g. DIV 52 writes J401007.
                    ' J0010 is the only value written as quoted text, with single quotes doubled,
                    ' so an empty or NULL J0010 becomes '' rather than NULL.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401001 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 47 Then strupd += ",J401002 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 48 Then strupd += ",J401003 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 49 Then strupd += ",J401004 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 50 Then strupd += ",J401005 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 51 Then strupd += ",J401006 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 52 Then strupd += ",J401007 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 53 Then strupd += ",J401008 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 54 Then strupd += ",J401009 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 55 Then strupd += ",J401010 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 56 Then strupd += ",J401011 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 57 Then strupd += ",J401012 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 58 Then strupd += ",J401013 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 59 Then strupd += ",J401014 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 60 Then strupd += ",J401015 = " & " " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' Marks where the unquoted numeric assignments begin, so the NULL rewrite
                    ' after the last chain scans only them and leaves the quoted J4010xx value
                    ' alone. Every assignment has the shape ",col =  value" with two spaces, so an
                    ' empty value leaves "=  " directly before the next comma. The rewrite appends
                    ' one comma so the final assignment matches too, then trims it off. E.g.
                    ' ",J401202 =  ,J401302 =  7" becomes ",J401202 =  NULL,J401302 =  7".
                    Dim nullPos As Integer = strupd.Length
                    ' From J0011 onward, values are inserted without quotes, so each must be
                    ' numeric text as produced by ToString. E.g. DIV 46 with J0011 = 12 appends
                    ' ",J401101 =  12".
                    If dr("tb2_DIV") = 46 Then strupd += ",J401101 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401102 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401103 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401104 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401105 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401106 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401107 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401108 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401109 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401110 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401111 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401112 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401113 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401114 = " & " " & dr("tb2_J0011").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401115 = " & " " & dr("tb2_J0011").ToString() & ""

                    ' Same slot rule for the next family: J0012 goes into J4012xx, e.g. DIV 60
                    ' writes J401215.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401201 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401202 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401203 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401204 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401205 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401206 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401207 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401208 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401209 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401210 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401211 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401212 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401213 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401214 = " & " " & dr("tb2_J0012").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401215 = " & " " & dr("tb2_J0012").ToString() & ""

                    ' J0013 goes into J4013xx. These chains only append, so their order decides
                    ' the order of assignments in the SET list, not which values are written.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401301 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401302 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401303 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401304 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401305 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401306 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401307 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401308 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401309 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401310 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401311 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401312 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401313 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401314 = " & " " & dr("tb2_J0013").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401315 = " & " " & dr("tb2_J0013").ToString() & ""

                    ' J0014 goes into J4014xx under the same DIV-minus-45 slot rule.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401401 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401402 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401403 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401404 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401405 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401406 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401407 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401408 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401409 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401410 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401411 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401412 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401413 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401414 = " & " " & dr("tb2_J0014").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401415 = " & " " & dr("tb2_J0014").ToString() & ""

                    ' J0015 goes into J4015xx; this is the last family before the skipped 6
                    ' family.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401501 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401502 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401503 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401504 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401505 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401506 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401507 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401508 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401509 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401510 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401511 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401512 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401513 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401514 = " & " " & dr("tb2_J0015").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401515 = " & " " & dr("tb2_J0015").ToString() & ""

                    ' The 6 family is absent, so after J4015xx the chains continue with J0017 into
                    ' J4017xx.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401701 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401702 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401703 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401704 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401705 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401706 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401707 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401708 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401709 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401710 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401711 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401712 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401713 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401714 = " & " " & dr("tb2_J0017").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401715 = " & " " & dr("tb2_J0017").ToString() & ""

                    ' J0018 goes into J4018xx. Like all the unquoted families, an empty value here
                    ' is turned into NULL by the rewrite that follows the chains.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401801 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401802 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401803 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401804 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401805 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401806 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401807 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401808 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401809 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401810 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401811 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401812 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401813 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401814 = " & " " & dr("tb2_J0018").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401815 = " & " " & dr("tb2_J0018").ToString() & ""

                    ' Last chain, J0019 into J4019xx. After it, each row's SET list holds NENDO
                    ' plus eight slot assignments: one quoted and seven numeric.
                    If dr("tb2_DIV") = 46 Then strupd += ",J401901 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 47 Then strupd += ",J401902 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 48 Then strupd += ",J401903 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 49 Then strupd += ",J401904 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 50 Then strupd += ",J401905 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 51 Then strupd += ",J401906 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 52 Then strupd += ",J401907 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 53 Then strupd += ",J401908 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 54 Then strupd += ",J401909 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 55 Then strupd += ",J401910 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 56 Then strupd += ",J401911 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 57 Then strupd += ",J401912 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 58 Then strupd += ",J401913 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 59 Then strupd += ",J401914 = " & " " & dr("tb2_J0019").ToString() & ""
                    If dr("tb2_DIV") = 60 Then strupd += ",J401915 = " & " " & dr("tb2_J0019").ToString() & ""
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strupd = strupd.Substring(0, nullPos) & (strupd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)

                    ' Addresses the one JISYFINP4 row that belongs to this joined row by its full
                    ' key. NENDO is written as quoted text, while TCD and HCD are inserted bare,
                    ' just as TCD was compared in the SELECT.
                    strupd += " where NENDO = " & "'" & dr("tb1_NENDO") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Each UPDATE is sent at once, while the reader is still on the current row.
                    ' An exception from any statement leaves the loop immediately, so the
                    ' remaining rows are not updated.
                    db.ExecuteSql(strupd, -1)
                End While
            End If

            ' Reached only when the loop has ended normally or HasRows was False.
            flg = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so the caller can trace the failure back to this method.
            Throw New Exception("J07021FS8 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. dr is still Nothing if ExecuteSql2 itself threw,
            ' which is why the check is needed before Dispose.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return flg
    End Function

End Class
