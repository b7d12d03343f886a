' Copies nine division rows from JISY09F21B into numbered slot columns of the matching JISYFINP4
' rows, for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One SELECT joins the two tables on
' NENDO, TCD and HCD and keeps DIV 46 to 54. Each joined row then builds and runs its own UPDATE
' on the JISYFINP4 row it came from. DIV picks a two-digit slot (46 gives 01, up to 54 giving 09),
' and source column J001g fills target column J401g plus that slot. Both globals and the shared db
' object must be ready before the call, and the method either returns True or throws.
Imports System.Web.Configuration
Imports System.Web.UI
Imports Microsoft.AspNet.Identity.Owin
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrtput

    '------------------------------------------------------------------------------------------------------------
    '　概要　：　標案確定
    '　戻り値：J08021FZS8 = False:エラー）
    Public Function J08021FZS8() As Boolean
        ' Set to True only after every row has been processed without an exception.
        Dim rtn As Boolean = False                                      'MSG 関数呼び出し結果
        ' Declared outside the Try so that the Finally block can dispose of it whether the query
        ' succeeded or failed.
        Dim rs As Odbc.OdbcDataReader = Nothing     'MSG リーダー
        Dim SQL As String

        ' Each column is aliased with its table prefix because both tables have NENDO, TCD and
        ' HCD. The reader is then indexed by these aliases, so the names below must match the
        ' aliases exactly.
        SQL = "select "
        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.J401001 as tb1_J401001"
        SQL &= ",tb1.J401002 as tb1_J401002"
        SQL &= ",tb1.J401003 as tb1_J401003"
        SQL &= ",tb1.J401004 as tb1_J401004"
        SQL &= ",tb1.J401005 as tb1_J401005"
        SQL &= ",tb1.J401006 as tb1_J401006"
        SQL &= ",tb1.J401007 as tb1_J401007"
        SQL &= ",tb1.J401008 as tb1_J401008"
        SQL &= ",tb1.J401009 as tb1_J401009"
        SQL &= ",tb1.J401010 as tb1_J401010"
        SQL &= ",tb1.J401011 as tb1_J401011"
        SQL &= ",tb1.J401012 as tb1_J401012"
        SQL &= ",tb1.J401013 as tb1_J401013"
        SQL &= ",tb1.J401014 as tb1_J401014"
        SQL &= ",tb1.J401015 as tb1_J401015"
        SQL &= ",tb1.J401101 as tb1_J401101"
        SQL &= ",tb1.J401102 as tb1_J401102"
        SQL &= ",tb1.J401103 as tb1_J401103"
        SQL &= ",tb1.J401104 as tb1_J401104"
        SQL &= ",tb1.J401105 as tb1_J401105"
        SQL &= ",tb1.J401106 as tb1_J401106"
        SQL &= ",tb1.J401107 as tb1_J401107"
        SQL &= ",tb1.J401108 as tb1_J401108"
        SQL &= ",tb1.J401109 as tb1_J401109"
        SQL &= ",tb1.J401110 as tb1_J401110"
        SQL &= ",tb1.J401111 as tb1_J401111"
        SQL &= ",tb1.J401112 as tb1_J401112"
        SQL &= ",tb1.J401113 as tb1_J401113"
        SQL &= ",tb1.J401114 as tb1_J401114"
        SQL &= ",tb1.J401115 as tb1_J401115"
        SQL &= ",tb1.J401201 as tb1_J401201"
        SQL &= ",tb1.J401202 as tb1_J401202"
        SQL &= ",tb1.J401203 as tb1_J401203"
        SQL &= ",tb1.J401204 as tb1_J401204"
        SQL &= ",tb1.J401205 as tb1_J401205"
        SQL &= ",tb1.J401206 as tb1_J401206"
        SQL &= ",tb1.J401207 as tb1_J401207"
        SQL &= ",tb1.J401208 as tb1_J401208"
        SQL &= ",tb1.J401209 as tb1_J401209"
        SQL &= ",tb1.J401210 as tb1_J401210"
        SQL &= ",tb1.J401211 as tb1_J401211"
        SQL &= ",tb1.J401212 as tb1_J401212"
        SQL &= ",tb1.J401213 as tb1_J401213"
        SQL &= ",tb1.J401214 as tb1_J401214"
        SQL &= ",tb1.J401215 as tb1_J401215"
        SQL &= ",tb1.J401301 as tb1_J401301"
        SQL &= ",tb1.J401302 as tb1_J401302"
        SQL &= ",tb1.J401303 as tb1_J401303"
        SQL &= ",tb1.J401304 as tb1_J401304"
        SQL &= ",tb1.J401305 as tb1_J401305"
        SQL &= ",tb1.J401306 as tb1_J401306"
        SQL &= ",tb1.J401307 as tb1_J401307"
        SQL &= ",tb1.J401308 as tb1_J401308"
        SQL &= ",tb1.J401309 as tb1_J401309"
        SQL &= ",tb1.J401310 as tb1_J401310"
        SQL &= ",tb1.J401311 as tb1_J401311"
        SQL &= ",tb1.J401312 as tb1_J401312"
        SQL &= ",tb1.J401313 as tb1_J401313"
        SQL &= ",tb1.J401314 as tb1_J401314"
        SQL &= ",tb1.J401315 as tb1_J401315"
        SQL &= ",tb1.J401401 as tb1_J401401"
        SQL &= ",tb1.J401402 as tb1_J401402"
        SQL &= ",tb1.J401403 as tb1_J401403"
        SQL &= ",tb1.J401404 as tb1_J401404"
        SQL &= ",tb1.J401405 as tb1_J401405"
        SQL &= ",tb1.J401406 as tb1_J401406"
        SQL &= ",tb1.J401407 as tb1_J401407"
        SQL &= ",tb1.J401408 as tb1_J401408"
        SQL &= ",tb1.J401409 as tb1_J401409"
        SQL &= ",tb1.J401410 as tb1_J401410"
        SQL &= ",tb1.J401411 as tb1_J401411"
        SQL &= ",tb1.J401412 as tb1_J401412"
        SQL &= ",tb1.J401413 as tb1_J401413"
        SQL &= ",tb1.J401414 as tb1_J401414"
        SQL &= ",tb1.J401415 as tb1_J401415"
        SQL &= ",tb1.J401501 as tb1_J401501"
        SQL &= ",tb1.J401502 as tb1_J401502"
        SQL &= ",tb1.J401503 as tb1_J401503"
        SQL &= ",tb1.J401504 as tb1_J401504"
        SQL &= ",tb1.J401505 as tb1_J401505"
        SQL &= ",tb1.J401506 as tb1_J401506"
        SQL &= ",tb1.J401507 as tb1_J401507"
        SQL &= ",tb1.J401508 as tb1_J401508"
        SQL &= ",tb1.J401509 as tb1_J401509"
        SQL &= ",tb1.J401510 as tb1_J401510"
        SQL &= ",tb1.J401511 as tb1_J401511"
        SQL &= ",tb1.J401512 as tb1_J401512"
        SQL &= ",tb1.J401513 as tb1_J401513"
        SQL &= ",tb1.J401514 as tb1_J401514"
        SQL &= ",tb1.J401515 as tb1_J401515"
        SQL &= ",tb1.J401701 as tb1_J401701"
        SQL &= ",tb1.J401702 as tb1_J401702"
        SQL &= ",tb1.J401703 as tb1_J401703"
        SQL &= ",tb1.J401704 as tb1_J401704"
        SQL &= ",tb1.J401705 as tb1_J401705"
        SQL &= ",tb1.J401706 as tb1_J401706"
        SQL &= ",tb1.J401707 as tb1_J401707"
        SQL &= ",tb1.J401708 as tb1_J401708"
        SQL &= ",tb1.J401709 as tb1_J401709"
        SQL &= ",tb1.J401710 as tb1_J401710"
        SQL &= ",tb1.J401711 as tb1_J401711"
        SQL &= ",tb1.J401712 as tb1_J401712"
        SQL &= ",tb1.J401713 as tb1_J401713"
        SQL &= ",tb1.J401714 as tb1_J401714"
        SQL &= ",tb1.J401715 as tb1_J401715"
        SQL &= ",tb1.J401801 as tb1_J401801"
        SQL &= ",tb1.J401802 as tb1_J401802"
        SQL &= ",tb1.J401803 as tb1_J401803"
        SQL &= ",tb1.J401804 as tb1_J401804"
        SQL &= ",tb1.J401805 as tb1_J401805"
        SQL &= ",tb1.J401806 as tb1_J401806"
        SQL &= ",tb1.J401807 as tb1_J401807"
        SQL &= ",tb1.J401808 as tb1_J401808"
        SQL &= ",tb1.J401809 as tb1_J401809"
        SQL &= ",tb1.J401810 as tb1_J401810"
        SQL &= ",tb1.J401811 as tb1_J401811"
        SQL &= ",tb1.J401812 as tb1_J401812"
        SQL &= ",tb1.J401813 as tb1_J401813"
        SQL &= ",tb1.J401814 as tb1_J401814"
        SQL &= ",tb1.J401815 as tb1_J401815"
        SQL &= ",tb1.J401901 as tb1_J401901"
        SQL &= ",tb1.J401902 as tb1_J401902"
        SQL &= ",tb1.J401903 as tb1_J401903"
        SQL &= ",tb1.J401904 as tb1_J401904"
        SQL &= ",tb1.J401905 as tb1_J401905"
        SQL &= ",tb1.J401906 as tb1_J401906"
        SQL &= ",tb1.J401907 as tb1_J401907"
        SQL &= ",tb1.J401908 as tb1_J401908"
        SQL &= ",tb1.J401909 as tb1_J401909"
        SQL &= ",tb1.J401910 as tb1_J401910"
        SQL &= ",tb1.J401911 as tb1_J401911"
        SQL &= ",tb1.J401912 as tb1_J401912"
        SQL &= ",tb1.J401913 as tb1_J401913"
        SQL &= ",tb1.J401914 as tb1_J401914"
        SQL &= ",tb1.J401915 as tb1_J401915"

        ' From tb2 the loop needs DIV, which chooses the target slot, and the value columns
        ' J0010–J0015 and J0017–J0019. J0016 is not selected, so no J4016xx column is ever written
        ' by this method.
        SQL &= ",tb2.DIV as tb2_DIV"
        SQL &= ",tb2.J0010 as tb2_J0010"
        SQL &= ",tb2.J0011 as tb2_J0011"
        SQL &= ",tb2.J0012 as tb2_J0012"
        SQL &= ",tb2.J0013 as tb2_J0013"
        SQL &= ",tb2.J0014 as tb2_J0014"
        SQL &= ",tb2.J0015 as tb2_J0015"
        SQL &= ",tb2.J0017 as tb2_J0017"
        SQL &= ",tb2.J0018 as tb2_J0018"
        SQL &= ",tb2.J0019 as tb2_J0019"

        SQL &= " from JISYFINP4 as tb1"
        ' The inner join on all three key columns means a JISYFINP4 row that has no JISY09F21B row
        ' with DIV 46–54 is not returned and is left unchanged.
        SQL &= " inner join JISY09F21B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Nine DIV values map one to one onto slots 01–09. Columns with slots 10–15 exist on tb1
        ' but are never targeted, because no DIV in this range reaches them.
        SQL &= " where tb2.DIV between 46 and 54"

        ' The year is written as a quoted string with its apostrophes doubled. The code goes in
        ' unquoted through ToString, so it must hold a number for the WHERE clause to parse.
        ' Ordering by DIV makes the updates for one key run in slot order 01 to 09.
        SQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The returned reader stays open for the whole loop, and the UPDATE statements below
            ' run while it is still being read.
            rs = db.ExecuteSql2(SQL, -1)

            ' When nothing matches, the loop is skipped and the method still reports success.
            If rs.HasRows() Then

                ' One reader row stands for one (key, DIV) pair. A single JISYFINP4 row can
                ' therefore come back up to nine times, once per DIV, and each pass writes a
                ' different slot of it.
                While rs.Read()

                    ' A fresh statement is built for every row, so no assignments from an earlier
                    ' DIV carry over into the next statement.
                    Dim Sql_Jisy1 As String = "UPDATE JISYFINP4 SET "

                    ' Setting NENDO to its own value gives the SET list a first item. Every
                    ' assignment after it can then start with a comma, whichever DIV branch
                    ' matches.
                    Sql_Jisy1 += " NENDO =  " & "'" + Replace(rs("tb1_NENDO").ToString, "'", "''") + "'"
                    ' DIV holds one value per row, so exactly one of these nine tests matches. For
                    ' example, DIV 46 writes J401001 and DIV 54 writes J401009, in both cases from
                    ' J0010 as a quoted string with its apostrophes doubled.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401001 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401002 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401003 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401004 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401005 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401006 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401007 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401008 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401009 =  " & "'" + Replace(rs("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' Records where the quoted J0010 assignment ends. The NULL rewrite further
                    ' down works only on the text after this point, so the contents of J0010 can
                    ' never be altered by that rewrite.
                    Dim nullPos As Integer = Sql_Jisy1.Length
                    If rs("tb2_DIV") = 46 Then
                        ' From here on the values go in as bare SQL literals with no quotes. Only
                        ' J0010 above is written as a quoted string. A null source value becomes
                        ' an empty string, and that assignment is given NULL before the WHERE
                        ' clause is added.
                        Sql_Jisy1 += ",J401101 =  " & rs("tb2_J0011").ToString
                    End If
                    ' Every group below uses the same slot rule as the J0011 group: the slot is
                    ' DIV minus 45, padded to two digits. So DIV 47 targets J401102 here, and DIV
                    ' 53 targets J401108.
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401102 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401103 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401104 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401105 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401106 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401107 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401108 =  " & rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401109 =  " & rs("tb2_J0011").ToString
                    End If

                    ' J0012 goes to the J4012xx columns. For example, DIV 50 writes J401205.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401201 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401202 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401203 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401204 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401205 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401206 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401207 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401208 =  " & rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401209 =  " & rs("tb2_J0012").ToString
                    End If

                    ' J0013 goes to the J4013xx columns. For example, DIV 49 writes J401304.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401301 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401302 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401303 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401304 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401305 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401306 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401307 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401308 =  " & rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401309 =  " & rs("tb2_J0013").ToString
                    End If

                    ' J0014 goes to the J4014xx columns. For example, DIV 51 writes J401406.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401401 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401402 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401403 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401404 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401405 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401406 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401407 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401408 =  " & rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401409 =  " & rs("tb2_J0014").ToString
                    End If

                    ' J0015 goes to the J4015xx columns. For example, DIV 52 writes J401507.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401501 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401502 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401503 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401504 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401505 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401506 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401507 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401508 =  " & rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401509 =  " & rs("tb2_J0015").ToString
                    End If

                    ' The numbering moves straight from the J0015 group to J0017, so there is no
                    ' J4016xx assignment. J0017 goes to J4017xx; for example, DIV 53 writes
                    ' J401708.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401701 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401702 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401703 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401704 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401705 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401706 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401707 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401708 =  " & rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401709 =  " & rs("tb2_J0017").ToString
                    End If

                    ' J0018 goes to the J4018xx columns. For example, DIV 54 writes J401809.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401801 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401802 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401803 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401804 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401805 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401806 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401807 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401808 =  " & rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401809 =  " & rs("tb2_J0018").ToString
                    End If

                    ' J0019 goes to the J4019xx columns. This is the last assignment in the list,
                    ' so its value is the one the added trailing comma in the NULL rewrite makes
                    ' matchable.
                    If rs("tb2_DIV") = 46 Then
                        Sql_Jisy1 += ",J401901 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 47 Then
                        Sql_Jisy1 += ",J401902 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 48 Then
                        Sql_Jisy1 += ",J401903 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 49 Then
                        Sql_Jisy1 += ",J401904 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 50 Then
                        Sql_Jisy1 += ",J401905 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 51 Then
                        Sql_Jisy1 += ",J401906 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 52 Then
                        Sql_Jisy1 += ",J401907 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 53 Then
                        Sql_Jisy1 += ",J401908 =  " & rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 54 Then
                        Sql_Jisy1 += ",J401909 =  " & rs("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    Sql_Jisy1 = Sql_Jisy1.Substring(0, nullPos) & (Sql_Jisy1.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key values come from the tb1 row of this reader row, so the UPDATE
                    ' targets only that one JISYFINP4 row. NENDO is quoted; TCD and HCD are joined
                    ' in without quotes.
                    Sql_Jisy1 += " where NENDO = '" & Replace(rs("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & rs("tb1_TCD") & " and HCD = " & rs("tb1_HCD") & ";"
                    ' Statements are sent one at a time inside the loop, and this method opens no
                    ' transaction of its own. An exception on a later row stops the loop after the
                    ' earlier statements have already been sent.
                    db.ExecuteSql(Sql_Jisy1, -1)
                End While

            End If

            ' Reached only when no statement threw, including when no rows were found.
            rtn = True
        Catch ex As Exception
            ' Every failure, from the query or from any UPDATE, is rethrown with the method name
            ' in front of the message. The original exception is kept as the inner exception, so
            ' the error reaches the caller as an exception and not as a False return.
            Throw New Exception("J08021FZS8 " & ex.Message, ex)
        Finally
            ' rs is still Nothing if ExecuteSql2 itself threw, which is why it is checked before
            ' Dispose. Otherwise the reader is released on both the success path and the error
            ' path.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        ' Because errors are rethrown, a normal return always carries True.
        Return rtn
    End Function

End Class
