' Copies values from JISY08F31 into JISYFINP4 for one NENDO (gﾈﾝﾄﾞ) and one TCD (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).
' J07031FS8 runs one joined SELECT. For each joined row it builds and runs one UPDATE that writes
' that row's values into a single slot of every column group of the JISYFINP4 row with the same
' keys. DIV 28 through 36 choose slot 01 through 09. Source columns J0010–J0015 and J0017–J0019
' feed groups J4010nn–J4015nn and J4017nn–J4019nn. The reader stays open while the updates run and
' is disposed in Finally, and any failure is rethrown with the method name in front.
Imports TALBETRA.ClsCom
Imports TALBETRA.ClsFcom

Partial Public Class ClsPrtput

#Region "複写処理"
    '   *************************************************************************************************
    '//	機能          : J07031FS8:自己点検台帳を複写する
    '//
    '   *************************************************************************************************
    Function J07031FS8() As Boolean

        ' Holds the joined SELECT that drives the copy; it is built once, before the Try, and read
        ' only through OraReader.
        Dim strSQL As String
        ' Rebuilt from "UPDATE" for every reader row, so no SET item from one DIV can leak into
        ' the statement for the next.
        Dim strSQL_UPD As String
        '
        Dim OraReader As System.Data.Odbc.OdbcDataReader = Nothing
        '
        Dim flgSet As Boolean = False               'フラグ設定用

        ' Every column gets a tb1_ or tb2_ alias so the loop can fetch values by a name that is
        ' unique across both joined tables, even where the two tables share a column name such as
        ' NENDO or DIV-related keys.
        strSQL = "select "
        ' NENDO, TCD and HCD are the keys; the loop copies these three tb1 values into the
        ' UPDATE's WHERE clause, so each statement targets the JISYFINP4 row whose keys match the
        ' row that was read.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' Target columns follow the pattern J401, group digit, two-digit slot; for example,
        ' J401203 is group 2, slot 03. Each group lists slots 01 to 15.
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
        ' Group 1 begins here and repeats the same fifteen slots; later groups do the same.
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
        ' The list jumps from group 5 to group 7. This matches the tb2 columns below, which go
        ' from J0015 to J0017.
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
        ' DIV decides which slot the row's values land in. The nine tb2 value columns each supply
        ' one target group: J0010 goes to group 0, J0011 to group 1, and so on, with J0017–J0019
        ' feeding groups 7–9.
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
        ' tb1 is also the table the loop updates; it is read here only so that the key values come
        ' from rows that exist in it.
        strSQL = strSQL & " from JISYFINP4 as tb1"
        ' The inner join on all three keys means a tb1 row with no tb2 row for the same NENDO, TCD
        ' and HCD gives no result row and is left unchanged. A tb2 row with no tb1 row is skipped,
        ' because the loop only updates and never inserts.
        strSQL = strSQL & " inner join JISY08F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 28–36 are read. These nine values map one-to-one onto slots 01–09 in the If
        ' chains below; a DIV outside this range would match none of them.
        strSQL = strSQL & " where tb2.DIV between 28 and 36"
        ' gﾈﾝﾄﾞ is placed in quotes, with single quotes doubled so the literal stays intact.
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is placed without quotes and compared as a number. Both must hold the
        ' intended values before this method is called.
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come back in ascending DIV across all HCD values, so every DIV 28 update runs
        ' before any DIV 29 update, and so on up to DIV 36.
        strSQL = strSQL & " order by tb2.DIV;"
        '
        Try

            ' If this call throws, OraReader stays Nothing, and the Finally block skips disposal.
            ' If the query returns no rows, no UPDATE is issued and the method still returns True.
            OraReader = db.ExecuteSql2(strSQL, -1)
            '            
            If OraReader.HasRows = True Then

                ' Each row produces one UPDATE that fills one slot in all nine groups of the
                ' matching JISYFINP4 row. With DIV 28–36 all present for one key, that row is
                ' updated nine times, once per slot. The SET list starts by assigning NENDO its
                ' own value, so every later assignment can begin with a comma.
                While OraReader.Read
                    '
                    ' *** データ更新 ********************************************
                    '
                    strSQL_UPD = "UPDATE JISYFINP4 SET "
                    '
                    '
                    ' 年度
                    strSQL_UPD = strSQL_UPD + (" NENDO =  " & "'" + OraReader.Item("tb1_NENDO").ToString.Replace("'", "''") + "'")

                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401001 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 29 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401002 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 30 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401003 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 31 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401004 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 32 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401005 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 33 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401006 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 34 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401007 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 35 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401008 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 36 Then
                        '
                        strSQL_UPD = strSQL_UPD + (",J401009 =  " & "'" + OraReader.Item("tb2_J0010").ToString.Replace("'", "''") + "'")
                    End If
                    ' Marks where the unquoted numeric assignments start. Everything before this
                    ' point is excluded from the NULL rewrite below: the UPDATE head, the NENDO
                    ' item and the quoted J4010nn text. As a result, a text value that contains "=
                    ' ," is not altered, and a NULL text source stays as '' instead of becoming
                    ' NULL.
                    Dim nullPos As Integer = strSQL_UPD.Length
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' From here on, values are appended without quotes, so J0011–J0019 must
                        ' render as SQL numeric literals. The two spaces after "=" must stay,
                        ' because the NULL rewrite searches for exactly "=  ,".
                        strSQL_UPD = strSQL_UPD & ",J401101 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    ' Each of the nine groups tests DIV against all nine values, which is 81 tests
                    ' per row. A whole DIV in 28–36 matches exactly one test per group, so exactly
                    ' one assignment per group is appended.
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401102 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401103 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401104 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401105 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401106 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401107 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401108 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401109 =  " & OraReader.Item("tb2_J0011").ToString
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' For DIV 30 with J0012 = 5, this block appends ",J401203 =  5". The other
                        ' groups add J401103, J401303 and so on in the same way, always with slot
                        ' 03.
                        strSQL_UPD = strSQL_UPD & ",J401201 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401202 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401203 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401204 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401205 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401206 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401207 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401208 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401209 =  " & OraReader.Item("tb2_J0012").ToString
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' J0013 feeds group 3 under the same DIV-to-slot mapping; only the group
                        ' digit and the source column change from block to block.
                        strSQL_UPD = strSQL_UPD & ",J401301 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401302 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401303 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401304 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401305 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401306 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401307 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401308 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401309 =  " & OraReader.Item("tb2_J0013").ToString
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' J0014 feeds group 4. As in every numeric block, a NULL J0014 appends
                        ' ",J401404 =  " with nothing after it, for example, and the rewrite later
                        ' turns that into NULL.
                        strSQL_UPD = strSQL_UPD & ",J401401 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401402 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401403 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401404 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401405 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401406 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401407 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401408 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401409 =  " & OraReader.Item("tb2_J0014").ToString
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' J0015 feeds group 5 and ends the unbroken run of source columns; the
                        ' next block moves on to J0017 and group 7.
                        strSQL_UPD = strSQL_UPD & ",J401501 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401502 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401503 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401504 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401505 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401506 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401507 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401508 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401509 =  " & OraReader.Item("tb2_J0015").ToString
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' J0017 feeds group 7. Slot numbering stays the same as in the earlier
                        ' blocks, so DIV 28 still means slot 01 here.
                        strSQL_UPD = strSQL_UPD & ",J401701 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401702 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401703 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401704 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401705 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401706 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401707 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401708 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401709 =  " & OraReader.Item("tb2_J0017").ToString
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' J0018 feeds group 8 under the same mapping.
                        strSQL_UPD = strSQL_UPD & ",J401801 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401802 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401803 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401804 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401805 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401806 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401807 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401808 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401809 =  " & OraReader.Item("tb2_J0018").ToString
                    End If
                    '
                    If OraReader.Item("tb2_DIV") = 28 Then
                        ' J0019 gives the last assignment of the SET list. If J0019 is NULL, the
                        ' string ends with "=  " and no comma follows, which is why the rewrite
                        ' adds a comma before replacing and trims it afterwards.
                        strSQL_UPD = strSQL_UPD & ",J401901 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 29 Then
                        strSQL_UPD = strSQL_UPD & ",J401902 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 30 Then
                        strSQL_UPD = strSQL_UPD & ",J401903 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 31 Then
                        strSQL_UPD = strSQL_UPD & ",J401904 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 32 Then
                        strSQL_UPD = strSQL_UPD & ",J401905 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 33 Then
                        strSQL_UPD = strSQL_UPD & ",J401906 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 34 Then
                        strSQL_UPD = strSQL_UPD & ",J401907 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    If OraReader.Item("tb2_DIV") = 35 Then
                        strSQL_UPD = strSQL_UPD & ",J401908 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    ' Trace of the rewrite that follows, for DIV 36 with J0011 = 4 and J0019 NULL.
                    ' The tail after nullPos is ",J401109 =  4,…,J401909 =  ". One comma is
                    ' appended, then "=  ," becomes "=  NULL,", and TrimEnd removes the added
                    ' comma. The result is ",J401109 =  4,…,J401909 =  NULL".
                    If OraReader.Item("tb2_DIV") = 36 Then
                        strSQL_UPD = strSQL_UPD & ",J401909 =  " & OraReader.Item("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL_UPD = strSQL_UPD.Substring(0, nullPos) & (strSQL_UPD.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    '
                    strSQL_UPD = strSQL_UPD _
                                + (" where NENDO = " & "'" & OraReader.Item("tb1_NENDO").ToString.Replace("'", "''") & "'" _
                                & " and TCD = " & OraReader.Item("tb1_TCD") _
                                & " and HCD = " & OraReader.Item("tb1_HCD") _
                                & ";")

                    '
                    db.ExecuteSql(strSQL_UPD, -1)                                  'UPDATE
                    '

                End While

            End If
            '
            flgSet = True
            '
        Catch ex As Exception
            ' Wraps any failure from the query, the value conversions or an UPDATE. The method
            ' name goes in front of the message, and the original exception is kept as the inner
            ' exception. Because this path throws, a normal return always yields True. Updates
            ' that already ran before the failure are not undone by this method.
            Throw New Exception("J07031FS8 " + ex.Message, ex)

        Finally
            ' OraReader is Nothing when ExecuteSql2 threw, so this check avoids a second exception
            ' that would hide the first.
            If OraReader IsNot Nothing Then
                ' Runs on both the normal and the exception path, releasing the reader that stayed
                ' open while every UPDATE ran.
                OraReader.Dispose()                                 '後始末
            End If

        End Try

        '成功の場合
        J07031FS8 = flgSet

    End Function

#End Region

End Class
