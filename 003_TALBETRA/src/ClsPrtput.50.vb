' Copies per-division setting values from JISY08F21D into matching JISYFINP4 records for one
' fiscal year and one prefecture number. A single select joins the two tables on NENDO, TCD and
' HCD. It keeps divisions 28 to 36, the year in gﾈﾝﾄﾞ and the number in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and
' returns its rows through db.ExecuteSql2. For each joined row a separate UPDATE is built as text
' and sent through db.ExecuteSql while the reader is still open, so the shared db object carries
' both the read and the writes. Both globals are read only when the select is built, so they must
' hold the intended year and number before J07023FS8 is called. Option Strict Off lets the
' reader's Object values be compared with integers and joined into strings without explicit
' conversions.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.Cls
Imports TALBETRA.Cls.ClsComFunc
Imports Microsoft.VisualBasic

Partial Public Class ClsPrtput

#Region "実績修理工場別価格設定の内容を実績参照メニューの内容に反映"
    '******************************************************************************
    '機能: 実績修理工場別価格設定の内容を実績参照メニューの内容に反映
    '
    '返り値: True  = 正常終了 , False = 異常終了
    '******************************************************************************
    Public Function J07023FS8() As Boolean
        ' Starting at Nothing lets the Finally block skip Dispose when ExecuteSql2 throws before
        ' any reader is assigned.
        Dim myReader As OdbcDataReader = Nothing
        Dim RtnSts As Boolean = False
        ' The whole select is kept as one string. Each piece appended to it begins with its own
        ' comma or space, so the pieces join into valid SQL with no separator added between them.
        Dim sSql As String

        '実績参照データ
        sSql = "select "
        ' Of the tb1 columns, the loop reads only tb1_NENDO, tb1_TCD and tb1_HCD. These three
        ' locate the record that each setting row updates.
        sSql = sSql & " tb1.NENDO as tb1_NENDO"
        ' The tb1_ and tb2_ prefixes keep every alias unique in the result. The loop looks values
        ' up by these alias names, so an alias changed here must be changed the same way wherever
        ' the reader is indexed.
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        ' The J401 columns form nine groups, marked by the digit after J401 (0 to 5 and 7 to 9),
        ' each with positions 01 to 15, for 135 columns in all. The UPDATE writes these same
        ' column names as literal text, not through the aliases.
        sSql = sSql & ",tb1.J401001 as tb1_J401001"
        sSql = sSql & ",tb1.J401002 as tb1_J401002"
        sSql = sSql & ",tb1.J401003 as tb1_J401003"
        sSql = sSql & ",tb1.J401004 as tb1_J401004"
        sSql = sSql & ",tb1.J401005 as tb1_J401005"
        sSql = sSql & ",tb1.J401006 as tb1_J401006"
        sSql = sSql & ",tb1.J401007 as tb1_J401007"
        sSql = sSql & ",tb1.J401008 as tb1_J401008"
        sSql = sSql & ",tb1.J401009 as tb1_J401009"
        sSql = sSql & ",tb1.J401010 as tb1_J401010"
        sSql = sSql & ",tb1.J401011 as tb1_J401011"
        sSql = sSql & ",tb1.J401012 as tb1_J401012"
        sSql = sSql & ",tb1.J401013 as tb1_J401013"
        sSql = sSql & ",tb1.J401014 as tb1_J401014"
        sSql = sSql & ",tb1.J401015 as tb1_J401015"
        ' Group 1 starts here, and it is the group that the J0011 setting column writes into
        ' further down.
        sSql = sSql & ",tb1.J401101 as tb1_J401101"
        sSql = sSql & ",tb1.J401102 as tb1_J401102"
        sSql = sSql & ",tb1.J401103 as tb1_J401103"
        sSql = sSql & ",tb1.J401104 as tb1_J401104"
        sSql = sSql & ",tb1.J401105 as tb1_J401105"
        sSql = sSql & ",tb1.J401106 as tb1_J401106"
        sSql = sSql & ",tb1.J401107 as tb1_J401107"
        sSql = sSql & ",tb1.J401108 as tb1_J401108"
        sSql = sSql & ",tb1.J401109 as tb1_J401109"
        sSql = sSql & ",tb1.J401110 as tb1_J401110"
        sSql = sSql & ",tb1.J401111 as tb1_J401111"
        sSql = sSql & ",tb1.J401112 as tb1_J401112"
        sSql = sSql & ",tb1.J401113 as tb1_J401113"
        sSql = sSql & ",tb1.J401114 as tb1_J401114"
        sSql = sSql & ",tb1.J401115 as tb1_J401115"
        sSql = sSql & ",tb1.J401201 as tb1_J401201"
        sSql = sSql & ",tb1.J401202 as tb1_J401202"
        sSql = sSql & ",tb1.J401203 as tb1_J401203"
        sSql = sSql & ",tb1.J401204 as tb1_J401204"
        sSql = sSql & ",tb1.J401205 as tb1_J401205"
        sSql = sSql & ",tb1.J401206 as tb1_J401206"
        sSql = sSql & ",tb1.J401207 as tb1_J401207"
        sSql = sSql & ",tb1.J401208 as tb1_J401208"
        sSql = sSql & ",tb1.J401209 as tb1_J401209"
        sSql = sSql & ",tb1.J401210 as tb1_J401210"
        sSql = sSql & ",tb1.J401211 as tb1_J401211"
        sSql = sSql & ",tb1.J401212 as tb1_J401212"
        sSql = sSql & ",tb1.J401213 as tb1_J401213"
        sSql = sSql & ",tb1.J401214 as tb1_J401214"
        sSql = sSql & ",tb1.J401215 as tb1_J401215"
        sSql = sSql & ",tb1.J401301 as tb1_J401301"
        sSql = sSql & ",tb1.J401302 as tb1_J401302"
        sSql = sSql & ",tb1.J401303 as tb1_J401303"
        sSql = sSql & ",tb1.J401304 as tb1_J401304"
        sSql = sSql & ",tb1.J401305 as tb1_J401305"
        sSql = sSql & ",tb1.J401306 as tb1_J401306"
        sSql = sSql & ",tb1.J401307 as tb1_J401307"
        sSql = sSql & ",tb1.J401308 as tb1_J401308"
        sSql = sSql & ",tb1.J401309 as tb1_J401309"
        sSql = sSql & ",tb1.J401310 as tb1_J401310"
        sSql = sSql & ",tb1.J401311 as tb1_J401311"
        sSql = sSql & ",tb1.J401312 as tb1_J401312"
        sSql = sSql & ",tb1.J401313 as tb1_J401313"
        sSql = sSql & ",tb1.J401314 as tb1_J401314"
        sSql = sSql & ",tb1.J401315 as tb1_J401315"
        sSql = sSql & ",tb1.J401401 as tb1_J401401"
        sSql = sSql & ",tb1.J401402 as tb1_J401402"
        sSql = sSql & ",tb1.J401403 as tb1_J401403"
        sSql = sSql & ",tb1.J401404 as tb1_J401404"
        sSql = sSql & ",tb1.J401405 as tb1_J401405"
        sSql = sSql & ",tb1.J401406 as tb1_J401406"
        sSql = sSql & ",tb1.J401407 as tb1_J401407"
        sSql = sSql & ",tb1.J401408 as tb1_J401408"
        sSql = sSql & ",tb1.J401409 as tb1_J401409"
        sSql = sSql & ",tb1.J401410 as tb1_J401410"
        sSql = sSql & ",tb1.J401411 as tb1_J401411"
        sSql = sSql & ",tb1.J401412 as tb1_J401412"
        sSql = sSql & ",tb1.J401413 as tb1_J401413"
        sSql = sSql & ",tb1.J401414 as tb1_J401414"
        sSql = sSql & ",tb1.J401415 as tb1_J401415"
        sSql = sSql & ",tb1.J401501 as tb1_J401501"
        sSql = sSql & ",tb1.J401502 as tb1_J401502"
        sSql = sSql & ",tb1.J401503 as tb1_J401503"
        sSql = sSql & ",tb1.J401504 as tb1_J401504"
        sSql = sSql & ",tb1.J401505 as tb1_J401505"
        sSql = sSql & ",tb1.J401506 as tb1_J401506"
        sSql = sSql & ",tb1.J401507 as tb1_J401507"
        sSql = sSql & ",tb1.J401508 as tb1_J401508"
        sSql = sSql & ",tb1.J401509 as tb1_J401509"
        sSql = sSql & ",tb1.J401510 as tb1_J401510"
        sSql = sSql & ",tb1.J401511 as tb1_J401511"
        sSql = sSql & ",tb1.J401512 as tb1_J401512"
        sSql = sSql & ",tb1.J401513 as tb1_J401513"
        sSql = sSql & ",tb1.J401514 as tb1_J401514"
        sSql = sSql & ",tb1.J401515 as tb1_J401515"
        sSql = sSql & ",tb1.J401701 as tb1_J401701"
        sSql = sSql & ",tb1.J401702 as tb1_J401702"
        sSql = sSql & ",tb1.J401703 as tb1_J401703"
        sSql = sSql & ",tb1.J401704 as tb1_J401704"
        sSql = sSql & ",tb1.J401705 as tb1_J401705"
        sSql = sSql & ",tb1.J401706 as tb1_J401706"
        sSql = sSql & ",tb1.J401707 as tb1_J401707"
        sSql = sSql & ",tb1.J401708 as tb1_J401708"
        sSql = sSql & ",tb1.J401709 as tb1_J401709"
        sSql = sSql & ",tb1.J401710 as tb1_J401710"
        sSql = sSql & ",tb1.J401711 as tb1_J401711"
        sSql = sSql & ",tb1.J401712 as tb1_J401712"
        sSql = sSql & ",tb1.J401713 as tb1_J401713"
        sSql = sSql & ",tb1.J401714 as tb1_J401714"
        sSql = sSql & ",tb1.J401715 as tb1_J401715"
        sSql = sSql & ",tb1.J401801 as tb1_J401801"
        sSql = sSql & ",tb1.J401802 as tb1_J401802"
        sSql = sSql & ",tb1.J401803 as tb1_J401803"
        sSql = sSql & ",tb1.J401804 as tb1_J401804"
        sSql = sSql & ",tb1.J401805 as tb1_J401805"
        sSql = sSql & ",tb1.J401806 as tb1_J401806"
        sSql = sSql & ",tb1.J401807 as tb1_J401807"
        sSql = sSql & ",tb1.J401808 as tb1_J401808"
        sSql = sSql & ",tb1.J401809 as tb1_J401809"
        sSql = sSql & ",tb1.J401810 as tb1_J401810"
        sSql = sSql & ",tb1.J401811 as tb1_J401811"
        sSql = sSql & ",tb1.J401812 as tb1_J401812"
        sSql = sSql & ",tb1.J401813 as tb1_J401813"
        sSql = sSql & ",tb1.J401814 as tb1_J401814"
        sSql = sSql & ",tb1.J401815 as tb1_J401815"
        sSql = sSql & ",tb1.J401901 as tb1_J401901"
        sSql = sSql & ",tb1.J401902 as tb1_J401902"
        sSql = sSql & ",tb1.J401903 as tb1_J401903"
        sSql = sSql & ",tb1.J401904 as tb1_J401904"
        sSql = sSql & ",tb1.J401905 as tb1_J401905"
        sSql = sSql & ",tb1.J401906 as tb1_J401906"
        sSql = sSql & ",tb1.J401907 as tb1_J401907"
        sSql = sSql & ",tb1.J401908 as tb1_J401908"
        sSql = sSql & ",tb1.J401909 as tb1_J401909"
        sSql = sSql & ",tb1.J401910 as tb1_J401910"
        sSql = sSql & ",tb1.J401911 as tb1_J401911"
        sSql = sSql & ",tb1.J401912 as tb1_J401912"
        sSql = sSql & ",tb1.J401913 as tb1_J401913"
        sSql = sSql & ",tb1.J401914 as tb1_J401914"
        ' This is the last tb1 column and carries no trailing comma, because the tb2 list below
        ' opens with its own leading comma.
        sSql = sSql & ",tb1.J401915 as tb1_J401915"
        '工場別価格設定
        sSql = sSql & ",tb2.DIV as tb2_DIV"
        ' J0016 is not read, and the J4016 group is not written. The groups run 0 to 5, then 7
        ' to 9, following the setting columns one for one.
        sSql = sSql & ",tb2.J0010 as tb2_J0010"
        ' Each setting column J001n feeds the tb1 group J401n. For example, J0011 supplies one of
        ' J401101 to J401109, depending on the row's DIV.
        sSql = sSql & ",tb2.J0011 as tb2_J0011"
        sSql = sSql & ",tb2.J0012 as tb2_J0012"
        sSql = sSql & ",tb2.J0013 as tb2_J0013"
        sSql = sSql & ",tb2.J0014 as tb2_J0014"
        sSql = sSql & ",tb2.J0015 as tb2_J0015"
        ' The setting list skips from J0015 to J0017, and the update groups skip from J4015 to
        ' J4017 in step, so every remaining setting column still lines up with one group.
        sSql = sSql & ",tb2.J0017 as tb2_J0017"
        sSql = sSql & ",tb2.J0018 as tb2_J0018"
        ' This is the last selected column, and the from clause that follows begins with a space
        ' so the two pieces do not run together.
        sSql = sSql & ",tb2.J0019 as tb2_J0019"

        ' The aliases tb1 and tb2 set here are the ones used in the select list, the join and the
        ' where clause, so all of them must agree.
        sSql = sSql & " from JISYFINP4 as tb1"
        ' The inner join leaves out two kinds of rows. JISYFINP4 records with no setting row
        ' in range are not touched. Setting rows with no matching JISYFINP4 record are
        ' ignored. Only existing records are changed, and nothing is inserted.
        sSql = sSql & " inner join JISY08F21D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Divisions 28 to 36 are exactly the nine that the branches below map to positions 01
        ' to 09. Every row read therefore matches one branch in each group. The UPDATE sets
        ' NENDO plus eight columns.
        sSql = sSql & " where tb2.DIV between 28 and 36"
        ' The fiscal year is compared as quoted text with apostrophes doubled. The prefecture
        ' number is written unquoted and must render as a number. Ordering by DIV makes
        ' division 28 apply first to each record.
        sSql = sSql & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' The select and every UPDATE run inside this one Try. No transaction is begun or
        ' committed in this routine, so when an UPDATE fails partway through the loop, the
        ' statements sent before it are not undone here.
        Try

            'SQL文の実行
            myReader = db.ExecuteSql2(sSql, -1)

            ' When no record has a setting in range, nothing is updated and the routine still
            ' returns True.
            If myReader.HasRows Then
                ' Each Read moves to the next joined row in DIV order. The order is by DIV alone,
                ' not by record key, so rows for different records interleave, and rows sharing a
                ' DIV come in no set order.
                Do While myReader.Read
                    ' Declaring the statement inside the loop gives each row a fresh string, so no
                    ' clause from the previous row can carry into the next one.
                    Dim sUpdate As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own value so the SET list always has a first item.
                    ' That lets every later clause start with a comma. The record's key does
                    ' not change.
                    sUpdate += " NENDO =  " & "'" + Replace(myReader("tb1_NENDO").ToString, "'", "''") + "'"

                    ' Each division owns one column in every group. The last digit of the
                    ' setting column gives the group, and DIV minus 27, written as two digits,
                    ' gives the position. For example, DIV 28 with J0010 writes J401001, and
                    ' DIV 33 with J0018 writes J401806. Only positions 01 to 09 are written
                    ' here.
                    If myReader("tb2_DIV") = 28 Then
                        ' J0010 is the only value written as quoted text, with apostrophes
                        ' doubled so that a name containing one stays inside the literal.
                        sUpdate += ",J401001 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' These tests are separate If blocks, not ElseIf, yet only one can match in a
                    ' group, because a row holds a single DIV. With Option Strict Off, the Object
                    ' from the reader is compared with the integer through late binding.
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate += ",J401002 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' DIV 30 minus 27 gives position 3, written as 03, so this branch fills
                    ' J401003.
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate += ",J401003 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' A row with DIV 31 fails the tests for 28, 29 and 30 and matches here, the
                    ' fourth test, appending ",J401004 =  " followed by the quoted J0010 text.
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate += ",J401004 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate += ",J401005 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate += ",J401006 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate += ",J401007 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate += ",J401008 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate += ",J401009 =  " & "'" + Replace(myReader("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin, right after the quoted
                    ' J0010 clause. The NULL rewrite later scans only the text from this point on,
                    ' so a J0010 value that itself contains "=  ," is left as written.
                    Dim nullPos As Integer = sUpdate.Length
                    ' Every append below uses the exact spacing "=  ", an equals sign followed by
                    ' two spaces, which the NULL rewrite matches literally. An append written with
                    ' other spacing and an empty value would reach the database as an assignment
                    ' with no value.
                    If myReader("tb2_DIV") = 28 Then
                        ' Values from here on are written without quotes, so they must come
                        ' out of ToString as plain numbers. A NULL becomes an empty string,
                        ' and that assignment is given NULL before the WHERE clause is added.
                        sUpdate = sUpdate & ",J401101 =  " & myReader("tb2_J0011").ToString
                    End If
                    ' Whichever J0011 branch matches, its clause comes directly after the quoted
                    ' one, so it is the first text after nullPos.
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401102 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401103 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401104 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401105 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401106 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401107 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401108 =  " & myReader("tb2_J0011").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401109 =  " & myReader("tb2_J0011").ToString
                    End If

                    ' The J0012 group follows the same rule of DIV minus 27, so DIV 28 lands in
                    ' J401201 and DIV 36 in J401209.
                    If myReader("tb2_DIV") = 28 Then
                        sUpdate = sUpdate & ",J401201 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401202 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401203 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401204 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401205 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401206 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401207 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401208 =  " & myReader("tb2_J0012").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401209 =  " & myReader("tb2_J0012").ToString
                    End If

                    ' For J0013 the group digit is 3. A row with DIV 35 writes J401308, since 35
                    ' minus 27 gives 8.
                    If myReader("tb2_DIV") = 28 Then
                        sUpdate = sUpdate & ",J401301 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401302 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401303 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401304 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401305 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401306 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401307 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401308 =  " & myReader("tb2_J0013").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401309 =  " & myReader("tb2_J0013").ToString
                    End If
                    ' "型式
                    If myReader("tb2_DIV") = 28 Then
                        ' The J0014 value is joined in exactly as ToString prints it. A decimal
                        ' value prints with the current culture's decimal separator, so the
                        ' statement text depends on that setting and must still read as a number.
                        sUpdate = sUpdate & ",J401401 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401402 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401403 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401404 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401405 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401406 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401407 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401408 =  " & myReader("tb2_J0014").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401409 =  " & myReader("tb2_J0014").ToString
                    End If

                    ' J0015 fills group 5, so with DIV 32 the clause goes to J401505. The next
                    ' group after this one is 7, matching the gap in the select.
                    If myReader("tb2_DIV") = 28 Then
                        sUpdate = sUpdate & ",J401501 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401502 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401503 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401504 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401505 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401506 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401507 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401508 =  " & myReader("tb2_J0015").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401509 =  " & myReader("tb2_J0015").ToString
                    End If
                    ' " ミッション
                    If myReader("tb2_DIV") = 28 Then
                        ' J0017 values go to group 7. For DIV 29 the clause is ",J401702 =  "
                        ' followed by the value as printed.
                        sUpdate = sUpdate & ",J401701 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401702 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401703 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401704 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401705 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401706 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401707 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401708 =  " & myReader("tb2_J0017").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401709 =  " & myReader("tb2_J0017").ToString
                    End If
                    ' " 排気量
                    If myReader("tb2_DIV") = 28 Then
                        ' J0018 fills group 8. For example, DIV 36 writes J401809, the highest
                        ' position this routine reaches.
                        sUpdate = sUpdate & ",J401801 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401802 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401803 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401804 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401805 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401806 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401807 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401808 =  " & myReader("tb2_J0018").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401809 =  " & myReader("tb2_J0018").ToString
                    End If
                    ' " 定員
                    If myReader("tb2_DIV") = 28 Then
                        ' J0019 gives the last clause before the NULL rewrite. For DIV 30, with
                        ' J0012 and J0019 empty, the tail from nullPos reads ",J401103 =
                        ' 5,J401203 =  ,...,J401903 =  ". Appending a comma makes its end "=  ,",
                        ' which becomes "=  NULL,", and TrimEnd then drops the final comma.
                        ' Without the added comma, an empty last value would stay bare.
                        sUpdate = sUpdate & ",J401901 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 29 Then
                        sUpdate = sUpdate & ",J401902 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 30 Then
                        sUpdate = sUpdate & ",J401903 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 31 Then
                        sUpdate = sUpdate & ",J401904 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 32 Then
                        sUpdate = sUpdate & ",J401905 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 33 Then
                        sUpdate = sUpdate & ",J401906 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 34 Then
                        sUpdate = sUpdate & ",J401907 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 35 Then
                        sUpdate = sUpdate & ",J401908 =  " & myReader("tb2_J0019").ToString
                    End If
                    If myReader("tb2_DIV") = 36 Then
                        sUpdate = sUpdate & ",J401909 =  " & myReader("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sUpdate = sUpdate.Substring(0, nullPos) & (sUpdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The record is located by the key of the joined tb1 row. NENDO is quoted
                    ' with apostrophes doubled. TCD and HCD are written unquoted, so they must
                    ' be numeric.
                    sUpdate += " where NENDO = '" & Replace(myReader("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & myReader("tb1_TCD") & " and HCD = " & myReader("tb1_HCD") & ";"
                    ' One statement runs per setting row. A record with settings for all nine
                    ' divisions is updated nine times, and each update touches its own column
                    ' set. The DIV order then does not change the result. If a division
                    ' repeats for the same key, the row read last wins.
                    Call db.ExecuteSql(sUpdate, -1)
                Loop
            End If


            ' Execution reaches here either when the loop finishes or when the select returned no
            ' rows. At that point every UPDATE has gone through ExecuteSql without an exception.
            RtnSts = True

        Catch ex As Exception

            ' Any failure, in the query or in any single UPDATE, is rethrown with the
            ' routine's name in front and the original as the inner exception. Callers see an
            ' exception rather than a False result.
            Throw New Exception("J07023FS8 " & ex.Message, ex)
        Finally
            ' The reader is released on every path, including after an exception thrown inside
            ' the loop.
            If myReader IsNot Nothing Then
                ' This is the only place the reader is released. No Close call appears in the loop
                ' or after it.
                myReader.Dispose()
            End If
        End Try

        ' True is returned only after every row has been processed. A failed run leaves
        ' through the exception instead.
        Return RtnSts
    End Function
#End Region

End Class
