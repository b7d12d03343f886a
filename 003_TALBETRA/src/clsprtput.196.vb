' Copies per-DIV values from JISY08KF731 into numbered slot columns of JISYFINP4 for one year and
' one TCD. J070321FS8 reads the joined rows for DIV 28 to 36 and the given KBN. It then issues one
' UPDATE per row, writing that row's J0010 text and its J0011 to J0019 values (J0016 excluded)
' into the JISYFINP4 columns whose last two digits are DIV minus 27. The year and TCD come from
' the class members gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so they must be set before the call, and every
' statement runs through the class member db. SqlLiteralText prepares text values that are placed
' between single quotes in the generated SQL.
Imports System.Configuration.ConfigurationManager
Imports System.Web
Imports System.Web.HttpServerUtility
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports EntityFramework
Imports System.Data.Entity
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Web.ModelBinding

Partial Public Class ClsPrtput

    ''' <summary>
    ''' g区分 selects which KBN of JISY08KF731 is copied. Its single quotes are doubled before it is
    ''' put into the WHERE clause, so an input of it's is matched against the literal text it's.
    ''' </summary>
    Public Function J070321FS8(ByVal g区分 As String) As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing
        ' False is only the starting value: the Try block ends by setting True and the Catch
        ' rethrows, so a call either returns True or raises an exception.
        J070321FS8 = False

        'データを取得する
        Dim strSql As String
        ' Every column gets a tb1_ or tb2_ alias because both tables carry NENDO, TCD and HCD. The
        ' loop reads fields only through these aliases, so renaming one here means changing the
        ' matching rs(...) lookup as well.
        strSql = "select "

        strSql &= " tb1.NENDO as tb1_NENDO"
        strSql &= ",tb1.TCD as tb1_TCD"
        strSql &= ",tb1.HCD as tb1_HCD"
        strSql &= ",tb1.J401001 as tb1_J401001"
        strSql &= ",tb1.J401002 as tb1_J401002"
        strSql &= ",tb1.J401003 as tb1_J401003"
        strSql &= ",tb1.J401004 as tb1_J401004"
        strSql &= ",tb1.J401005 as tb1_J401005"
        strSql &= ",tb1.J401006 as tb1_J401006"
        strSql &= ",tb1.J401007 as tb1_J401007"
        strSql &= ",tb1.J401008 as tb1_J401008"
        strSql &= ",tb1.J401009 as tb1_J401009"
        strSql &= ",tb1.J401010 as tb1_J401010"
        strSql &= ",tb1.J401011 as tb1_J401011"
        strSql &= ",tb1.J401012 as tb1_J401012"
        strSql &= ",tb1.J401013 as tb1_J401013"
        strSql &= ",tb1.J401014 as tb1_J401014"
        strSql &= ",tb1.J401015 as tb1_J401015"
        strSql &= ",tb1.J401101 as tb1_J401101"
        strSql &= ",tb1.J401102 as tb1_J401102"
        strSql &= ",tb1.J401103 as tb1_J401103"
        strSql &= ",tb1.J401104 as tb1_J401104"
        strSql &= ",tb1.J401105 as tb1_J401105"
        strSql &= ",tb1.J401106 as tb1_J401106"
        strSql &= ",tb1.J401107 as tb1_J401107"
        strSql &= ",tb1.J401108 as tb1_J401108"
        strSql &= ",tb1.J401109 as tb1_J401109"
        strSql &= ",tb1.J401110 as tb1_J401110"
        strSql &= ",tb1.J401111 as tb1_J401111"
        strSql &= ",tb1.J401112 as tb1_J401112"
        strSql &= ",tb1.J401113 as tb1_J401113"
        strSql &= ",tb1.J401114 as tb1_J401114"
        strSql &= ",tb1.J401115 as tb1_J401115"
        strSql &= ",tb1.J401201 as tb1_J401201"
        strSql &= ",tb1.J401202 as tb1_J401202"
        strSql &= ",tb1.J401203 as tb1_J401203"
        strSql &= ",tb1.J401204 as tb1_J401204"
        strSql &= ",tb1.J401205 as tb1_J401205"
        strSql &= ",tb1.J401206 as tb1_J401206"
        strSql &= ",tb1.J401207 as tb1_J401207"
        strSql &= ",tb1.J401208 as tb1_J401208"
        strSql &= ",tb1.J401209 as tb1_J401209"
        strSql &= ",tb1.J401210 as tb1_J401210"
        strSql &= ",tb1.J401211 as tb1_J401211"
        strSql &= ",tb1.J401212 as tb1_J401212"
        strSql &= ",tb1.J401213 as tb1_J401213"
        strSql &= ",tb1.J401214 as tb1_J401214"
        strSql &= ",tb1.J401215 as tb1_J401215"
        strSql &= ",tb1.J401301 as tb1_J401301"
        strSql &= ",tb1.J401302 as tb1_J401302"
        strSql &= ",tb1.J401303 as tb1_J401303"
        strSql &= ",tb1.J401304 as tb1_J401304"
        strSql &= ",tb1.J401305 as tb1_J401305"
        strSql &= ",tb1.J401306 as tb1_J401306"
        strSql &= ",tb1.J401307 as tb1_J401307"
        strSql &= ",tb1.J401308 as tb1_J401308"
        strSql &= ",tb1.J401309 as tb1_J401309"
        strSql &= ",tb1.J401310 as tb1_J401310"
        strSql &= ",tb1.J401311 as tb1_J401311"
        strSql &= ",tb1.J401312 as tb1_J401312"
        strSql &= ",tb1.J401313 as tb1_J401313"
        strSql &= ",tb1.J401314 as tb1_J401314"
        strSql &= ",tb1.J401315 as tb1_J401315"
        strSql &= ",tb1.J401401 as tb1_J401401"
        strSql &= ",tb1.J401402 as tb1_J401402"
        strSql &= ",tb1.J401403 as tb1_J401403"
        strSql &= ",tb1.J401404 as tb1_J401404"
        strSql &= ",tb1.J401405 as tb1_J401405"
        strSql &= ",tb1.J401406 as tb1_J401406"
        strSql &= ",tb1.J401407 as tb1_J401407"
        strSql &= ",tb1.J401408 as tb1_J401408"
        strSql &= ",tb1.J401409 as tb1_J401409"
        strSql &= ",tb1.J401410 as tb1_J401410"
        strSql &= ",tb1.J401411 as tb1_J401411"
        strSql &= ",tb1.J401412 as tb1_J401412"
        strSql &= ",tb1.J401413 as tb1_J401413"
        strSql &= ",tb1.J401414 as tb1_J401414"
        strSql &= ",tb1.J401415 as tb1_J401415"
        strSql &= ",tb1.J401501 as tb1_J401501"
        strSql &= ",tb1.J401502 as tb1_J401502"
        strSql &= ",tb1.J401503 as tb1_J401503"
        strSql &= ",tb1.J401504 as tb1_J401504"
        strSql &= ",tb1.J401505 as tb1_J401505"
        strSql &= ",tb1.J401506 as tb1_J401506"
        strSql &= ",tb1.J401507 as tb1_J401507"
        strSql &= ",tb1.J401508 as tb1_J401508"
        strSql &= ",tb1.J401509 as tb1_J401509"
        strSql &= ",tb1.J401510 as tb1_J401510"
        strSql &= ",tb1.J401511 as tb1_J401511"
        strSql &= ",tb1.J401512 as tb1_J401512"
        strSql &= ",tb1.J401513 as tb1_J401513"
        strSql &= ",tb1.J401514 as tb1_J401514"
        strSql &= ",tb1.J401515 as tb1_J401515"
        strSql &= ",tb1.J401701 as tb1_J401701"
        strSql &= ",tb1.J401702 as tb1_J401702"
        strSql &= ",tb1.J401703 as tb1_J401703"
        strSql &= ",tb1.J401704 as tb1_J401704"
        strSql &= ",tb1.J401705 as tb1_J401705"
        strSql &= ",tb1.J401706 as tb1_J401706"
        strSql &= ",tb1.J401707 as tb1_J401707"
        strSql &= ",tb1.J401708 as tb1_J401708"
        strSql &= ",tb1.J401709 as tb1_J401709"
        strSql &= ",tb1.J401710 as tb1_J401710"
        strSql &= ",tb1.J401711 as tb1_J401711"
        strSql &= ",tb1.J401712 as tb1_J401712"
        strSql &= ",tb1.J401713 as tb1_J401713"
        strSql &= ",tb1.J401714 as tb1_J401714"
        strSql &= ",tb1.J401715 as tb1_J401715"
        strSql &= ",tb1.J401801 as tb1_J401801"
        strSql &= ",tb1.J401802 as tb1_J401802"
        strSql &= ",tb1.J401803 as tb1_J401803"
        strSql &= ",tb1.J401804 as tb1_J401804"
        strSql &= ",tb1.J401805 as tb1_J401805"
        strSql &= ",tb1.J401806 as tb1_J401806"
        strSql &= ",tb1.J401807 as tb1_J401807"
        strSql &= ",tb1.J401808 as tb1_J401808"
        strSql &= ",tb1.J401809 as tb1_J401809"
        strSql &= ",tb1.J401810 as tb1_J401810"
        strSql &= ",tb1.J401811 as tb1_J401811"
        strSql &= ",tb1.J401812 as tb1_J401812"
        strSql &= ",tb1.J401813 as tb1_J401813"
        strSql &= ",tb1.J401814 as tb1_J401814"
        strSql &= ",tb1.J401815 as tb1_J401815"
        strSql &= ",tb1.J401901 as tb1_J401901"
        strSql &= ",tb1.J401902 as tb1_J401902"
        strSql &= ",tb1.J401903 as tb1_J401903"
        strSql &= ",tb1.J401904 as tb1_J401904"
        strSql &= ",tb1.J401905 as tb1_J401905"
        strSql &= ",tb1.J401906 as tb1_J401906"
        strSql &= ",tb1.J401907 as tb1_J401907"
        strSql &= ",tb1.J401908 as tb1_J401908"
        strSql &= ",tb1.J401909 as tb1_J401909"
        strSql &= ",tb1.J401910 as tb1_J401910"
        strSql &= ",tb1.J401911 as tb1_J401911"
        strSql &= ",tb1.J401912 as tb1_J401912"
        strSql &= ",tb1.J401913 as tb1_J401913"
        strSql &= ",tb1.J401914 as tb1_J401914"
        strSql &= ",tb1.J401915 as tb1_J401915"
        ' From JISY08KF731, DIV decides which slot the values go to, and J0010 to J0019 (J0016 is
        ' not selected) are the values that are copied.
        strSql &= ",tb2.DIV as tb2_DIV"
        strSql &= ",tb2.J0010 as tb2_J0010"
        strSql &= ",tb2.J0011 as tb2_J0011"
        strSql &= ",tb2.J0012 as tb2_J0012"
        strSql &= ",tb2.J0013 as tb2_J0013"
        strSql &= ",tb2.J0014 as tb2_J0014"
        strSql &= ",tb2.J0015 as tb2_J0015"
        strSql &= ",tb2.J0017 as tb2_J0017"
        strSql &= ",tb2.J0018 as tb2_J0018"
        strSql &= ",tb2.J0019 as tb2_J0019"

        ' JISYFINP4 is both read here and updated in the loop below; JISY08KF731 only supplies
        ' values.
        strSql &= " from JISYFINP4 as tb1"
        ' Rows pair up only when all three keys match. A JISY08KF731 row with no JISYFINP4 row for
        ' the same NENDO, TCD and HCD is not copied anywhere.
        strSql &= " inner join JISY08KF731 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 28 to 36 are read, which are exactly the nine values the If chains below
        ' handle. A row with any other DIV would match no branch and produce an UPDATE that only
        ' sets NENDO to itself.
        strSql &= " where tb2.DIV between 28 and 36 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' gﾈﾝﾄﾞ is placed inside quotes while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is placed bare, so TCD is compared as
        ' a number. Ordering by DIV makes the updates run in slot order, 01 through 09.
        strSql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' The reader stays open for the whole loop while each row's UPDATE is sent through
            ' db.ExecuteSql; it is released in the Finally block.
            rs = db.ExecuteSql2(strSql, -1)

            ' When no rows match, nothing is written and the method still returns True.
            If rs.HasRows Then
                Do Until rs.Read = False

                    ' strSql is reused to build a new UPDATE for each joined row. The query text
                    ' it held is no longer needed once the reader has been obtained.
                    strSql = "UPDATE JISYFINP4 SET "
                    ' Setting NENDO to its own value changes nothing, but it gives the SET list a
                    ' first item, so every later assignment can start with a comma whichever
                    ' branches run.
                    strSql += " NENDO =  " & "'" + SqlLiteralText(rs("tb1_NENDO")) + "'"

                    ' Each group of nine Ifs maps DIV to a two-digit slot equal to DIV minus 27,
                    ' so 28 writes suffix 01 and 36 writes suffix 09; for DIV 30 the text goes to
                    ' J401003. Exactly one branch per group matches, because the query limits DIV
                    ' to 28 to 36. A NULL J0010 arrives as DBNull, which is not Nothing, so
                    ' SqlLiteralText returns its empty ToString and the column is set to an empty
                    ' string, not NULL.
                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401001 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401002 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401003 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401004 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401005 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401006 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401007 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401008 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401009 =  " & "'" + SqlLiteralText(rs("tb2_J0010")) + "'"
                    End If

                    ' nullPos marks where the unquoted numeric assignments begin. The NULL
                    ' substitution after the last group therefore touches only this tail and never
                    ' rewrites text inside the quoted J0010 value. A comma is appended to the tail
                    ' before the replace because the final assignment has none. For example, a
                    ' NULL J0019 for DIV 30 leaves ",J401903 =  ", which becomes ",J401903 =  ,",
                    ' then ",J401903 =  NULL,", and TrimEnd removes the added comma.
                    Dim nullPos As Integer = strSql.Length
                    ' Figures are appended without quotes, so J0011 to J0019 must hold numeric
                    ' values or NULL; an empty one is given NULL before the WHERE clause is
                    ' added. This group and the ones below follow the same DIV-to-suffix rule as
                    ' the text column.
                    If rs("tb2_DIV") = 28 Then
                        ' For DIV 28 with J0011 equal to 1500, this appends ",J401101 =  1500".
                        ' The value's ToString is used unchanged, so its text form has to be a
                        ' valid SQL literal for the target column.
                        strSql += ",J401101 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401102 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401103 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401104 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401105 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401106 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401107 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401108 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401109 =  " & rs("tb2_J0011").ToString
                    End If

                    ' J0012 follows the same slot rule; DIV 33 writes J401206, for example.
                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401201 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401202 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401203 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401204 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401205 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401206 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401207 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401208 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401209 =  " & rs("tb2_J0012").ToString
                    End If

                    ' J0013 for DIV 29 lands in J401302.
                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401301 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401302 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401303 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401304 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401305 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401306 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401307 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401308 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401309 =  " & rs("tb2_J0013").ToString
                    End If

                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401401 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401402 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401403 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401404 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401405 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401406 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401407 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401408 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401409 =  " & rs("tb2_J0014").ToString
                    End If

                    ' J0015 for DIV 35 lands in J401508.
                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401501 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401502 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401503 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401504 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401505 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401506 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401507 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401508 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401509 =  " & rs("tb2_J0015").ToString
                    End If

                    ' J0016 is not selected, so the groups jump from the 15xx columns to the 17xx
                    ' columns; J0017 for DIV 34 lands in J401707.
                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401701 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401702 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401703 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401704 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401705 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401706 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401707 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401708 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401709 =  " & rs("tb2_J0017").ToString
                    End If

                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401801 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401802 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401803 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401804 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401805 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401806 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401807 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401808 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401809 =  " & rs("tb2_J0018").ToString
                    End If

                    ' This is the last group, and its assignment ends the SET list with no
                    ' trailing comma, which is why a comma is appended before the NULL
                    ' substitution.
                    If rs("tb2_DIV") = 28 Then
                        strSql += ",J401901 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        strSql += ",J401902 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        strSql += ",J401903 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        strSql += ",J401904 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        strSql += ",J401905 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        strSql += ",J401906 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        strSql += ",J401907 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        strSql += ",J401908 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        strSql += ",J401909 =  " & rs("tb2_J0019").ToString
                    End If


                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSql = strSql.Substring(0, nullPos) & (strSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 keys of the current row, so each UPDATE
                    ' changes only the JISYFINP4 rows with that NENDO, TCD and HCD. TCD and HCD
                    ' are inserted without quotes and compared as numbers.
                    strSql += " where NENDO = " & "'" & SqlLiteralText(rs("tb1_NENDO")) & "'" & " and TCD = " & rs("tb1_TCD") & " and HCD = " & rs("tb1_HCD") & ";"

                    ' Each UPDATE runs at once, one per joined row. Different DIV values write
                    ' different columns, so several DIV rows for the same keys fill separate slots
                    ' of one JISYFINP4 row instead of overwriting each other.
                    db.ExecuteSql(strSql, -1)

                Loop
            End If

            ' Reached only after the loop has finished without an exception.
            J070321FS8 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can tell which routine failed and still reach the
            ' underlying error.
            Throw New Exception("J070321FS8 " & ex.Message, ex)
        Finally
            ' rs is still Nothing if ExecuteSql2 threw, hence the check before disposing.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Prepares a value for placement between single quotes by doubling each quote, so it's becomes
    ''' it''s. Nothing yields an empty string. A database NULL is DBNull rather than Nothing, so it
    ''' reaches the ToString call and also ends up empty.
    ''' </summary>
    Private Shared Function SqlLiteralText(ByVal value As Object) As String
        If value Is Nothing Then
            Return ""
        End If
        ' Quotes are added by the caller, not here, so the result is only correct when it is
        ' wrapped in a pair of single quotes.
        Return Replace(value.ToString(), "'", "''")
    End Function

End Class
