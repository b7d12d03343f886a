' Copies values from JISY08F21A rows into the matching JISYFINP4 records for the year in gﾈﾝﾄﾞ and
' the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Both shared fields must be set before J07025FS8 is called. One joined
' SELECT fetches the JISY08F21A rows whose DIV is 28 to 36, and the reader is walked row by row.
' Each row builds and runs its own UPDATE, which writes J0010 and J0011–J0015 and J0017–J0019 into
' the JISYFINP4 columns whose last two digits equal DIV minus 27. The db object runs both the
' query and every UPDATE.
Imports System
Imports System.Data.Odbc
Imports System.Linq
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Microsoft.Reporting.WebForms
Partial Public Class ClsPrtput

    ''' <summary>
    ''' JISYFINP4設定月住民税毎を構成するデータをUPDATE
    ''' </summary>
    Public Function J07025FS8() As Boolean

        ' Reader over the joined rows. It is declared outside the Try so the Finally block can
        ' dispose it on both success and failure.
        Dim BCdr As OdbcDataReader = Nothing 'OdbcDataReader
        ' Result flag. It stays False unless the whole loop finishes, but any failure throws
        ' rather than returning it.
        Dim bln As Boolean = False

        'sql文の作成
        Dim strSQL As String = "select "

        ' The three key columns come first. Only tb1_NENDO, tb1_TCD and tb1_HCD are read back from
        ' tb1 further down, and they form the WHERE clause of every UPDATE.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J401001 as tb1_J401001"
        strSQL &= ",tb1.J401002 as tb1_J401002"
        strSQL &= ",tb1.J401003 as tb1_J401003"
        strSQL &= ",tb1.J401004 as tb1_J401004"
        strSQL &= ",tb1.J401005 as tb1_J401005"
        strSQL &= ",tb1.J401006 as tb1_J401006"
        strSQL &= ",tb1.J401007 as tb1_J401007"
        strSQL &= ",tb1.J401008 as tb1_J401008"
        strSQL &= ",tb1.J401009 as tb1_J401009"
        strSQL &= ",tb1.J401010 as tb1_J401010"
        strSQL &= ",tb1.J401011 as tb1_J401011"
        strSQL &= ",tb1.J401012 as tb1_J401012"
        strSQL &= ",tb1.J401013 as tb1_J401013"
        strSQL &= ",tb1.J401014 as tb1_J401014"
        strSQL &= ",tb1.J401015 as tb1_J401015"
        strSQL &= ",tb1.J401101 as tb1_J401101"
        strSQL &= ",tb1.J401102 as tb1_J401102"
        strSQL &= ",tb1.J401103 as tb1_J401103"
        strSQL &= ",tb1.J401104 as tb1_J401104"
        strSQL &= ",tb1.J401105 as tb1_J401105"
        strSQL &= ",tb1.J401106 as tb1_J401106"
        strSQL &= ",tb1.J401107 as tb1_J401107"
        strSQL &= ",tb1.J401108 as tb1_J401108"
        strSQL &= ",tb1.J401109 as tb1_J401109"
        strSQL &= ",tb1.J401110 as tb1_J401110"
        strSQL &= ",tb1.J401111 as tb1_J401111"
        strSQL &= ",tb1.J401112 as tb1_J401112"
        strSQL &= ",tb1.J401113 as tb1_J401113"
        strSQL &= ",tb1.J401114 as tb1_J401114"
        strSQL &= ",tb1.J401115 as tb1_J401115"
        strSQL &= ",tb1.J401201 as tb1_J401201"
        strSQL &= ",tb1.J401202 as tb1_J401202"
        strSQL &= ",tb1.J401203 as tb1_J401203"
        strSQL &= ",tb1.J401204 as tb1_J401204"
        strSQL &= ",tb1.J401205 as tb1_J401205"
        strSQL &= ",tb1.J401206 as tb1_J401206"
        strSQL &= ",tb1.J401207 as tb1_J401207"
        strSQL &= ",tb1.J401208 as tb1_J401208"
        strSQL &= ",tb1.J401209 as tb1_J401209"
        strSQL &= ",tb1.J401210 as tb1_J401210"
        strSQL &= ",tb1.J401211 as tb1_J401211"
        strSQL &= ",tb1.J401212 as tb1_J401212"
        strSQL &= ",tb1.J401213 as tb1_J401213"
        strSQL &= ",tb1.J401214 as tb1_J401214"
        strSQL &= ",tb1.J401215 as tb1_J401215"
        strSQL &= ",tb1.J401301 as tb1_J401301"
        strSQL &= ",tb1.J401302 as tb1_J401302"
        strSQL &= ",tb1.J401303 as tb1_J401303"
        strSQL &= ",tb1.J401304 as tb1_J401304"
        strSQL &= ",tb1.J401305 as tb1_J401305"
        strSQL &= ",tb1.J401306 as tb1_J401306"
        strSQL &= ",tb1.J401307 as tb1_J401307"
        strSQL &= ",tb1.J401308 as tb1_J401308"
        strSQL &= ",tb1.J401309 as tb1_J401309"
        strSQL &= ",tb1.J401310 as tb1_J401310"
        strSQL &= ",tb1.J401311 as tb1_J401311"
        strSQL &= ",tb1.J401312 as tb1_J401312"
        strSQL &= ",tb1.J401313 as tb1_J401313"
        strSQL &= ",tb1.J401314 as tb1_J401314"
        strSQL &= ",tb1.J401315 as tb1_J401315"
        strSQL &= ",tb1.J401401 as tb1_J401401"
        strSQL &= ",tb1.J401402 as tb1_J401402"
        strSQL &= ",tb1.J401403 as tb1_J401403"
        strSQL &= ",tb1.J401404 as tb1_J401404"
        strSQL &= ",tb1.J401405 as tb1_J401405"
        strSQL &= ",tb1.J401406 as tb1_J401406"
        strSQL &= ",tb1.J401407 as tb1_J401407"
        strSQL &= ",tb1.J401408 as tb1_J401408"
        strSQL &= ",tb1.J401409 as tb1_J401409"
        strSQL &= ",tb1.J401410 as tb1_J401410"
        strSQL &= ",tb1.J401411 as tb1_J401411"
        strSQL &= ",tb1.J401412 as tb1_J401412"
        strSQL &= ",tb1.J401413 as tb1_J401413"
        strSQL &= ",tb1.J401414 as tb1_J401414"
        strSQL &= ",tb1.J401415 as tb1_J401415"
        strSQL &= ",tb1.J401501 as tb1_J401501"
        strSQL &= ",tb1.J401502 as tb1_J401502"
        strSQL &= ",tb1.J401503 as tb1_J401503"
        strSQL &= ",tb1.J401504 as tb1_J401504"
        strSQL &= ",tb1.J401505 as tb1_J401505"
        strSQL &= ",tb1.J401506 as tb1_J401506"
        strSQL &= ",tb1.J401507 as tb1_J401507"
        strSQL &= ",tb1.J401508 as tb1_J401508"
        strSQL &= ",tb1.J401509 as tb1_J401509"
        strSQL &= ",tb1.J401510 as tb1_J401510"
        strSQL &= ",tb1.J401511 as tb1_J401511"
        strSQL &= ",tb1.J401512 as tb1_J401512"
        strSQL &= ",tb1.J401513 as tb1_J401513"
        strSQL &= ",tb1.J401514 as tb1_J401514"
        strSQL &= ",tb1.J401515 as tb1_J401515"
        strSQL &= ",tb1.J401701 as tb1_J401701"
        strSQL &= ",tb1.J401702 as tb1_J401702"
        strSQL &= ",tb1.J401703 as tb1_J401703"
        strSQL &= ",tb1.J401704 as tb1_J401704"
        strSQL &= ",tb1.J401705 as tb1_J401705"
        strSQL &= ",tb1.J401706 as tb1_J401706"
        strSQL &= ",tb1.J401707 as tb1_J401707"
        strSQL &= ",tb1.J401708 as tb1_J401708"
        strSQL &= ",tb1.J401709 as tb1_J401709"
        strSQL &= ",tb1.J401710 as tb1_J401710"
        strSQL &= ",tb1.J401711 as tb1_J401711"
        strSQL &= ",tb1.J401712 as tb1_J401712"
        strSQL &= ",tb1.J401713 as tb1_J401713"
        strSQL &= ",tb1.J401714 as tb1_J401714"
        strSQL &= ",tb1.J401715 as tb1_J401715"
        strSQL &= ",tb1.J401801 as tb1_J401801"
        strSQL &= ",tb1.J401802 as tb1_J401802"
        strSQL &= ",tb1.J401803 as tb1_J401803"
        strSQL &= ",tb1.J401804 as tb1_J401804"
        strSQL &= ",tb1.J401805 as tb1_J401805"
        strSQL &= ",tb1.J401806 as tb1_J401806"
        strSQL &= ",tb1.J401807 as tb1_J401807"
        strSQL &= ",tb1.J401808 as tb1_J401808"
        strSQL &= ",tb1.J401809 as tb1_J401809"
        strSQL &= ",tb1.J401810 as tb1_J401810"
        strSQL &= ",tb1.J401811 as tb1_J401811"
        strSQL &= ",tb1.J401812 as tb1_J401812"
        strSQL &= ",tb1.J401813 as tb1_J401813"
        strSQL &= ",tb1.J401814 as tb1_J401814"
        strSQL &= ",tb1.J401815 as tb1_J401815"
        strSQL &= ",tb1.J401901 as tb1_J401901"
        strSQL &= ",tb1.J401902 as tb1_J401902"
        strSQL &= ",tb1.J401903 as tb1_J401903"
        strSQL &= ",tb1.J401904 as tb1_J401904"
        strSQL &= ",tb1.J401905 as tb1_J401905"
        strSQL &= ",tb1.J401906 as tb1_J401906"
        strSQL &= ",tb1.J401907 as tb1_J401907"
        strSQL &= ",tb1.J401908 as tb1_J401908"
        strSQL &= ",tb1.J401909 as tb1_J401909"
        strSQL &= ",tb1.J401910 as tb1_J401910"
        strSQL &= ",tb1.J401911 as tb1_J401911"
        strSQL &= ",tb1.J401912 as tb1_J401912"
        strSQL &= ",tb1.J401913 as tb1_J401913"
        strSQL &= ",tb1.J401914 as tb1_J401914"
        strSQL &= ",tb1.J401915 as tb1_J401915"
        ' DIV picks which column suffix the row writes to. J0010 is the quoted text value, and
        ' J0011–J0015 and J0017–J0019 are the unquoted values. J0016 is not selected, so the
        ' J4016xx columns are never written here.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        strSQL &= " from JISYFINP4 as tb1"
        ' The inner join on NENDO, TCD and HCD keeps only JISY08F21A rows that already have a
        ' JISYFINP4 record. The UPDATEs below therefore never target a key missing from JISYFINP4.
        strSQL &= " inner join JISY08F21A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 28 to 36 is exactly the nine values handled by the If blocks below. Any other DIV
        ' would produce an UPDATE that only sets NENDO to itself.
        strSQL &= " where tb2.DIV between 28 and 36"
        ' gﾈﾝﾄﾞ is wrapped in quotes, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inlined unquoted through ToString.
        ' The TCD filter therefore depends on its text form being a valid SQL literal.
        strSQL &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are processed in ascending DIV order. Each row only touches its own column set, so
        ' the final state does not depend on this order unless two rows share a key and a DIV.
        strSQL &= " order by tb2.DIV;"

        ' A failure anywhere in the query or the loop goes to the Catch below. Updates already run
        ' for earlier rows are not undone here, because this method opens no transaction of its
        ' own.
        Try

            'SQL実行
            BCdr = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows the loop is skipped and the method still reports True, since
            ' nothing needed updating.
            If BCdr.HasRows = True Then
                ' Each pass uses one joined row and issues one UPDATE, so a key with rows for all
                ' nine DIV values receives nine separate UPDATEs.
                Do While BCdr.Read

                    ' The statement is rebuilt from scratch for every row, so no column assignment
                    ' carries over from the previous DIV.
                    Dim SQL As String = "UPDATE JISYFINP4 SET "

                    ' NENDO is assigned its own value so the SET list is never empty. This also
                    ' lets every following assignment begin with a comma. Single quotes are
                    ' doubled so the value stays inside its string literal.
                    SQL += " NENDO =  " & "'" + BCdr("tb1_NENDO").ToString.Replace("'", "''") + "'"

                    ' Only one of these nine conditions can match a row. For example, DIV 31
                    ' selects suffix 04 (31 minus 27), so J0010 goes to J401004, and in the later
                    ' groups J0011 goes to J401104 and J0019 to J401904.
                    If BCdr("tb2_DIV") = 28 Then
                        SQL += ",J401001 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401002 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401003 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401004 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401005 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401006 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401007 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401008 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401009 =  " & "'" + BCdr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' Marks where the text assignments end. The NULL substitution before the WHERE
                    ' clause only rewrites the part after this position, so the quoted J0010 value
                    ' and NENDO can never be altered by it.
                    Dim nullPos As Integer = SQL.Length
                    ' Amounts are inserted without quotes. A NULL amount renders as empty text,
                    ' and that assignment is given NULL before the WHERE clause is added.
                    If BCdr("tb2_DIV") = 28 Then
                        ' The literal here is "= " followed by " ", which makes the two-space "=
                        ' " that the substitution searches for. Removing either space would stop
                        ' empty amounts from becoming NULL.
                        SQL += ",J401101 = " + " " + BCdr("tb2_J0011").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401102 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401103 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401104 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401105 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401106 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401107 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401108 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401109 = " + " " + BCdr("tb2_J0011").ToString
                    End If

                    '2
                    If BCdr("tb2_DIV") = 28 Then
                        ' This group follows the same pattern: J0012 goes to J4012xx, with xx
                        ' equal to DIV minus 27.
                        SQL += ",J401201 = " + " " + BCdr("tb2_J0012").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401202 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401203 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401204 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401205 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401206 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401207 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401208 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401209 = " + " " + BCdr("tb2_J0012").ToString
                    End If

                    '3
                    If BCdr("tb2_DIV") = 28 Then
                        ' This group writes J0013 to J4013xx with the same suffix rule.
                        SQL += ",J401301 = " + " " + BCdr("tb2_J0013").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401302 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401303 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401304 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401305 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401306 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401307 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401308 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401309 = " + " " + BCdr("tb2_J0013").ToString
                    End If

                    '4
                    If BCdr("tb2_DIV") = 28 Then
                        ' This group writes J0014 to J4014xx with the same suffix rule.
                        SQL += ",J401401 = " + " " + BCdr("tb2_J0014").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401402 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401403 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401404 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401405 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401406 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401407 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401408 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401409 = " + " " + BCdr("tb2_J0014").ToString
                    End If

                    '5
                    If BCdr("tb2_DIV") = 28 Then
                        ' This group writes J0015 to J4015xx with the same suffix rule.
                        SQL += ",J401501 = " + " " + BCdr("tb2_J0015").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401502 = " + " " + BCdr("tb2_J0015").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401503 = " + " " + BCdr("tb2_J0015").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401504 = " + " " + BCdr("tb2_J0015").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401505 = " + " " + BCdr("tb2_J0015").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401506 = " + " " + BCdr("tb2_J0015").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401507 = " + " " + BCdr("tb2_J0015").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401508 = " + " " + BCdr("tb2_J0015").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401509 = " + " " + BCdr("tb2_J0015").ToString
                    End If


                    '7
                    If BCdr("tb2_DIV") = 28 Then
                        ' This group writes J0017 to J4017xx. It comes right after the J0015
                        ' group, with no J0016 or J4016xx step.
                        SQL += ",J401701 = " + " " + BCdr("tb2_J0017").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401702 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401703 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401704 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401705 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401706 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401707 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401708 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401709 = " + " " + BCdr("tb2_J0017").ToString
                    End If

                    '8
                    If BCdr("tb2_DIV") = 28 Then
                        ' This group writes J0018 to J4018xx with the same suffix rule.
                        SQL += ",J401801 = " + " " + BCdr("tb2_J0018").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401802 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401803 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401804 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401805 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401806 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401807 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401808 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401809 = " + " " + BCdr("tb2_J0018").ToString
                    End If

                    '9
                    If BCdr("tb2_DIV") = 28 Then
                        ' J0019 to J4019xx is the last assignment added. Its value may end the
                        ' string, which is why the substitution below appends a comma before
                        ' searching.
                        SQL += ",J401901 = " + " " + BCdr("tb2_J0019").ToString
                    End If


                    If BCdr("tb2_DIV") = 29 Then
                        SQL += ",J401902 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    If BCdr("tb2_DIV") = 30 Then
                        SQL += ",J401903 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    If BCdr("tb2_DIV") = 31 Then
                        SQL += ",J401904 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    If BCdr("tb2_DIV") = 32 Then
                        SQL += ",J401905 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    If BCdr("tb2_DIV") = 33 Then
                        SQL += ",J401906 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    If BCdr("tb2_DIV") = 34 Then
                        SQL += ",J401907 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    If BCdr("tb2_DIV") = 35 Then
                        SQL += ",J401908 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    If BCdr("tb2_DIV") = 36 Then
                        SQL += ",J401909 = " + " " + BCdr("tb2_J0019").ToString
                    End If

                    ' TCD and HCD are inlined unquoted, exactly as read. They are the key the join
                    ' matched on, so each UPDATE reaches only the yearly record that owns this
                    ' category row.
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    SQL = SQL.Substring(0, nullPos) & (SQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' NENDO is escaped and quoted the same way as in the SET list, so the value
                    ' written and the value matched are the same text.
                    SQL += " where NENDO = " & "'" & BCdr("tb1_NENDO").ToString.Replace("'", "''") & "'" & " and TCD = " & BCdr("tb1_TCD") & " and HCD = " & BCdr("tb1_HCD") & ";"

                    ' The UPDATE runs before the next row is read, so it runs while BCdr is still
                    ' open. A failure here stops the loop, and later rows are not processed.
                    db.ExecuteSql(SQL, -1)

                Loop

            End If

            ' This is reached only when every row's UPDATE ran without throwing, or when there
            ' were no rows.
            bln = True

        Catch ex As Exception
            ' The failure is rethrown with the method name prefixed to the message, and the
            ' original exception is kept as InnerException. Callers get an exception rather than a
            ' False result.
            Throw New Exception("J07025FS8 " + ex.Message, ex)
        Finally
            ' The reader stays Nothing if the query call itself threw. The check avoids a
            ' NullReferenceException that would hide the original error.
            If BCdr IsNot Nothing Then
                BCdr.Dispose()
            End If
        End Try

        ' When control gets here bln is always True, because every failure path leaves through the
        ' rethrow above.
        Return bln

    End Function


End Class
