' Pivots the JISY08F41B rows with DIV 28 through 36 into numbered slot columns of the matching
' JISYFINP4 row, for one year and one TCD. J07046FS8 runs one joined SELECT. For each joined row
' it then builds and runs its own UPDATE, so a JISYFINP4 row joined to nine DIV rows gets nine
' separate updates, each filling a different slot. DIV picks the slot, the source columns J0010
' through J0019 (without J0016) pick the column group, and NENDO, TCD and HCD tie each update back
' to its row. The SELECT's reader stays open while the updates run and is disposed in the Finally
' block.
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Web
Imports System.Security.Cryptography
Imports System.Data.Odbc

Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class ClsPrtput

    ''' <summary>
    ''' 　基礎データ２（歳出）フラット化処理
    ''' </summary>
    Public Function J07046FS8() As Boolean

        '-----------------------------------------------------------------------
        '   変数定義
        '-----------------------------------------------------------------------
        Dim cnt_Suj_Start As Integer        '科目開始
        Dim cnt_Suj As Integer  '科目

        Dim WHERE_SQL As String   'ＳＱＬＷｈｅｒｅ文
        Dim UPDATE_SQL As String    'SQL-UPDATE記

        '前年度科目
        Dim BI_J0010 As String
        Dim BI_J0011 As String
        Dim BI_J0012 As String
        Dim BI_J0013 As String
        Dim BI_J0014 As String
        Dim BI_J0015 As String
        Dim BI_J0017 As String
        Dim BI_J0018 As String
        Dim BI_J0019 As String

        '当年度科目
        Dim TO_J0010 As String
        Dim TO_J0011 As String
        Dim TO_J0012 As String
        Dim TO_J0013 As String
        Dim TO_J0014 As String
        Dim TO_J0015 As String
        Dim TO_J0017 As String
        Dim TO_J0018 As String
        Dim TO_J0019 As String

        ' Holds the joined SELECT result. It stays open through every per-row UPDATE and is
        ' released only in the Finally block.
        Dim reader As OdbcDataReader = Nothing          'データリーダー
        Dim reader_upd As OdbcDataReader = Nothing      'データリーダー
        ' Starts False and becomes True only after the loop ends. Because the Catch always
        ' rethrows, a call that returns at all returns True.
        Dim isDataSet As Boolean = False                'データ取得結果

        ' Aliases carry a tb1_ or tb2_ prefix so columns from the two tables can be told apart.
        ' The loop reads values by these alias names, so renaming an alias means changing the
        ' matching reader(...) lookups too.
        Dim SQL As String = "select "

        ' tb1_NENDO, tb1_TCD and tb1_HCD are the key values that each UPDATE uses in its WHERE
        ' clause, and NENDO also opens its SET list.
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"

        ' JISYFINP4 columns follow the pattern J40GGSS. GG is the column group (10 through 19,
        ' skipping 16) and SS is the slot, 01 through 15. The loop below writes only slots 01
        ' through 09.
        SQL += ",tb1.J401001 as tb1_J401001"
        SQL += ",tb1.J401002 as tb1_J401002"
        SQL += ",tb1.J401003 as tb1_J401003"
        SQL += ",tb1.J401004 as tb1_J401004"
        SQL += ",tb1.J401005 as tb1_J401005"
        SQL += ",tb1.J401006 as tb1_J401006"
        SQL += ",tb1.J401007 as tb1_J401007"
        SQL += ",tb1.J401008 as tb1_J401008"
        SQL += ",tb1.J401009 as tb1_J401009"
        SQL += ",tb1.J401010 as tb1_J401010"
        SQL += ",tb1.J401011 as tb1_J401011"
        SQL += ",tb1.J401012 as tb1_J401012"
        SQL += ",tb1.J401013 as tb1_J401013"
        SQL += ",tb1.J401014 as tb1_J401014"
        SQL += ",tb1.J401015 as tb1_J401015"

        SQL += ",tb1.J401101 as tb1_J401101"
        SQL += ",tb1.J401102 as tb1_J401102"
        SQL += ",tb1.J401103 as tb1_J401103"
        SQL += ",tb1.J401104 as tb1_J401104"
        SQL += ",tb1.J401105 as tb1_J401105"
        SQL += ",tb1.J401106 as tb1_J401106"
        SQL += ",tb1.J401107 as tb1_J401107"
        SQL += ",tb1.J401108 as tb1_J401108"
        SQL += ",tb1.J401109 as tb1_J401109"
        SQL += ",tb1.J401110 as tb1_J401110"
        SQL += ",tb1.J401111 as tb1_J401111"
        SQL += ",tb1.J401112 as tb1_J401112"
        SQL += ",tb1.J401113 as tb1_J401113"
        SQL += ",tb1.J401114 as tb1_J401114"
        SQL += ",tb1.J401115 as tb1_J401115"

        SQL += ",tb1.J401201 as tb1_J401201"
        SQL += ",tb1.J401202 as tb1_J401202"
        SQL += ",tb1.J401203 as tb1_J401203"
        SQL += ",tb1.J401204 as tb1_J401204"
        SQL += ",tb1.J401205 as tb1_J401205"
        SQL += ",tb1.J401206 as tb1_J401206"
        SQL += ",tb1.J401207 as tb1_J401207"
        SQL += ",tb1.J401208 as tb1_J401208"
        SQL += ",tb1.J401209 as tb1_J401209"
        SQL += ",tb1.J401210 as tb1_J401210"
        SQL += ",tb1.J401211 as tb1_J401211"
        SQL += ",tb1.J401212 as tb1_J401212"
        SQL += ",tb1.J401213 as tb1_J401213"
        SQL += ",tb1.J401214 as tb1_J401214"
        SQL += ",tb1.J401215 as tb1_J401215"

        SQL += ",tb1.J401301 as tb1_J401301"
        SQL += ",tb1.J401302 as tb1_J401302"
        SQL += ",tb1.J401303 as tb1_J401303"
        SQL += ",tb1.J401304 as tb1_J401304"
        SQL += ",tb1.J401305 as tb1_J401305"
        SQL += ",tb1.J401306 as tb1_J401306"
        SQL += ",tb1.J401307 as tb1_J401307"
        SQL += ",tb1.J401308 as tb1_J401308"
        SQL += ",tb1.J401309 as tb1_J401309"
        SQL += ",tb1.J401310 as tb1_J401310"
        SQL += ",tb1.J401311 as tb1_J401311"
        SQL += ",tb1.J401312 as tb1_J401312"
        SQL += ",tb1.J401313 as tb1_J401313"
        SQL += ",tb1.J401314 as tb1_J401314"
        SQL += ",tb1.J401315 as tb1_J401315"

        SQL += ",tb1.J401401 as tb1_J401401"
        SQL += ",tb1.J401402 as tb1_J401402"
        SQL += ",tb1.J401403 as tb1_J401403"
        SQL += ",tb1.J401404 as tb1_J401404"
        SQL += ",tb1.J401405 as tb1_J401405"
        SQL += ",tb1.J401406 as tb1_J401406"
        SQL += ",tb1.J401407 as tb1_J401407"
        SQL += ",tb1.J401408 as tb1_J401408"
        SQL += ",tb1.J401409 as tb1_J401409"
        SQL += ",tb1.J401410 as tb1_J401410"
        SQL += ",tb1.J401411 as tb1_J401411"
        SQL += ",tb1.J401412 as tb1_J401412"
        SQL += ",tb1.J401413 as tb1_J401413"
        SQL += ",tb1.J401414 as tb1_J401414"
        SQL += ",tb1.J401415 as tb1_J401415"

        SQL += ",tb1.J401501 as tb1_J401501"
        SQL += ",tb1.J401502 as tb1_J401502"
        SQL += ",tb1.J401503 as tb1_J401503"
        SQL += ",tb1.J401504 as tb1_J401504"
        SQL += ",tb1.J401505 as tb1_J401505"
        SQL += ",tb1.J401506 as tb1_J401506"
        SQL += ",tb1.J401507 as tb1_J401507"
        SQL += ",tb1.J401508 as tb1_J401508"
        SQL += ",tb1.J401509 as tb1_J401509"
        SQL += ",tb1.J401510 as tb1_J401510"
        SQL += ",tb1.J401511 as tb1_J401511"
        SQL += ",tb1.J401512 as tb1_J401512"
        SQL += ",tb1.J401513 as tb1_J401513"
        SQL += ",tb1.J401514 as tb1_J401514"
        SQL += ",tb1.J401515 as tb1_J401515"

        SQL += ",tb1.J401701 as tb1_J401701"
        SQL += ",tb1.J401702 as tb1_J401702"
        SQL += ",tb1.J401703 as tb1_J401703"
        SQL += ",tb1.J401704 as tb1_J401704"
        SQL += ",tb1.J401705 as tb1_J401705"
        SQL += ",tb1.J401706 as tb1_J401706"
        SQL += ",tb1.J401707 as tb1_J401707"
        SQL += ",tb1.J401708 as tb1_J401708"
        SQL += ",tb1.J401709 as tb1_J401709"
        SQL += ",tb1.J401710 as tb1_J401710"
        SQL += ",tb1.J401711 as tb1_J401711"
        SQL += ",tb1.J401712 as tb1_J401712"
        SQL += ",tb1.J401713 as tb1_J401713"
        SQL += ",tb1.J401714 as tb1_J401714"
        SQL += ",tb1.J401715 as tb1_J401715"

        SQL += ",tb1.J401801 as tb1_J401801"
        SQL += ",tb1.J401802 as tb1_J401802"
        SQL += ",tb1.J401803 as tb1_J401803"
        SQL += ",tb1.J401804 as tb1_J401804"
        SQL += ",tb1.J401805 as tb1_J401805"
        SQL += ",tb1.J401806 as tb1_J401806"
        SQL += ",tb1.J401807 as tb1_J401807"
        SQL += ",tb1.J401808 as tb1_J401808"
        SQL += ",tb1.J401809 as tb1_J401809"
        SQL += ",tb1.J401810 as tb1_J401810"
        SQL += ",tb1.J401811 as tb1_J401811"
        SQL += ",tb1.J401812 as tb1_J401812"
        SQL += ",tb1.J401813 as tb1_J401813"
        SQL += ",tb1.J401814 as tb1_J401814"
        SQL += ",tb1.J401815 as tb1_J401815"

        SQL += ",tb1.J401901 as tb1_J401901"
        SQL += ",tb1.J401902 as tb1_J401902"
        SQL += ",tb1.J401903 as tb1_J401903"
        SQL += ",tb1.J401904 as tb1_J401904"
        SQL += ",tb1.J401905 as tb1_J401905"
        SQL += ",tb1.J401906 as tb1_J401906"
        SQL += ",tb1.J401907 as tb1_J401907"
        SQL += ",tb1.J401908 as tb1_J401908"
        SQL += ",tb1.J401909 as tb1_J401909"
        SQL += ",tb1.J401910 as tb1_J401910"
        SQL += ",tb1.J401911 as tb1_J401911"
        SQL += ",tb1.J401912 as tb1_J401912"
        SQL += ",tb1.J401913 as tb1_J401913"
        SQL += ",tb1.J401914 as tb1_J401914"
        SQL += ",tb1.J401915 as tb1_J401915"

        ' DIV decides which slot a row's values land in. J0010 through J0019 map one-to-one onto
        ' the groups J4010xx through J4019xx.
        SQL += ",tb2.DIV as tb2_DIV"
        SQL += ",tb2.J0010 as tb2_J0010"
        SQL += ",tb2.J0011 as tb2_J0011"
        SQL += ",tb2.J0012 as tb2_J0012"
        SQL += ",tb2.J0013 as tb2_J0013"
        SQL += ",tb2.J0014 as tb2_J0014"
        SQL += ",tb2.J0015 as tb2_J0015"
        SQL += ",tb2.J0017 as tb2_J0017"
        SQL += ",tb2.J0018 as tb2_J0018"
        SQL += ",tb2.J0019 as tb2_J0019"
        SQL += " from JISYFINP4 as tb1"
        ' The inner join keeps only JISYFINP4 rows that have a JISY08F41B row with the same NENDO,
        ' TCD and HCD. Rows missing on either side are never updated.
        SQL += " inner join JISY08F41B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limiting DIV to 28–36 means each row read matches exactly one of the nine If branches in
        ' every group below. So every UPDATE carries exactly one assignment per group.
        SQL += " where tb2.DIV between 28 and 36"
        ' The year comes from gﾈﾝﾄﾞ and the TCD from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, neither declared in this
        ' method. The year is quoted as text; the TCD is inserted bare as a number. Sorting by DIV
        ' only orders updates across DIVs. If two rows share the same key and DIV, whichever is
        ' read later overwrites the same slot.
        SQL += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"
        '対象データ読込み
        Try

            ' db.ExecuteSql2 returns the OdbcDataReader that the loop walks. Any exception from it
            ' is wrapped by the Catch below.
            reader = db.ExecuteSql2(SQL, -1)

            ' With no matching rows nothing is updated, yet execution still reaches isDataSet =
            ' True and the method returns True.
            If reader.HasRows() Then
                ' Each joined row yields exactly one UPDATE, keyed back to the row's tb1 NENDO,
                ' TCD and HCD. That UPDATE is executed before the next row is read.
                While (reader.Read())

                    ' The statement is rebuilt from scratch for every row, so no assignment
                    ' carries over from the previous DIV.
                    UPDATE_SQL = "UPDATE JISYFINP4 SET "
                    ' Setting NENDO to its own value gives the SET list a fixed first item. That
                    ' lets every later assignment start with a comma no matter which branches
                    ' fire.
                    UPDATE_SQL += " NENDO =  " & "'" + reader("tb1_NENDO") + "'"

                    'SQLを作成する。
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　（総額）
                        ' The J0010 group is the only one written as a quoted string, and any
                        ' single quotes in the value are doubled so the literal stays closed. A
                        ' NULL J0010 renders as an empty string here and is written as '', not
                        ' NULL, because the NULL rewrite below only looks past nullPos.
                        UPDATE_SQL += ",J401001 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If reader("tb2_DIV") = 29 Then     '予算前年度　（総額）
                        ' The slot number is DIV minus 27. DIV 29 gives slot 02, so this row's
                        ' J0010 goes to J401002.
                        UPDATE_SQL += ",J401002 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　（総額）
                        UPDATE_SQL += ",J401003 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　（総額）
                        UPDATE_SQL += ",J401004 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If reader("tb2_DIV") = 32 Then     '決算　（総額）
                        ' DIV 32 gives slot 05, so J401005 receives this row's J0010.
                        UPDATE_SQL += ",J401005 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　（総額）
                        UPDATE_SQL += ",J401006 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　（総額）
                        UPDATE_SQL += ",J401007 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401008 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        ' DIV 36 is the last slot, 09. Slots 10 through 15 of each group are never
                        ' written by this method.
                        UPDATE_SQL += ",J401009 =  " & "'" + reader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the quoted J0010 assignment ends, so the empty-value
                    ' rewrite touches only the unquoted assignments after it. Example: with DIV 30
                    ' and a NULL J0013, the tail holds ",J401303 =  ," and becomes ",J401303 =
                    ' NULL,". A comma is appended first so that an empty value in the last
                    ' assignment, J401903, also matches. TrimEnd then removes that extra comma.
                    Dim nullPos As Integer = UPDATE_SQL.Length
                    '月別
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' From here on each value goes in without quotes or escaping, exactly as
                        ' ToString renders it, so it must stand as a SQL literal on its own. The
                        ' slot rule is unchanged: DIV 28 writes J401101.
                        UPDATE_SQL += ",J401101 =  " + reader("tb2_J0011").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        ' Same DIV-minus-27 rule as the J0010 group: DIV 29 writes J401102.
                        UPDATE_SQL += ",J401102 =  " + reader("tb2_J0011").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401103 =  " + reader("tb2_J0011").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401104 =  " + reader("tb2_J0011").ToString()
                    End If

                    If reader("tb2_DIV") = 32 Then     '決算　
                        UPDATE_SQL += ",J401105 =  " + reader("tb2_J0011").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　
                        UPDATE_SQL += ",J401106 =  " + reader("tb2_J0011").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　
                        UPDATE_SQL += ",J401107 =  " + reader("tb2_J0011").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401108 =  " + reader("tb2_J0011").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        ' DIV 36 closes the J0011 group with J401109.
                        UPDATE_SQL += ",J401109 =  " + reader("tb2_J0011").ToString()
                    End If

                    'a) 実行計画フラグ
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' Same DIV-to-slot mapping as above, taking J0012 into the J4012xx group.
                        ' For example, DIV 30 writes J401203.
                        UPDATE_SQL += ",J401201 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        UPDATE_SQL += ",J401202 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401203 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401204 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 32 Then     '決算
                        UPDATE_SQL += ",J401205 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額
                        UPDATE_SQL += ",J401206 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額
                        UPDATE_SQL += ",J401207 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401208 =  " + reader("tb2_J0012").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        UPDATE_SQL += ",J401209 =  " + reader("tb2_J0012").ToString()
                    End If

                    'not NULL
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' J0013 feeds the J4013xx group. An empty rendering here is turned into
                        ' NULL by the rewrite after the last group.
                        UPDATE_SQL += ",J401301 =  " + reader("tb2_J0013").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        UPDATE_SQL += ",J401302 =  " + reader("tb2_J0013").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401303 =  " + reader("tb2_J0013").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401304 =  " + reader("tb2_J0013").ToString()
                    End If

                    If reader("tb2_DIV") = 32 Then     '決算　
                        UPDATE_SQL += ",J401305 =  " + reader("tb2_J0013").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　
                        UPDATE_SQL += ",J401306 =  " + reader("tb2_J0013").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　
                        UPDATE_SQL += ",J401307 =  " + reader("tb2_J0013").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401308 =  " + reader("tb2_J0013").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        UPDATE_SQL += ",J401309 =  " + reader("tb2_J0013").ToString()
                    End If

                    '単位
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' J0014 feeds the J4014xx group, again one column per row chosen by DIV.
                        UPDATE_SQL += ",J401401 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        UPDATE_SQL += ",J401402 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401403 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401404 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 32 Then     '決算　
                        UPDATE_SQL += ",J401405 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　
                        UPDATE_SQL += ",J401406 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　
                        UPDATE_SQL += ",J401407 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401408 =  " + reader("tb2_J0014").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        UPDATE_SQL += ",J401409 =  " + reader("tb2_J0014").ToString()
                    End If

                    '決算フラグ
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' J0015 feeds the J4015xx group. DIV 33 writes J401506.
                        UPDATE_SQL += ",J401501 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        UPDATE_SQL += ",J401502 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401503 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401504 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 32 Then     '決算　
                        UPDATE_SQL += ",J401505 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　
                        UPDATE_SQL += ",J401506 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　
                        UPDATE_SQL += ",J401507 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401508 =  " + reader("tb2_J0015").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        UPDATE_SQL += ",J401509 =  " + reader("tb2_J0015").ToString()
                    End If

                    ''「選択対象」
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' J0017 feeds the J4017xx group. No J4016xx group exists in this
                        ' statement, so the numbering jumps from 15 to 17.
                        UPDATE_SQL += ",J401701 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        UPDATE_SQL += ",J401702 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401703 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401704 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 32 Then     '決算　
                        UPDATE_SQL += ",J401705 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　
                        UPDATE_SQL += ",J401706 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　
                        UPDATE_SQL += ",J401707 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401708 =  " + reader("tb2_J0017").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        UPDATE_SQL += ",J401709 =  " + reader("tb2_J0017").ToString()
                    End If

                    ''「内訳名称」
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' J0018 feeds the J4018xx group, inserted bare like the other groups after
                        ' J0010.
                        UPDATE_SQL += ",J401801 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        UPDATE_SQL += ",J401802 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401803 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401804 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 32 Then     '決算　
                        UPDATE_SQL += ",J401805 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　
                        UPDATE_SQL += ",J401806 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　
                        UPDATE_SQL += ",J401807 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401808 =  " + reader("tb2_J0018").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        UPDATE_SQL += ",J401809 =  " + reader("tb2_J0018").ToString()
                    End If

                    ''「一般財源」
                    If reader("tb2_DIV") = 28 Then     '予算前々年度　
                        ' J0019 feeds the J4019xx group, the last group. After it, empty values in
                        ' the tail are rewritten to NULL, the WHERE clause on NENDO, TCD and HCD
                        ' is appended, and the statement runs through db.ExecuteSql.
                        UPDATE_SQL += ",J401901 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 29 Then     '予算前年度　
                        UPDATE_SQL += ",J401902 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 30 Then     '予算当初　
                        UPDATE_SQL += ",J401903 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 31 Then     '２月補正　
                        UPDATE_SQL += ",J401904 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 32 Then     '決算　
                        UPDATE_SQL += ",J401905 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 33 Then     '決算-収入済額　
                        UPDATE_SQL += ",J401906 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 34 Then     '決算-翌年度繰越額　
                        UPDATE_SQL += ",J401907 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 35 Then     '決算-不在対策事業費　（総額）
                        UPDATE_SQL += ",J401908 =  " + reader("tb2_J0019").ToString()
                    End If
                    If reader("tb2_DIV") = 36 Then     '決算－児童クラブ　（総額）
                        ' For DIV 36 the statement now holds nine slot assignments, J401009
                        ' through J401909, ahead of the NULL rewrite.
                        UPDATE_SQL += ",J401909 =  " + reader("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    UPDATE_SQL = UPDATE_SQL.Substring(0, nullPos) & (UPDATE_SQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    '更新対象
                    UPDATE_SQL += " where NENDO = '" & reader("tb1_NENDO") & "'" & " and TCD = " & reader("tb1_TCD") & " and HCD = " & reader("tb1_HCD") & ";"


                    '更新実行

                    db.ExecuteSql(UPDATE_SQL, -1)


                End While
            End If

            ' Reached only after every row's UPDATE has run without an exception.
            isDataSet = True

        Catch ex As Exception
            ' Any failure in the SELECT, while building a row's statement, or in an UPDATE is
            ' rethrown. The new exception has the method name prefixed and keeps the original as
            ' its InnerException, so callers see an exception rather than a False result.
            Throw New Exception("J07046FS8 " + ex.Message, ex)

        Finally
            ' The reader is disposed whether the loop finished or threw. The Nothing check covers
            ' ExecuteSql2 failing before reader was assigned.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        '終了処理
        Return isDataSet

    End Function

End Class
