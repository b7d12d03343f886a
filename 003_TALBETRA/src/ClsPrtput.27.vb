' Copies per-DIV figures from JISY08F11B into the slot columns of the matching JISYFINP4 records
' for one NENDO and one TCD. J07016FS8 reads the inner join of the two tables on NENDO, TCD and
' HCD, limited to DIV 46 through 60. For each joined row it sends one UPDATE that writes nine tb2
' figures into the nine JISYFINP4 columns whose last two digits equal DIV minus 45. J07016FS8Quote
' turns the NENDO key and the J0010 figure into single-quoted SQL literals. The other figures are
' appended as plain text, and any that come out empty are turned into NULL. The method uses db,
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as they stand at call time, and it either returns True or throws.
Option Explicit On
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Math
Imports System.Web
Imports System.Web.UI
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Runs one select, then one UPDATE per returned row while that row's reader is still open. The
    ''' result is True once every row has been handled, including when there are none; any failure
    ''' in the select, the row reads or an update leaves through the Catch below as a new exception.
    ''' </summary>
    Function J07016FS8() As Boolean
        Dim obj5 As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String
        ' Starts as False, but the Catch always rethrows, so a caller only ever sees True or an
        ' exception, never a False return.
        J07016FS8 = False
        ' Every selected column gets a tb1_ or tb2_ alias. Both tables have NENDO, TCD and HCD, so
        ' the reader lookups by name further down need the prefix to say which table's value they
        ' mean.
        strSQL = "select "
        ' The tb1 columns follow the pattern J401 plus a two-digit group plus a two-digit slot
        ' from 01 to 15. This is the same naming the UPDATE below builds column names from.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J401001 as tb1_J401001"
        strSQL = strSQL & ",tb1.J401002 as tb1_J401002"
        strSQL = strSQL & ",tb1.J401003 as tb1_J401003"
        strSQL = strSQL & ",tb1.J401004 as tb1_J401004"
        strSQL = strSQL & ",tb1.J401005 as tb1_J401005"
        strSQL = strSQL & ",tb1.J401006 as tb1_J401006"
        strSQL = strSQL & ",tb1.J401007 as tb1_J401007"
        strSQL = strSQL & ",tb1.J401008 as tb1_J401008"
        strSQL = strSQL & ",tb1.J401009 as tb1_J401009"
        strSQL = strSQL & ",tb1.J401010 as tb1_J401010"
        strSQL = strSQL & ",tb1.J401011 as tb1_J401011"
        strSQL = strSQL & ",tb1.J401012 as tb1_J401012"
        strSQL = strSQL & ",tb1.J401013 as tb1_J401013"
        strSQL = strSQL & ",tb1.J401014 as tb1_J401014"
        strSQL = strSQL & ",tb1.J401015 as tb1_J401015"
        strSQL = strSQL & ",tb1.J401101 as tb1_J401101"
        strSQL = strSQL & ",tb1.J401102 as tb1_J401102"
        strSQL = strSQL & ",tb1.J401103 as tb1_J401103"
        strSQL = strSQL & ",tb1.J401104 as tb1_J401104"
        strSQL = strSQL & ",tb1.J401105 as tb1_J401105"
        strSQL = strSQL & ",tb1.J401106 as tb1_J401106"
        strSQL = strSQL & ",tb1.J401107 as tb1_J401107"
        strSQL = strSQL & ",tb1.J401108 as tb1_J401108"
        strSQL = strSQL & ",tb1.J401109 as tb1_J401109"
        strSQL = strSQL & ",tb1.J401110 as tb1_J401110"
        strSQL = strSQL & ",tb1.J401111 as tb1_J401111"
        strSQL = strSQL & ",tb1.J401112 as tb1_J401112"
        strSQL = strSQL & ",tb1.J401113 as tb1_J401113"
        strSQL = strSQL & ",tb1.J401114 as tb1_J401114"
        strSQL = strSQL & ",tb1.J401115 as tb1_J401115"
        strSQL = strSQL & ",tb1.J401201 as tb1_J401201"
        strSQL = strSQL & ",tb1.J401202 as tb1_J401202"
        strSQL = strSQL & ",tb1.J401203 as tb1_J401203"
        strSQL = strSQL & ",tb1.J401204 as tb1_J401204"
        strSQL = strSQL & ",tb1.J401205 as tb1_J401205"
        strSQL = strSQL & ",tb1.J401206 as tb1_J401206"
        strSQL = strSQL & ",tb1.J401207 as tb1_J401207"
        strSQL = strSQL & ",tb1.J401208 as tb1_J401208"
        strSQL = strSQL & ",tb1.J401209 as tb1_J401209"
        strSQL = strSQL & ",tb1.J401210 as tb1_J401210"
        strSQL = strSQL & ",tb1.J401211 as tb1_J401211"
        strSQL = strSQL & ",tb1.J401212 as tb1_J401212"
        strSQL = strSQL & ",tb1.J401213 as tb1_J401213"
        strSQL = strSQL & ",tb1.J401214 as tb1_J401214"
        strSQL = strSQL & ",tb1.J401215 as tb1_J401215"
        strSQL = strSQL & ",tb1.J401301 as tb1_J401301"
        strSQL = strSQL & ",tb1.J401302 as tb1_J401302"
        strSQL = strSQL & ",tb1.J401303 as tb1_J401303"
        strSQL = strSQL & ",tb1.J401304 as tb1_J401304"
        strSQL = strSQL & ",tb1.J401305 as tb1_J401305"
        strSQL = strSQL & ",tb1.J401306 as tb1_J401306"
        strSQL = strSQL & ",tb1.J401307 as tb1_J401307"
        strSQL = strSQL & ",tb1.J401308 as tb1_J401308"
        strSQL = strSQL & ",tb1.J401309 as tb1_J401309"
        strSQL = strSQL & ",tb1.J401310 as tb1_J401310"
        strSQL = strSQL & ",tb1.J401311 as tb1_J401311"
        strSQL = strSQL & ",tb1.J401312 as tb1_J401312"
        strSQL = strSQL & ",tb1.J401313 as tb1_J401313"
        strSQL = strSQL & ",tb1.J401314 as tb1_J401314"
        strSQL = strSQL & ",tb1.J401315 as tb1_J401315"
        strSQL = strSQL & ",tb1.J401401 as tb1_J401401"
        strSQL = strSQL & ",tb1.J401402 as tb1_J401402"
        strSQL = strSQL & ",tb1.J401403 as tb1_J401403"
        strSQL = strSQL & ",tb1.J401404 as tb1_J401404"
        strSQL = strSQL & ",tb1.J401405 as tb1_J401405"
        strSQL = strSQL & ",tb1.J401406 as tb1_J401406"
        strSQL = strSQL & ",tb1.J401407 as tb1_J401407"
        strSQL = strSQL & ",tb1.J401408 as tb1_J401408"
        strSQL = strSQL & ",tb1.J401409 as tb1_J401409"
        strSQL = strSQL & ",tb1.J401410 as tb1_J401410"
        strSQL = strSQL & ",tb1.J401411 as tb1_J401411"
        strSQL = strSQL & ",tb1.J401412 as tb1_J401412"
        strSQL = strSQL & ",tb1.J401413 as tb1_J401413"
        strSQL = strSQL & ",tb1.J401414 as tb1_J401414"
        strSQL = strSQL & ",tb1.J401415 as tb1_J401415"
        strSQL = strSQL & ",tb1.J401501 as tb1_J401501"
        strSQL = strSQL & ",tb1.J401502 as tb1_J401502"
        strSQL = strSQL & ",tb1.J401503 as tb1_J401503"
        strSQL = strSQL & ",tb1.J401504 as tb1_J401504"
        strSQL = strSQL & ",tb1.J401505 as tb1_J401505"
        strSQL = strSQL & ",tb1.J401506 as tb1_J401506"
        strSQL = strSQL & ",tb1.J401507 as tb1_J401507"
        strSQL = strSQL & ",tb1.J401508 as tb1_J401508"
        strSQL = strSQL & ",tb1.J401509 as tb1_J401509"
        strSQL = strSQL & ",tb1.J401510 as tb1_J401510"
        strSQL = strSQL & ",tb1.J401511 as tb1_J401511"
        strSQL = strSQL & ",tb1.J401512 as tb1_J401512"
        strSQL = strSQL & ",tb1.J401513 as tb1_J401513"
        strSQL = strSQL & ",tb1.J401514 as tb1_J401514"
        strSQL = strSQL & ",tb1.J401515 as tb1_J401515"
        strSQL = strSQL & ",tb1.J401701 as tb1_J401701"
        strSQL = strSQL & ",tb1.J401702 as tb1_J401702"
        strSQL = strSQL & ",tb1.J401703 as tb1_J401703"
        strSQL = strSQL & ",tb1.J401704 as tb1_J401704"
        strSQL = strSQL & ",tb1.J401705 as tb1_J401705"
        strSQL = strSQL & ",tb1.J401706 as tb1_J401706"
        strSQL = strSQL & ",tb1.J401707 as tb1_J401707"
        strSQL = strSQL & ",tb1.J401708 as tb1_J401708"
        strSQL = strSQL & ",tb1.J401709 as tb1_J401709"
        strSQL = strSQL & ",tb1.J401710 as tb1_J401710"
        strSQL = strSQL & ",tb1.J401711 as tb1_J401711"
        strSQL = strSQL & ",tb1.J401712 as tb1_J401712"
        strSQL = strSQL & ",tb1.J401713 as tb1_J401713"
        strSQL = strSQL & ",tb1.J401714 as tb1_J401714"
        strSQL = strSQL & ",tb1.J401715 as tb1_J401715"
        strSQL = strSQL & ",tb1.J401801 as tb1_J401801"
        strSQL = strSQL & ",tb1.J401802 as tb1_J401802"
        strSQL = strSQL & ",tb1.J401803 as tb1_J401803"
        strSQL = strSQL & ",tb1.J401804 as tb1_J401804"
        strSQL = strSQL & ",tb1.J401805 as tb1_J401805"
        strSQL = strSQL & ",tb1.J401806 as tb1_J401806"
        strSQL = strSQL & ",tb1.J401807 as tb1_J401807"
        strSQL = strSQL & ",tb1.J401808 as tb1_J401808"
        strSQL = strSQL & ",tb1.J401809 as tb1_J401809"
        strSQL = strSQL & ",tb1.J401810 as tb1_J401810"
        strSQL = strSQL & ",tb1.J401811 as tb1_J401811"
        strSQL = strSQL & ",tb1.J401812 as tb1_J401812"
        strSQL = strSQL & ",tb1.J401813 as tb1_J401813"
        strSQL = strSQL & ",tb1.J401814 as tb1_J401814"
        strSQL = strSQL & ",tb1.J401815 as tb1_J401815"
        strSQL = strSQL & ",tb1.J401901 as tb1_J401901"
        strSQL = strSQL & ",tb1.J401902 as tb1_J401902"
        strSQL = strSQL & ",tb1.J401903 as tb1_J401903"
        strSQL = strSQL & ",tb1.J401904 as tb1_J401904"
        strSQL = strSQL & ",tb1.J401905 as tb1_J401905"
        strSQL = strSQL & ",tb1.J401906 as tb1_J401906"
        strSQL = strSQL & ",tb1.J401907 as tb1_J401907"
        strSQL = strSQL & ",tb1.J401908 as tb1_J401908"
        strSQL = strSQL & ",tb1.J401909 as tb1_J401909"
        strSQL = strSQL & ",tb1.J401910 as tb1_J401910"
        strSQL = strSQL & ",tb1.J401911 as tb1_J401911"
        strSQL = strSQL & ",tb1.J401912 as tb1_J401912"
        strSQL = strSQL & ",tb1.J401913 as tb1_J401913"
        strSQL = strSQL & ",tb1.J401914 as tb1_J401914"
        strSQL = strSQL & ",tb1.J401915 as tb1_J401915"
        ' DIV decides which of the fifteen slots a row writes to. J0010 through J0019 are the
        ' figures copied into the J4010xx through J4019xx groups with the same last two digits.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"
        strSQL = strSQL & " from JISYFINP4 as tb1"
        ' Joining on all three keys pairs each JISY08F11B row with the one JISYFINP4 record it
        ' updates. Several tb2 rows with different DIV values can join to the same tb1 record, one
        ' per slot.
        strSQL = strSQL & " inner join JISY08F11B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 46 to 60 is exactly the fifteen values that map to slots 01 to 15. Because of this
        ' filter, each returned row matches one branch in every group of If blocks below.
        strSQL = strSQL & " where tb2.DIV between 46 and 60"
        ' NENDO is quoted through J07016FS8Quote, but TCD is concatenated bare, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' must render as numeric text for the statement to parse. The rows come back in DIV order,
        ' so the updates run from slot 01 upward.
        strSQL = strSQL & " and tb1.NENDO = " & J07016FS8Quote(gﾈﾝﾄﾞ) & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"
        Try
            ' The second argument is passed to db as it stands. The reader returned here stays
            ' open for the whole loop and is disposed in the Finally block.
            obj5 = db.ExecuteSql2(strSQL, -1)
            ' With no joined rows, the loop is skipped, no UPDATE is sent and the method still
            ' returns True.
            If obj5.HasRows Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop.
                Do Until obj5.Read = False
                    Dim strSQL2 As String
                    ' A fresh statement is built for every row, so no assignment carries over from
                    ' the previous row.
                    strSQL2 = "UPDATE JISYFINP4 SET "
                    ' Setting NENDO to its own value makes the SET list non-empty from the start.
                    ' Every later assignment can then begin with a comma without treating the
                    ' first one specially.
                    strSQL2 += " NENDO =  " & J07016FS8Quote(obj5("tb1_NENDO"))
                    ' Slot = DIV − 45, two digits. DIV 46 writes J401001, DIV 52 writes J401007,
                    ' and DIV 60 writes J401015. Only J0010 is quoted in this group; for a null
                    ' J0010, Convert.ToString yields empty text, so it is written as ''.
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 += ",J401001 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 += ",J401002 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 += ",J401003 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 += ",J401004 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 += ",J401005 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 += ",J401006 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 += ",J401007 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 += ",J401008 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 += ",J401009 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 += ",J401010 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 += ",J401011 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 += ",J401012 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 += ",J401013 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 += ",J401014 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 += ",J401015 =  " & J07016FS8Quote(obj5("tb2_J0010"))
                    End If
                    ' nullPos marks where the unquoted figures begin. The NULL substitution below
                    ' only looks at the text after this point, so the NENDO and J0010 assignments
                    ' are never rewritten.
                    Dim nullPos As Integer = strSQL2.Length
                    ' From here on, figures are appended through ToString without quotes, so each
                    ' must render as something the database accepts as a number. A database null
                    ' reads as DBNull, whose ToString is empty text, which leaves a bare "=  " for
                    ' the substitution below to fill.
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401101 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401102 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401103 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401104 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401105 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401106 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401107 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401108 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401109 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401110 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401111 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401112 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401113 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401114 =  " & obj5("tb2_J0011").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401115 =  " & obj5("tb2_J0011").ToString
                    End If
                    ' Same slot rule as above for each following group: the group digits in the
                    ' column name equal the last two digits of the tb2 figure, and the slot digits
                    ' equal DIV − 45.
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401201 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401202 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401203 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401204 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401205 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401206 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401207 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401208 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401209 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401210 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401211 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401212 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401213 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401214 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401215 =  " & obj5("tb2_J0012").ToString
                    End If
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401301 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401302 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401303 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401304 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401305 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401306 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401307 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401308 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401309 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401310 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401311 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401312 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401313 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401314 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401315 =  " & obj5("tb2_J0013").ToString
                    End If
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401401 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401402 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401403 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401404 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401405 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401406 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401407 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401408 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401409 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401410 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401411 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401412 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401413 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401414 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401415 =  " & obj5("tb2_J0014").ToString
                    End If
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401501 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401502 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401503 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401504 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401505 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401506 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401507 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401508 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401509 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401510 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401511 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401512 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401513 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401514 =  " & obj5("tb2_J0015").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401515 =  " & obj5("tb2_J0015").ToString
                    End If
                    ' The group number goes from 15 to 17 here, following the tb2 column J0017.
                    ' The slot rule is unchanged, so DIV 50 writes J401705.
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401701 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401702 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401703 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401704 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401705 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401706 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401707 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401708 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401709 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401710 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401711 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401712 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401713 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401714 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401715 =  " & obj5("tb2_J0017").ToString
                    End If
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401801 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401802 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401803 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401804 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401805 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401806 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401807 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401808 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401809 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401810 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401811 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401812 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401813 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401814 =  " & obj5("tb2_J0018").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401815 =  " & obj5("tb2_J0018").ToString
                    End If
                    ' This is the last group. After it, each UPDATE holds the NENDO assignment
                    ' plus exactly nine slot assignments, one per group, for a DIV in the filtered
                    ' range.
                    If obj5("tb2_DIV") = 46 Then
                        strSQL2 &= ",J401901 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 47 Then
                        strSQL2 &= ",J401902 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 48 Then
                        strSQL2 &= ",J401903 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 49 Then
                        strSQL2 &= ",J401904 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 50 Then
                        strSQL2 &= ",J401905 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 51 Then
                        strSQL2 &= ",J401906 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 52 Then
                        strSQL2 &= ",J401907 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 53 Then
                        strSQL2 &= ",J401908 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 54 Then
                        strSQL2 &= ",J401909 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 55 Then
                        strSQL2 &= ",J401910 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 56 Then
                        strSQL2 &= ",J401911 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 57 Then
                        strSQL2 &= ",J401912 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 58 Then
                        strSQL2 &= ",J401913 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 59 Then
                        strSQL2 &= ",J401914 =  " & obj5("tb2_J0019").ToString
                    End If
                    If obj5("tb2_DIV") = 60 Then
                        strSQL2 &= ",J401915 =  " & obj5("tb2_J0019").ToString
                    End If
                    ' The WHERE reuses the tb1 keys from the current row. The join makes them
                    ' equal to tb2's keys, so the update lands on the record that supplied the
                    ' row. TCD and HCD are appended unquoted, so they must be numeric. NENDO goes
                    ' through the same quoting as in the select.
                    ' A null figure renders as empty text after "=  ", so such an assignment is
                    ' given NULL as its value.
                    strSQL2 = strSQL2.Substring(0, nullPos) & (strSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    strSQL2 += " where NENDO = " & J07016FS8Quote(obj5("tb1_NENDO")) & " and TCD = " & obj5("tb1_TCD") & " and HCD = " & obj5("tb1_HCD") & ";"
                    ' Each joined row gets its own UPDATE. When several DIV rows share an HCD,
                    ' they update the same JISYFINP4 record one after another, each filling only
                    ' its own slot columns; the repeated NENDO assignment writes back the value it
                    ' already has.
                    db.ExecuteSql(strSQL2, -1)
                Loop
            End If
            ' Reached only after the reader has no more rows, with every UPDATE for those rows
            ' already sent.
            J07016FS8 = True
        Catch ex As Exception
            ' The message gets the method name as a prefix and the original exception is kept as
            ' the inner exception. UPDATEs sent before the failure are not undone in this method.
            Throw New Exception("J07016FS8 " & ex.Message, ex)
        Finally
            ' Runs on both the success and failure paths. The Nothing check covers a failure
            ' inside ExecuteSql2 before obj5 was assigned.
            If obj5 IsNot Nothing Then obj5.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Builds a single-quoted SQL literal from any value, for the string-built statements above.
    ''' </summary>
    Private Shared Function J07016FS8Quote(ByVal value As Object) As String
        ' Embedded single quotes are doubled so they stay inside the literal: ab'c becomes
        ' 'ab''c'. Convert.ToString gives empty text for Nothing and DBNull, so a null value
        ' becomes '' rather than NULL.
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function
End Class
