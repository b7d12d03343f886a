' Copies per-division figures from JISY09F41 into the matching JISYFINP4 rows for one NENDO and
' one TCD. A single query joins the two tables on NENDO, TCD and HCD, limited to DIV 28 through
' 34. Each joined row becomes its own UPDATE of the JISYFINP4 row with those same three keys. DIV
' picks the column slot: 28 writes slot 01, 29 writes slot 02, and so on up to 34, which writes
' slot 07, in each of the J4010 to J4015 and J4017 to J4019 column groups. The filter comes from
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so both must hold the wanted values before the call.
Imports System.Data.Odbc
Partial Public Class ClsPrtput

    '芸術文化費（初等中等教育学校・中等教育学校）-学校数等___________________add start 2018.07.24
    Function J0804FS8() As Boolean
        ' Declared outside the Try so the Finally block can dispose it whatever fails later. It
        ' stays Nothing if ExecuteSql2 itself throws.
        Dim dr As OdbcDataReader = Nothing
        ' Set to True only after the read loop has finished without an exception.
        Dim result As Boolean = False
        Dim SQL As String

        ' Every selected column is aliased with its table prefix (tb1_ or tb2_), and the loop
        ' reads values by these alias names. Each tb1 group has fifteen slots, 01 to 15, but the
        ' loop writes only slots 01 to 07.
        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"

        ' Existing target values are fetched here, but the UPDATE below is built only from tb2
        ' values and tb1 keys.
        SQL = SQL & ",tb1.J401001 as tb1_J401001"
        SQL = SQL & ",tb1.J401002 as tb1_J401002"
        SQL = SQL & ",tb1.J401003 as tb1_J401003"
        SQL = SQL & ",tb1.J401004 as tb1_J401004"
        SQL = SQL & ",tb1.J401005 as tb1_J401005"
        SQL = SQL & ",tb1.J401006 as tb1_J401006"
        SQL = SQL & ",tb1.J401007 as tb1_J401007"
        SQL = SQL & ",tb1.J401008 as tb1_J401008"
        SQL = SQL & ",tb1.J401009 as tb1_J401009"
        SQL = SQL & ",tb1.J401010 as tb1_J401010"
        SQL = SQL & ",tb1.J401011 as tb1_J401011"
        SQL = SQL & ",tb1.J401012 as tb1_J401012"
        SQL = SQL & ",tb1.J401013 as tb1_J401013"
        SQL = SQL & ",tb1.J401014 as tb1_J401014"
        SQL = SQL & ",tb1.J401015 as tb1_J401015"

        SQL = SQL & ",tb1.J401101 as tb1_J401101"
        SQL = SQL & ",tb1.J401102 as tb1_J401102"
        SQL = SQL & ",tb1.J401103 as tb1_J401103"
        SQL = SQL & ",tb1.J401104 as tb1_J401104"
        SQL = SQL & ",tb1.J401105 as tb1_J401105"
        SQL = SQL & ",tb1.J401106 as tb1_J401106"
        SQL = SQL & ",tb1.J401107 as tb1_J401107"
        SQL = SQL & ",tb1.J401108 as tb1_J401108"
        SQL = SQL & ",tb1.J401109 as tb1_J401109"
        SQL = SQL & ",tb1.J401110 as tb1_J401110"
        SQL = SQL & ",tb1.J401111 as tb1_J401111"
        SQL = SQL & ",tb1.J401112 as tb1_J401112"
        SQL = SQL & ",tb1.J401113 as tb1_J401113"
        SQL = SQL & ",tb1.J401114 as tb1_J401114"
        SQL = SQL & ",tb1.J401115 as tb1_J401115"

        SQL = SQL & ",tb1.J401201 as tb1_J401201"
        SQL = SQL & ",tb1.J401202 as tb1_J401202"
        SQL = SQL & ",tb1.J401203 as tb1_J401203"
        SQL = SQL & ",tb1.J401204 as tb1_J401204"
        SQL = SQL & ",tb1.J401205 as tb1_J401205"
        SQL = SQL & ",tb1.J401206 as tb1_J401206"
        SQL = SQL & ",tb1.J401207 as tb1_J401207"
        SQL = SQL & ",tb1.J401208 as tb1_J401208"
        SQL = SQL & ",tb1.J401209 as tb1_J401209"
        SQL = SQL & ",tb1.J401210 as tb1_J401210"
        SQL = SQL & ",tb1.J401211 as tb1_J401211"
        SQL = SQL & ",tb1.J401212 as tb1_J401212"
        SQL = SQL & ",tb1.J401213 as tb1_J401213"
        SQL = SQL & ",tb1.J401214 as tb1_J401214"
        SQL = SQL & ",tb1.J401215 as tb1_J401215"

        SQL = SQL & ",tb1.J401301 as tb1_J401301"
        SQL = SQL & ",tb1.J401302 as tb1_J401302"
        SQL = SQL & ",tb1.J401303 as tb1_J401303"
        SQL = SQL & ",tb1.J401304 as tb1_J401304"
        SQL = SQL & ",tb1.J401305 as tb1_J401305"
        SQL = SQL & ",tb1.J401306 as tb1_J401306"
        SQL = SQL & ",tb1.J401307 as tb1_J401307"
        SQL = SQL & ",tb1.J401308 as tb1_J401308"
        SQL = SQL & ",tb1.J401309 as tb1_J401309"
        SQL = SQL & ",tb1.J401310 as tb1_J401310"
        SQL = SQL & ",tb1.J401311 as tb1_J401311"
        SQL = SQL & ",tb1.J401312 as tb1_J401312"
        SQL = SQL & ",tb1.J401313 as tb1_J401313"
        SQL = SQL & ",tb1.J401314 as tb1_J401314"
        SQL = SQL & ",tb1.J401315 as tb1_J401315"

        SQL = SQL & ",tb1.J401401 as tb1_J401401"
        SQL = SQL & ",tb1.J401402 as tb1_J401402"
        SQL = SQL & ",tb1.J401403 as tb1_J401403"
        SQL = SQL & ",tb1.J401404 as tb1_J401404"
        SQL = SQL & ",tb1.J401405 as tb1_J401405"
        SQL = SQL & ",tb1.J401406 as tb1_J401406"
        SQL = SQL & ",tb1.J401407 as tb1_J401407"
        SQL = SQL & ",tb1.J401408 as tb1_J401408"
        SQL = SQL & ",tb1.J401409 as tb1_J401409"
        SQL = SQL & ",tb1.J401410 as tb1_J401410"
        SQL = SQL & ",tb1.J401411 as tb1_J401411"
        SQL = SQL & ",tb1.J401412 as tb1_J401412"
        SQL = SQL & ",tb1.J401413 as tb1_J401413"
        SQL = SQL & ",tb1.J401414 as tb1_J401414"
        SQL = SQL & ",tb1.J401415 as tb1_J401415"

        SQL = SQL & ",tb1.J401501 as tb1_J401501"
        SQL = SQL & ",tb1.J401502 as tb1_J401502"
        SQL = SQL & ",tb1.J401503 as tb1_J401503"
        SQL = SQL & ",tb1.J401504 as tb1_J401504"
        SQL = SQL & ",tb1.J401505 as tb1_J401505"
        SQL = SQL & ",tb1.J401506 as tb1_J401506"
        SQL = SQL & ",tb1.J401507 as tb1_J401507"
        SQL = SQL & ",tb1.J401508 as tb1_J401508"
        SQL = SQL & ",tb1.J401509 as tb1_J401509"
        SQL = SQL & ",tb1.J401510 as tb1_J401510"
        SQL = SQL & ",tb1.J401511 as tb1_J401511"
        SQL = SQL & ",tb1.J401512 as tb1_J401512"
        SQL = SQL & ",tb1.J401513 as tb1_J401513"
        SQL = SQL & ",tb1.J401514 as tb1_J401514"
        SQL = SQL & ",tb1.J401515 as tb1_J401515"

        ' The tb1 groups jump from J4015 to J4017, matching the source columns below, which go
        ' from J0015 to J0017.
        SQL = SQL & ",tb1.J401701 as tb1_J401701"
        SQL = SQL & ",tb1.J401702 as tb1_J401702"
        SQL = SQL & ",tb1.J401703 as tb1_J401703"
        SQL = SQL & ",tb1.J401704 as tb1_J401704"
        SQL = SQL & ",tb1.J401705 as tb1_J401705"
        SQL = SQL & ",tb1.J401706 as tb1_J401706"
        SQL = SQL & ",tb1.J401707 as tb1_J401707"
        SQL = SQL & ",tb1.J401708 as tb1_J401708"
        SQL = SQL & ",tb1.J401709 as tb1_J401709"
        SQL = SQL & ",tb1.J401710 as tb1_J401710"
        SQL = SQL & ",tb1.J401711 as tb1_J401711"
        SQL = SQL & ",tb1.J401712 as tb1_J401712"
        SQL = SQL & ",tb1.J401713 as tb1_J401713"
        SQL = SQL & ",tb1.J401714 as tb1_J401714"
        SQL = SQL & ",tb1.J401715 as tb1_J401715"

        SQL = SQL & ",tb1.J401801 as tb1_J401801"
        SQL = SQL & ",tb1.J401802 as tb1_J401802"
        SQL = SQL & ",tb1.J401803 as tb1_J401803"
        SQL = SQL & ",tb1.J401804 as tb1_J401804"
        SQL = SQL & ",tb1.J401805 as tb1_J401805"
        SQL = SQL & ",tb1.J401806 as tb1_J401806"
        SQL = SQL & ",tb1.J401807 as tb1_J401807"
        SQL = SQL & ",tb1.J401808 as tb1_J401808"
        SQL = SQL & ",tb1.J401809 as tb1_J401809"
        SQL = SQL & ",tb1.J401810 as tb1_J401810"
        SQL = SQL & ",tb1.J401811 as tb1_J401811"
        SQL = SQL & ",tb1.J401812 as tb1_J401812"
        SQL = SQL & ",tb1.J401813 as tb1_J401813"
        SQL = SQL & ",tb1.J401814 as tb1_J401814"
        SQL = SQL & ",tb1.J401815 as tb1_J401815"

        SQL = SQL & ",tb1.J401901 as tb1_J401901"
        SQL = SQL & ",tb1.J401902 as tb1_J401902"
        SQL = SQL & ",tb1.J401903 as tb1_J401903"
        SQL = SQL & ",tb1.J401904 as tb1_J401904"
        SQL = SQL & ",tb1.J401905 as tb1_J401905"
        SQL = SQL & ",tb1.J401906 as tb1_J401906"
        SQL = SQL & ",tb1.J401907 as tb1_J401907"
        SQL = SQL & ",tb1.J401908 as tb1_J401908"
        SQL = SQL & ",tb1.J401909 as tb1_J401909"
        SQL = SQL & ",tb1.J401910 as tb1_J401910"
        SQL = SQL & ",tb1.J401911 as tb1_J401911"
        SQL = SQL & ",tb1.J401912 as tb1_J401912"
        SQL = SQL & ",tb1.J401913 as tb1_J401913"
        SQL = SQL & ",tb1.J401914 as tb1_J401914"
        SQL = SQL & ",tb1.J401915 as tb1_J401915"

        ' DIV chooses the slot number. J0010 through J0019 are the values copied, each one into
        ' the J401x group with the same last digit.
        SQL = SQL & ",tb2.DIV as tb2_DIV"
        SQL = SQL & ",tb2.J0010 as tb2_J0010"
        SQL = SQL & ",tb2.J0011 as tb2_J0011"
        SQL = SQL & ",tb2.J0012 as tb2_J0012"
        SQL = SQL & ",tb2.J0013 as tb2_J0013"
        SQL = SQL & ",tb2.J0014 as tb2_J0014"
        SQL = SQL & ",tb2.J0015 as tb2_J0015"
        SQL = SQL & ",tb2.J0017 as tb2_J0017"
        SQL = SQL & ",tb2.J0018 as tb2_J0018"
        SQL = SQL & ",tb2.J0019 as tb2_J0019"

        ' JISYFINP4 is both where the row keys come from and the table the UPDATE statements write
        ' back to.
        SQL = SQL & " from JISYFINP4 as tb1"
        ' Because this is an inner join, a JISYFINP4 row with no JISY09F41 row under the same
        ' NENDO, TCD and HCD is left untouched. A target row with several DIV rows gets one update
        ' per DIV, and each update writes a different slot.
        SQL = SQL & " inner join JISY09F41 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This range is exactly the seven DIV values the loop maps, so every fetched row sets one
        ' slot in each column group.
        SQL = SQL & " where tb2.DIV between 28 and 34"
        ' NENDO is compared as quoted text and TCD as a bare number, both pasted in from the
        ' globals. For example, a code of 13 gives "tb1.TCD = 13". Ordering by DIV fixes the
        ' update order. If one key triple has two rows with the same DIV, the one written last
        ' keeps its values.
        SQL = SQL & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' Reads the query result through this reader. When HasRows is false the loop is
            ' skipped and the function still returns True.
            dr = db.ExecuteSql2(SQL, -1)
            If dr.HasRows Then
                'レコードが取得できた場合
                While dr.Read
                    ' Builds one UPDATE per fetched row. Since DIV matches only one of the seven
                    ' tests in each group, every statement sets exactly one slot per group.
                    Dim updSql As String
                    updSql = "UPDATE JISYFINP4 SET "
                    ' Setting NENDO to its own value gives the SET list a first item. That lets
                    ' every later assignment start with a comma, whichever DIV matched.
                    updSql += " NENDO =  " & "'" + dr("tb1_NENDO") + "'"

                    ' The text slot, J0010, is written quoted, with each single quote doubled so
                    ' that an apostrophe stays part of the value. DIV 28 writes J401001 and DIV 34
                    ' writes J401007.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted numeric assignments begin. After the last
                    ' group, the text from this point gets a comma added, every "=  ," becomes "=
                    ' NULL," and the added comma is trimmed off. For example, DIV 30 with an empty
                    ' J0011 and a J0012 of 5 gives ",J401103 =  ,J401203 =  5", which becomes
                    ' ",J401103 =  NULL,J401203 =  5". Starting after the text slot means a J0010
                    ' value that happens to contain "=  ," is never rewritten.
                    Dim nullPos As Integer = updSql.Length
                    ' Numeric values are pasted in unquoted through ToString, so the statement
                    ' stays valid only if each source value renders as a SQL number or as empty
                    ' text, which the NULL pass then handles.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401107 =  " & dr("tb2_J0011").ToString
                    End If

                    ' J0012 uses the same DIV-to-slot mapping in the J4012 group, so DIV 31 writes
                    ' J401204.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401207 =  " & dr("tb2_J0012").ToString
                    End If

                    ' J0013 goes to the J4013 group, so DIV 33 writes J401306.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401307 =  " & dr("tb2_J0013").ToString
                    End If

                    ' J0014 goes to the J4014 group, so DIV 29 writes J401402.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401407 =  " & dr("tb2_J0014").ToString
                    End If

                    ' J0015 goes to the J4015 group, so DIV 32 writes J401505.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401507 =  " & dr("tb2_J0015").ToString
                    End If

                    ' No J0016 value is copied. The mapping resumes with J0017 in the J4017 group,
                    ' so DIV 28 writes J401701.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401707 =  " & dr("tb2_J0017").ToString
                    End If

                    ' J0018 goes to the J4018 group, so DIV 34 writes J401807.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401807 =  " & dr("tb2_J0018").ToString
                    End If

                    ' The J4019 assignment is the last item in the SET list. This is why the NULL
                    ' pass adds a comma first: without it, an empty J401907 would end in "=  "
                    ' with no comma to match.
                    If dr("tb2_DIV") = 28 Then
                        updSql += ",J401901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        updSql += ",J401902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        updSql += ",J401903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 31 Then
                        updSql += ",J401904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 32 Then
                        updSql += ",J401905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 33 Then
                        updSql += ",J401906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 34 Then
                        updSql += ",J401907 =  " & dr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    updSql = updSql.Substring(0, nullPos) & (updSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    '終端
                    updSql += " where NENDO = " & "'" & dr("tb1_NENDO") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' The where clause targets the row by the tb1 NENDO, TCD and HCD of the
                    ' current row, with TCD and HCD unquoted. Each statement runs while the reader
                    ' is still open. If one update fails, the loop stops, and the rows already
                    ' updated stay changed.
                    db.ExecuteSql(updSql, -1)
                End While

            End If

            ' Reached only after every fetched row has been written, or when the query returned no
            ' rows.
            result = True

        Catch ex As Exception
            ' Adds the method name to the front of the message and keeps the original exception as
            ' InnerException, so the failing step can still be traced.
            Throw New Exception("J0804FS8 " & ex.Message, ex)
        Finally
            ' Disposes the reader on success and on failure alike. The Nothing check covers the
            ' case where ExecuteSql2 threw before a reader was assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Returns True whenever execution gets here, because every failure has already left the
        ' function through the Throw.
        Return (result)
    End Function
End Class
