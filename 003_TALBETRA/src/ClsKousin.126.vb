' Clears the stored result columns of table JISY07001 for rows chosen by a year, a TCD and either
' one HCD or every HCD flagged in the master table. One select is assembled from three class-level
' values and the gikbn1 argument, run through the shared db object, and its reader is walked row
' by row. Each row gets a fresh UPDATE keyed only by its PKSEQ, setting text groups to an empty
' string and numeric groups to 0 on both the J1 and J2 sides. The class-level values must hold the
' wanted year, TCD and HCD before the call; nothing here sets or checks them.
Partial Public Class ClsKousin
#Region "変数定義"

#End Region

    ''' <summary>
    ''' Resets the result columns of JISY07001 for one NENDO and TCD. With gikbn1 = 0 it covers a
    ''' single HCD; with gikbn1 = 1 it covers every HCD whose insurer master row has SEL = 1. Any
    ''' other gikbn1 value matches no rows, so nothing changes and True is still returned.
    ''' </summary>
    Public Function J06004更CL1(gikbn1 As Integer) As Boolean
        ' Declared before the Try rather than inside it, because the Finally block is a separate
        ' scope and must still be able to reach the reader to dispose it.
        Dim DR As Odbc.OdbcDataReader = Nothing
        ' The function either returns True or throws. Failures reach the caller as the wrapped
        ' exception, never as a False result.
        J06004更CL1 = False
        ' Holds the whole select text, built by plain concatenation one column at a time and
        ' finished with the filter before anything is sent to the database. In that filter the
        ' year field is wrapped in quotes and written as a string literal, while the TCD and HCD
        ' fields and gikbn1 are inserted bare as numbers.
        Dim SqlStr As String
        ' Holds one UPDATE statement at a time. It is reassigned at the start of every loop pass,
        ' so no text from the previous row carries into the next statement.
        Dim WkUpdate As String

        ' The select list holds the seven key columns plus the same 240 result columns the update
        ' resets, 247 in all. Each result group is a code followed by suffixes 01 to 15.
        SqlStr = "select "
            'J07001
            SqlStr = SqlStr & " tb1.PKSEQ as tb1_PKSEQ"
            ' Each alias is the column name with a tb1_ prefix, and that prefixed name is what the
            ' reader must use. The loop looks up tb1_PKSEQ, so the alias built just above has to
            ' stay in step with the key read at the end of each pass.
            SqlStr = SqlStr & ",tb1.NENDO as tb1_NENDO"
            SqlStr = SqlStr & ",tb1.TUKI as tb1_TUKI"
            ' TCD and HCD here are the same table columns the filter and the correlated master
            ' subquery match on, so a row returned by the reader always carries the TCD that was
            ' asked for.
            SqlStr = SqlStr & ",tb1.TCD as tb1_TCD"
            SqlStr = SqlStr & ",tb1.HCD as tb1_HCD"
            SqlStr = SqlStr & ",tb1.DIV as tb1_DIV"
            SqlStr = SqlStr & ",tb1.CHKKEY as tb1_CHKKEY"
            ' The result columns start here, with J100101 as the eighth column of the select after
            ' the seven key columns. Their order matches the SET list of the UPDATE group by
            ' group: J1001, J1002, J1003, J1004, J1040, J1041, J1044, J1045, then the same eight
            ' codes on the J2 side.
            SqlStr = SqlStr & ",tb1.J100101 as tb1_J100101"
            SqlStr = SqlStr & ",tb1.J100102 as tb1_J100102"
            SqlStr = SqlStr & ",tb1.J100103 as tb1_J100103"
            SqlStr = SqlStr & ",tb1.J100104 as tb1_J100104"
            SqlStr = SqlStr & ",tb1.J100105 as tb1_J100105"
            SqlStr = SqlStr & ",tb1.J100106 as tb1_J100106"
            SqlStr = SqlStr & ",tb1.J100107 as tb1_J100107"
            SqlStr = SqlStr & ",tb1.J100108 as tb1_J100108"
            SqlStr = SqlStr & ",tb1.J100109 as tb1_J100109"
            SqlStr = SqlStr & ",tb1.J100110 as tb1_J100110"
            SqlStr = SqlStr & ",tb1.J100111 as tb1_J100111"
            SqlStr = SqlStr & ",tb1.J100112 as tb1_J100112"
            SqlStr = SqlStr & ",tb1.J100113 as tb1_J100113"
            SqlStr = SqlStr & ",tb1.J100114 as tb1_J100114"
            SqlStr = SqlStr & ",tb1.J100115 as tb1_J100115"
            ' Second J1 group. Like J1001, the update clears it to an empty string, so the routine
            ' handles it as text.
            SqlStr = SqlStr & ",tb1.J100201 as tb1_J100201"
            SqlStr = SqlStr & ",tb1.J100202 as tb1_J100202"
            SqlStr = SqlStr & ",tb1.J100203 as tb1_J100203"
            SqlStr = SqlStr & ",tb1.J100204 as tb1_J100204"
            SqlStr = SqlStr & ",tb1.J100205 as tb1_J100205"
            SqlStr = SqlStr & ",tb1.J100206 as tb1_J100206"
            SqlStr = SqlStr & ",tb1.J100207 as tb1_J100207"
            SqlStr = SqlStr & ",tb1.J100208 as tb1_J100208"
            SqlStr = SqlStr & ",tb1.J100209 as tb1_J100209"
            SqlStr = SqlStr & ",tb1.J100210 as tb1_J100210"
            SqlStr = SqlStr & ",tb1.J100211 as tb1_J100211"
            SqlStr = SqlStr & ",tb1.J100212 as tb1_J100212"
            SqlStr = SqlStr & ",tb1.J100213 as tb1_J100213"
            SqlStr = SqlStr & ",tb1.J100214 as tb1_J100214"
            SqlStr = SqlStr & ",tb1.J100215 as tb1_J100215"
            ' Third J1 group, also cleared to an empty string later. It sits at select positions
            ' 38 to 52, counting the seven key columns first.
            SqlStr = SqlStr & ",tb1.J100301 as tb1_J100301"
            SqlStr = SqlStr & ",tb1.J100302 as tb1_J100302"
            SqlStr = SqlStr & ",tb1.J100303 as tb1_J100303"
            SqlStr = SqlStr & ",tb1.J100304 as tb1_J100304"
            SqlStr = SqlStr & ",tb1.J100305 as tb1_J100305"
            SqlStr = SqlStr & ",tb1.J100306 as tb1_J100306"
            SqlStr = SqlStr & ",tb1.J100307 as tb1_J100307"
            SqlStr = SqlStr & ",tb1.J100308 as tb1_J100308"
            SqlStr = SqlStr & ",tb1.J100309 as tb1_J100309"
            SqlStr = SqlStr & ",tb1.J100310 as tb1_J100310"
            SqlStr = SqlStr & ",tb1.J100311 as tb1_J100311"
            SqlStr = SqlStr & ",tb1.J100312 as tb1_J100312"
            SqlStr = SqlStr & ",tb1.J100313 as tb1_J100313"
            SqlStr = SqlStr & ",tb1.J100314 as tb1_J100314"
            SqlStr = SqlStr & ",tb1.J100315 as tb1_J100315"
            ' Fourth J1 group, text as well. Together with the three above it forms 60 of the 75
            ' J1 text columns.
            SqlStr = SqlStr & ",tb1.J100401 as tb1_J100401"
            SqlStr = SqlStr & ",tb1.J100402 as tb1_J100402"
            SqlStr = SqlStr & ",tb1.J100403 as tb1_J100403"
            SqlStr = SqlStr & ",tb1.J100404 as tb1_J100404"
            SqlStr = SqlStr & ",tb1.J100405 as tb1_J100405"
            SqlStr = SqlStr & ",tb1.J100406 as tb1_J100406"
            SqlStr = SqlStr & ",tb1.J100407 as tb1_J100407"
            SqlStr = SqlStr & ",tb1.J100408 as tb1_J100408"
            SqlStr = SqlStr & ",tb1.J100409 as tb1_J100409"
            SqlStr = SqlStr & ",tb1.J100410 as tb1_J100410"
            SqlStr = SqlStr & ",tb1.J100411 as tb1_J100411"
            SqlStr = SqlStr & ",tb1.J100412 as tb1_J100412"
            SqlStr = SqlStr & ",tb1.J100413 as tb1_J100413"
            SqlStr = SqlStr & ",tb1.J100414 as tb1_J100414"
            SqlStr = SqlStr & ",tb1.J100415 as tb1_J100415"
            ' J1040 is the last text group on the J1 side. It shares the J104 prefix with the
            ' three numeric groups that follow, so the split between '' and 0 falls inside that
            ' prefix, not between prefixes.
            SqlStr = SqlStr & ",tb1.J104001 as tb1_J104001"
            SqlStr = SqlStr & ",tb1.J104002 as tb1_J104002"
            SqlStr = SqlStr & ",tb1.J104003 as tb1_J104003"
            SqlStr = SqlStr & ",tb1.J104004 as tb1_J104004"
            SqlStr = SqlStr & ",tb1.J104005 as tb1_J104005"
            SqlStr = SqlStr & ",tb1.J104006 as tb1_J104006"
            SqlStr = SqlStr & ",tb1.J104007 as tb1_J104007"
            SqlStr = SqlStr & ",tb1.J104008 as tb1_J104008"
            SqlStr = SqlStr & ",tb1.J104009 as tb1_J104009"
            SqlStr = SqlStr & ",tb1.J104010 as tb1_J104010"
            SqlStr = SqlStr & ",tb1.J104011 as tb1_J104011"
            SqlStr = SqlStr & ",tb1.J104012 as tb1_J104012"
            SqlStr = SqlStr & ",tb1.J104013 as tb1_J104013"
            SqlStr = SqlStr & ",tb1.J104014 as tb1_J104014"
            SqlStr = SqlStr & ",tb1.J104015 as tb1_J104015"
            ' From J1041 on, the J1 groups are numeric and the update writes 0 into them instead
            ' of an empty string.
            SqlStr = SqlStr & ",tb1.J104101 as tb1_J104101"
            SqlStr = SqlStr & ",tb1.J104102 as tb1_J104102"
            SqlStr = SqlStr & ",tb1.J104103 as tb1_J104103"
            SqlStr = SqlStr & ",tb1.J104104 as tb1_J104104"
            SqlStr = SqlStr & ",tb1.J104105 as tb1_J104105"
            SqlStr = SqlStr & ",tb1.J104106 as tb1_J104106"
            SqlStr = SqlStr & ",tb1.J104107 as tb1_J104107"
            SqlStr = SqlStr & ",tb1.J104108 as tb1_J104108"
            SqlStr = SqlStr & ",tb1.J104109 as tb1_J104109"
            SqlStr = SqlStr & ",tb1.J104110 as tb1_J104110"
            SqlStr = SqlStr & ",tb1.J104111 as tb1_J104111"
            SqlStr = SqlStr & ",tb1.J104112 as tb1_J104112"
            SqlStr = SqlStr & ",tb1.J104113 as tb1_J104113"
            SqlStr = SqlStr & ",tb1.J104114 as tb1_J104114"
            SqlStr = SqlStr & ",tb1.J104115 as tb1_J104115"
            ' The codes jump from J1041 to J1044. No J1042 or J1043 columns appear in either
            ' statement, so this routine leaves any such columns untouched.
            SqlStr = SqlStr & ",tb1.J104401 as tb1_J104401"
            SqlStr = SqlStr & ",tb1.J104402 as tb1_J104402"
            SqlStr = SqlStr & ",tb1.J104403 as tb1_J104403"
            SqlStr = SqlStr & ",tb1.J104404 as tb1_J104404"
            SqlStr = SqlStr & ",tb1.J104405 as tb1_J104405"
            SqlStr = SqlStr & ",tb1.J104406 as tb1_J104406"
            SqlStr = SqlStr & ",tb1.J104407 as tb1_J104407"
            SqlStr = SqlStr & ",tb1.J104408 as tb1_J104408"
            SqlStr = SqlStr & ",tb1.J104409 as tb1_J104409"
            SqlStr = SqlStr & ",tb1.J104410 as tb1_J104410"
            SqlStr = SqlStr & ",tb1.J104411 as tb1_J104411"
            SqlStr = SqlStr & ",tb1.J104412 as tb1_J104412"
            SqlStr = SqlStr & ",tb1.J104413 as tb1_J104413"
            SqlStr = SqlStr & ",tb1.J104414 as tb1_J104414"
            SqlStr = SqlStr & ",tb1.J104415 as tb1_J104415"
            ' J1045 ends the J1 side. At this point the select holds 7 keys plus 8 groups of 15,
            ' that is 127 columns.
            SqlStr = SqlStr & ",tb1.J104501 as tb1_J104501"
            SqlStr = SqlStr & ",tb1.J104502 as tb1_J104502"
            SqlStr = SqlStr & ",tb1.J104503 as tb1_J104503"
            SqlStr = SqlStr & ",tb1.J104504 as tb1_J104504"
            SqlStr = SqlStr & ",tb1.J104505 as tb1_J104505"
            SqlStr = SqlStr & ",tb1.J104506 as tb1_J104506"
            SqlStr = SqlStr & ",tb1.J104507 as tb1_J104507"
            SqlStr = SqlStr & ",tb1.J104508 as tb1_J104508"
            SqlStr = SqlStr & ",tb1.J104509 as tb1_J104509"
            SqlStr = SqlStr & ",tb1.J104510 as tb1_J104510"
            SqlStr = SqlStr & ",tb1.J104511 as tb1_J104511"
            SqlStr = SqlStr & ",tb1.J104512 as tb1_J104512"
            SqlStr = SqlStr & ",tb1.J104513 as tb1_J104513"
            SqlStr = SqlStr & ",tb1.J104514 as tb1_J104514"
            SqlStr = SqlStr & ",tb1.J104515 as tb1_J104515"
            ' The J2 side begins and repeats the J1 layout exactly: J2001 to J2004 and J2040 as
            ' text, J2041, J2044 and J2045 as numbers.
            SqlStr = SqlStr & ",tb1.J200101 as tb1_J200101"
            SqlStr = SqlStr & ",tb1.J200102 as tb1_J200102"
            SqlStr = SqlStr & ",tb1.J200103 as tb1_J200103"
            SqlStr = SqlStr & ",tb1.J200104 as tb1_J200104"
            SqlStr = SqlStr & ",tb1.J200105 as tb1_J200105"
            SqlStr = SqlStr & ",tb1.J200106 as tb1_J200106"
            SqlStr = SqlStr & ",tb1.J200107 as tb1_J200107"
            SqlStr = SqlStr & ",tb1.J200108 as tb1_J200108"
            SqlStr = SqlStr & ",tb1.J200109 as tb1_J200109"
            SqlStr = SqlStr & ",tb1.J200110 as tb1_J200110"
            SqlStr = SqlStr & ",tb1.J200111 as tb1_J200111"
            SqlStr = SqlStr & ",tb1.J200112 as tb1_J200112"
            SqlStr = SqlStr & ",tb1.J200113 as tb1_J200113"
            SqlStr = SqlStr & ",tb1.J200114 as tb1_J200114"
            SqlStr = SqlStr & ",tb1.J200115 as tb1_J200115"
            ' Second J2 group, text. Its position in the select is 15 columns after the matching
            ' J1002 group shifted by 120, as every J2 column is.
            SqlStr = SqlStr & ",tb1.J200201 as tb1_J200201"
            SqlStr = SqlStr & ",tb1.J200202 as tb1_J200202"
            SqlStr = SqlStr & ",tb1.J200203 as tb1_J200203"
            SqlStr = SqlStr & ",tb1.J200204 as tb1_J200204"
            SqlStr = SqlStr & ",tb1.J200205 as tb1_J200205"
            SqlStr = SqlStr & ",tb1.J200206 as tb1_J200206"
            SqlStr = SqlStr & ",tb1.J200207 as tb1_J200207"
            SqlStr = SqlStr & ",tb1.J200208 as tb1_J200208"
            SqlStr = SqlStr & ",tb1.J200209 as tb1_J200209"
            SqlStr = SqlStr & ",tb1.J200210 as tb1_J200210"
            SqlStr = SqlStr & ",tb1.J200211 as tb1_J200211"
            SqlStr = SqlStr & ",tb1.J200212 as tb1_J200212"
            SqlStr = SqlStr & ",tb1.J200213 as tb1_J200213"
            SqlStr = SqlStr & ",tb1.J200214 as tb1_J200214"
            SqlStr = SqlStr & ",tb1.J200215 as tb1_J200215"
            ' Third J2 group, text, cleared to an empty string in the update like J1003.
            SqlStr = SqlStr & ",tb1.J200301 as tb1_J200301"
            SqlStr = SqlStr & ",tb1.J200302 as tb1_J200302"
            SqlStr = SqlStr & ",tb1.J200303 as tb1_J200303"
            SqlStr = SqlStr & ",tb1.J200304 as tb1_J200304"
            SqlStr = SqlStr & ",tb1.J200305 as tb1_J200305"
            SqlStr = SqlStr & ",tb1.J200306 as tb1_J200306"
            SqlStr = SqlStr & ",tb1.J200307 as tb1_J200307"
            SqlStr = SqlStr & ",tb1.J200308 as tb1_J200308"
            SqlStr = SqlStr & ",tb1.J200309 as tb1_J200309"
            SqlStr = SqlStr & ",tb1.J200310 as tb1_J200310"
            SqlStr = SqlStr & ",tb1.J200311 as tb1_J200311"
            SqlStr = SqlStr & ",tb1.J200312 as tb1_J200312"
            SqlStr = SqlStr & ",tb1.J200313 as tb1_J200313"
            SqlStr = SqlStr & ",tb1.J200314 as tb1_J200314"
            SqlStr = SqlStr & ",tb1.J200315 as tb1_J200315"
            ' Fourth J2 group, text, mirroring J1004.
            SqlStr = SqlStr & ",tb1.J200401 as tb1_J200401"
            SqlStr = SqlStr & ",tb1.J200402 as tb1_J200402"
            SqlStr = SqlStr & ",tb1.J200403 as tb1_J200403"
            SqlStr = SqlStr & ",tb1.J200404 as tb1_J200404"
            SqlStr = SqlStr & ",tb1.J200405 as tb1_J200405"
            SqlStr = SqlStr & ",tb1.J200406 as tb1_J200406"
            SqlStr = SqlStr & ",tb1.J200407 as tb1_J200407"
            SqlStr = SqlStr & ",tb1.J200408 as tb1_J200408"
            SqlStr = SqlStr & ",tb1.J200409 as tb1_J200409"
            SqlStr = SqlStr & ",tb1.J200410 as tb1_J200410"
            SqlStr = SqlStr & ",tb1.J200411 as tb1_J200411"
            SqlStr = SqlStr & ",tb1.J200412 as tb1_J200412"
            SqlStr = SqlStr & ",tb1.J200413 as tb1_J200413"
            SqlStr = SqlStr & ",tb1.J200414 as tb1_J200414"
            SqlStr = SqlStr & ",tb1.J200415 as tb1_J200415"
            ' J2040, like J1040, belongs to the text part even though the J204 prefix continues
            ' into the numeric groups that follow.
            SqlStr = SqlStr & ",tb1.J204001 as tb1_J204001"
            SqlStr = SqlStr & ",tb1.J204002 as tb1_J204002"
            SqlStr = SqlStr & ",tb1.J204003 as tb1_J204003"
            SqlStr = SqlStr & ",tb1.J204004 as tb1_J204004"
            SqlStr = SqlStr & ",tb1.J204005 as tb1_J204005"
            SqlStr = SqlStr & ",tb1.J204006 as tb1_J204006"
            SqlStr = SqlStr & ",tb1.J204007 as tb1_J204007"
            SqlStr = SqlStr & ",tb1.J204008 as tb1_J204008"
            SqlStr = SqlStr & ",tb1.J204009 as tb1_J204009"
            SqlStr = SqlStr & ",tb1.J204010 as tb1_J204010"
            SqlStr = SqlStr & ",tb1.J204011 as tb1_J204011"
            SqlStr = SqlStr & ",tb1.J204012 as tb1_J204012"
            SqlStr = SqlStr & ",tb1.J204013 as tb1_J204013"
            SqlStr = SqlStr & ",tb1.J204014 as tb1_J204014"
            SqlStr = SqlStr & ",tb1.J204015 as tb1_J204015"
            ' J2041 opens the numeric part of the J2 side; these columns receive 0 in the update.
            SqlStr = SqlStr & ",tb1.J204101 as tb1_J204101"
            SqlStr = SqlStr & ",tb1.J204102 as tb1_J204102"
            SqlStr = SqlStr & ",tb1.J204103 as tb1_J204103"
            SqlStr = SqlStr & ",tb1.J204104 as tb1_J204104"
            SqlStr = SqlStr & ",tb1.J204105 as tb1_J204105"
            SqlStr = SqlStr & ",tb1.J204106 as tb1_J204106"
            SqlStr = SqlStr & ",tb1.J204107 as tb1_J204107"
            SqlStr = SqlStr & ",tb1.J204108 as tb1_J204108"
            SqlStr = SqlStr & ",tb1.J204109 as tb1_J204109"
            SqlStr = SqlStr & ",tb1.J204110 as tb1_J204110"
            SqlStr = SqlStr & ",tb1.J204111 as tb1_J204111"
            SqlStr = SqlStr & ",tb1.J204112 as tb1_J204112"
            SqlStr = SqlStr & ",tb1.J204113 as tb1_J204113"
            SqlStr = SqlStr & ",tb1.J204114 as tb1_J204114"
            SqlStr = SqlStr & ",tb1.J204115 as tb1_J204115"
            ' J2044 follows J2041 directly, with the same gap as on the J1 side: no J2042 or J2043
            ' columns are selected or reset.
            SqlStr = SqlStr & ",tb1.J204401 as tb1_J204401"
            SqlStr = SqlStr & ",tb1.J204402 as tb1_J204402"
            SqlStr = SqlStr & ",tb1.J204403 as tb1_J204403"
            SqlStr = SqlStr & ",tb1.J204404 as tb1_J204404"
            SqlStr = SqlStr & ",tb1.J204405 as tb1_J204405"
            SqlStr = SqlStr & ",tb1.J204406 as tb1_J204406"
            SqlStr = SqlStr & ",tb1.J204407 as tb1_J204407"
            SqlStr = SqlStr & ",tb1.J204408 as tb1_J204408"
            SqlStr = SqlStr & ",tb1.J204409 as tb1_J204409"
            SqlStr = SqlStr & ",tb1.J204410 as tb1_J204410"
            SqlStr = SqlStr & ",tb1.J204411 as tb1_J204411"
            SqlStr = SqlStr & ",tb1.J204412 as tb1_J204412"
            SqlStr = SqlStr & ",tb1.J204413 as tb1_J204413"
            SqlStr = SqlStr & ",tb1.J204414 as tb1_J204414"
            SqlStr = SqlStr & ",tb1.J204415 as tb1_J204415"
            ' J2045 is the last group. Its final column, J204515, is column 247 of the select.
            SqlStr = SqlStr & ",tb1.J204501 as tb1_J204501"
            SqlStr = SqlStr & ",tb1.J204502 as tb1_J204502"
            SqlStr = SqlStr & ",tb1.J204503 as tb1_J204503"
            SqlStr = SqlStr & ",tb1.J204504 as tb1_J204504"
            SqlStr = SqlStr & ",tb1.J204505 as tb1_J204505"
            SqlStr = SqlStr & ",tb1.J204506 as tb1_J204506"
            SqlStr = SqlStr & ",tb1.J204507 as tb1_J204507"
            SqlStr = SqlStr & ",tb1.J204508 as tb1_J204508"
            SqlStr = SqlStr & ",tb1.J204509 as tb1_J204509"
            SqlStr = SqlStr & ",tb1.J204510 as tb1_J204510"
            SqlStr = SqlStr & ",tb1.J204511 as tb1_J204511"
            SqlStr = SqlStr & ",tb1.J204512 as tb1_J204512"
            SqlStr = SqlStr & ",tb1.J204513 as tb1_J204513"
            SqlStr = SqlStr & ",tb1.J204514 as tb1_J204514"
            ' Every entry after the first starts with its own comma, so the list needs no trimming
            ' before the from clause; any entry appended here must follow the same pattern.
            SqlStr = SqlStr & ",tb1.J204515 as tb1_J204515"
        ' The alias tb1 is what the correlated subquery in the filter refers to, so it cannot be
        ' renamed here alone. The HCD range and DIV tests sit outside the or, so both branches
        ' obey them; the literals 001, 299 and 03 are plain numbers 1, 299 and 3. With TCD 13, HCD
        ' 350 and gikbn1 0, nothing matches because 350 is out of range. In the master branch a
        ' missing master row gives a null SEL, the comparison is not true, and that row is
        ' skipped; the subquery must return at most one row per TCD and HCD pair.
        SqlStr = SqlStr & " from JISY07001 as tb1"
        ' gikbn1 is inlined as a literal, so the branch is chosen by a constant comparison inside
        ' the SQL. With gikbn1 = 0, "0 = 0" is true and "0= 1" is false, so only rows whose HCD
        ' equals the field can match. With gikbn1 = 1, only the master-flag branch can match.
        SqlStr = SqlStr & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD)  = 1 " _
                        & " and   " & gikbn1.ToString & "= 1)) " _
                        & " and  tb1.HCD between 001 and 299 " _
                        & " and  tb1.DIV = 03 "

        ' Building the SQL sits outside the Try, so only running the select, reading rows and
        ' running the updates are covered by the wrapping Catch and by the Finally.
        Try
            ' If ExecuteSql2 throws, DR stays Nothing. The check in Finally relies on that.
            DR = db.ExecuteSql2(SqlStr) '  Select文実行
            ' An empty selection skips the loop and still reaches the True result. Zero matching
            ' rows is treated as success, not as an error.
            If DR.HasRows Then
                ' Updates run while the reader is still open, one statement per selected row. If
                ' one throws, rows updated in earlier iterations are not undone here, so a partial
                ' reset is possible.
                Do While DR.Read()
                    ' The statement is rebuilt from scratch for every row. Only the PKSEQ at the
                    ' end differs, so adding or removing a column means editing both the select
                    ' list and this block.
                    WkUpdate = "UPDATE JISY07001 SET "
                    ' These groups are text: J1001, J1002, J1003, J1004 and J1040, each with
                    ' suffixes 01 to 15, are set to an empty string. That is 5 × 15 = 75 columns
                    ' on the J1 side.
                    WkUpdate = WkUpdate & " J100101 = ''"
                    ' Each SET entry after the first starts with a comma, matching the select
                    ' list; J100101 above has none because it follows SET directly. All these text
                    ' entries use two single quotes, an empty SQL string literal.
                    WkUpdate = WkUpdate & ",J100102 = ''"
                    WkUpdate = WkUpdate & ",J100103 = ''"
                    WkUpdate = WkUpdate & ",J100104 = ''"
                    WkUpdate = WkUpdate & ",J100105 = ''"
                    WkUpdate = WkUpdate & ",J100106 = ''"
                    WkUpdate = WkUpdate & ",J100107 = ''"
                    WkUpdate = WkUpdate & ",J100108 = ''"
                    WkUpdate = WkUpdate & ",J100109 = ''"
                    WkUpdate = WkUpdate & ",J100110 = ''"
                    WkUpdate = WkUpdate & ",J100111 = ''"
                    WkUpdate = WkUpdate & ",J100112 = ''"
                    WkUpdate = WkUpdate & ",J100113 = ''"
                    WkUpdate = WkUpdate & ",J100114 = ''"
                    WkUpdate = WkUpdate & ",J100115 = ''"
                    ' J1002 takes assignments 16 to 30 of the SET list.
                    WkUpdate = WkUpdate & ",J100201 = ''"
                    WkUpdate = WkUpdate & ",J100202 = ''"
                    WkUpdate = WkUpdate & ",J100203 = ''"
                    WkUpdate = WkUpdate & ",J100204 = ''"
                    WkUpdate = WkUpdate & ",J100205 = ''"
                    WkUpdate = WkUpdate & ",J100206 = ''"
                    WkUpdate = WkUpdate & ",J100207 = ''"
                    WkUpdate = WkUpdate & ",J100208 = ''"
                    WkUpdate = WkUpdate & ",J100209 = ''"
                    WkUpdate = WkUpdate & ",J100210 = ''"
                    WkUpdate = WkUpdate & ",J100211 = ''"
                    WkUpdate = WkUpdate & ",J100212 = ''"
                    WkUpdate = WkUpdate & ",J100213 = ''"
                    WkUpdate = WkUpdate & ",J100214 = ''"
                    WkUpdate = WkUpdate & ",J100215 = ''"
                    ' J1003 begins at the 31st assignment, since two groups of 15 precede it.
                    WkUpdate = WkUpdate & ",J100301 = ''"
                    WkUpdate = WkUpdate & ",J100302 = ''"
                    WkUpdate = WkUpdate & ",J100303 = ''"
                    WkUpdate = WkUpdate & ",J100304 = ''"
                    WkUpdate = WkUpdate & ",J100305 = ''"
                    WkUpdate = WkUpdate & ",J100306 = ''"
                    WkUpdate = WkUpdate & ",J100307 = ''"
                    WkUpdate = WkUpdate & ",J100308 = ''"
                    WkUpdate = WkUpdate & ",J100309 = ''"
                    WkUpdate = WkUpdate & ",J100310 = ''"
                    WkUpdate = WkUpdate & ",J100311 = ''"
                    WkUpdate = WkUpdate & ",J100312 = ''"
                    WkUpdate = WkUpdate & ",J100313 = ''"
                    WkUpdate = WkUpdate & ",J100314 = ''"
                    WkUpdate = WkUpdate & ",J100315 = ''"
                    ' J1004 occupies assignments 46 to 60.
                    WkUpdate = WkUpdate & ",J100401 = ''"
                    WkUpdate = WkUpdate & ",J100402 = ''"
                    WkUpdate = WkUpdate & ",J100403 = ''"
                    WkUpdate = WkUpdate & ",J100404 = ''"
                    WkUpdate = WkUpdate & ",J100405 = ''"
                    WkUpdate = WkUpdate & ",J100406 = ''"
                    WkUpdate = WkUpdate & ",J100407 = ''"
                    WkUpdate = WkUpdate & ",J100408 = ''"
                    WkUpdate = WkUpdate & ",J100409 = ''"
                    WkUpdate = WkUpdate & ",J100410 = ''"
                    WkUpdate = WkUpdate & ",J100411 = ''"
                    WkUpdate = WkUpdate & ",J100412 = ''"
                    WkUpdate = WkUpdate & ",J100413 = ''"
                    WkUpdate = WkUpdate & ",J100414 = ''"
                    WkUpdate = WkUpdate & ",J100415 = ''"
                    ' J1040 takes assignments 61 to 75 and closes the text part of the J1 side;
                    ' the next entry switches to numbers although the J104 prefix continues.
                    WkUpdate = WkUpdate & ",J104001 = ''"
                    WkUpdate = WkUpdate & ",J104002 = ''"
                    WkUpdate = WkUpdate & ",J104003 = ''"
                    WkUpdate = WkUpdate & ",J104004 = ''"
                    WkUpdate = WkUpdate & ",J104005 = ''"
                    WkUpdate = WkUpdate & ",J104006 = ''"
                    WkUpdate = WkUpdate & ",J104007 = ''"
                    WkUpdate = WkUpdate & ",J104008 = ''"
                    WkUpdate = WkUpdate & ",J104009 = ''"
                    WkUpdate = WkUpdate & ",J104010 = ''"
                    WkUpdate = WkUpdate & ",J104011 = ''"
                    WkUpdate = WkUpdate & ",J104012 = ''"
                    WkUpdate = WkUpdate & ",J104013 = ''"
                    WkUpdate = WkUpdate & ",J104014 = ''"
                    WkUpdate = WkUpdate & ",J104015 = ''"
                    ' These groups are numeric: J1041, J1044 and J1045, each with suffixes 01 to
                    ' 15, are set to 0. That is 3 × 15 = 45 columns on the J1 side. Concatenating
                    ' 0 yields the unquoted text "0".
                    WkUpdate = WkUpdate & ",J104101 =  " & 0
                    ' Each numeric entry reads as the column name, an equals sign, two spaces and
                    ' 0, for example ,J104102 =  0; the extra space has no effect on the SQL.
                    WkUpdate = WkUpdate & ",J104102 =  " & 0
                    WkUpdate = WkUpdate & ",J104103 =  " & 0
                    WkUpdate = WkUpdate & ",J104104 =  " & 0
                    WkUpdate = WkUpdate & ",J104105 =  " & 0
                    WkUpdate = WkUpdate & ",J104106 =  " & 0
                    WkUpdate = WkUpdate & ",J104107 =  " & 0
                    WkUpdate = WkUpdate & ",J104108 =  " & 0
                    WkUpdate = WkUpdate & ",J104109 =  " & 0
                    WkUpdate = WkUpdate & ",J104110 =  " & 0
                    WkUpdate = WkUpdate & ",J104111 =  " & 0
                    WkUpdate = WkUpdate & ",J104112 =  " & 0
                    WkUpdate = WkUpdate & ",J104113 =  " & 0
                    WkUpdate = WkUpdate & ",J104114 =  " & 0
                    WkUpdate = WkUpdate & ",J104115 =  " & 0
                    ' J1044 takes assignments 91 to 105. SET entries are independent, so their
                    ' order does not change the result, but keeping it parallel to the select list
                    ' makes a missing column easy to spot.
                    WkUpdate = WkUpdate & ",J104401 =  " & 0
                    WkUpdate = WkUpdate & ",J104402 =  " & 0
                    WkUpdate = WkUpdate & ",J104403 =  " & 0
                    WkUpdate = WkUpdate & ",J104404 =  " & 0
                    WkUpdate = WkUpdate & ",J104405 =  " & 0
                    WkUpdate = WkUpdate & ",J104406 =  " & 0
                    WkUpdate = WkUpdate & ",J104407 =  " & 0
                    WkUpdate = WkUpdate & ",J104408 =  " & 0
                    WkUpdate = WkUpdate & ",J104409 =  " & 0
                    WkUpdate = WkUpdate & ",J104410 =  " & 0
                    WkUpdate = WkUpdate & ",J104411 =  " & 0
                    WkUpdate = WkUpdate & ",J104412 =  " & 0
                    WkUpdate = WkUpdate & ",J104413 =  " & 0
                    WkUpdate = WkUpdate & ",J104414 =  " & 0
                    WkUpdate = WkUpdate & ",J104415 =  " & 0
                    ' J1045 takes assignments 106 to 120; after its last entry the statement holds
                    ' every J1 reset.
                    WkUpdate = WkUpdate & ",J104501 =  " & 0
                    WkUpdate = WkUpdate & ",J104502 =  " & 0
                    WkUpdate = WkUpdate & ",J104503 =  " & 0
                    WkUpdate = WkUpdate & ",J104504 =  " & 0
                    WkUpdate = WkUpdate & ",J104505 =  " & 0
                    WkUpdate = WkUpdate & ",J104506 =  " & 0
                    WkUpdate = WkUpdate & ",J104507 =  " & 0
                    WkUpdate = WkUpdate & ",J104508 =  " & 0
                    WkUpdate = WkUpdate & ",J104509 =  " & 0
                    WkUpdate = WkUpdate & ",J104510 =  " & 0
                    WkUpdate = WkUpdate & ",J104511 =  " & 0
                    WkUpdate = WkUpdate & ",J104512 =  " & 0
                    WkUpdate = WkUpdate & ",J104513 =  " & 0
                    WkUpdate = WkUpdate & ",J104514 =  " & 0
                    WkUpdate = WkUpdate & ",J104515 =  " & 0
                    ' The J2 side mirrors the J1 side group for group: 75 text columns set to ''
                    ' and 45 numeric columns set to 0. Across both sides that makes 150 + 90 = 240
                    ' columns per row.
                    WkUpdate = WkUpdate & ",J200101 = ''"
                    ' J2001 starts at assignment 121. The leading comma is still needed because
                    ' the J1 entries precede it in the same statement.
                    WkUpdate = WkUpdate & ",J200102 = ''"
                    WkUpdate = WkUpdate & ",J200103 = ''"
                    WkUpdate = WkUpdate & ",J200104 = ''"
                    WkUpdate = WkUpdate & ",J200105 = ''"
                    WkUpdate = WkUpdate & ",J200106 = ''"
                    WkUpdate = WkUpdate & ",J200107 = ''"
                    WkUpdate = WkUpdate & ",J200108 = ''"
                    WkUpdate = WkUpdate & ",J200109 = ''"
                    WkUpdate = WkUpdate & ",J200110 = ''"
                    WkUpdate = WkUpdate & ",J200111 = ''"
                    WkUpdate = WkUpdate & ",J200112 = ''"
                    WkUpdate = WkUpdate & ",J200113 = ''"
                    WkUpdate = WkUpdate & ",J200114 = ''"
                    WkUpdate = WkUpdate & ",J200115 = ''"
                    ' J2002 takes assignments 136 to 150.
                    WkUpdate = WkUpdate & ",J200201 = ''"
                    WkUpdate = WkUpdate & ",J200202 = ''"
                    WkUpdate = WkUpdate & ",J200203 = ''"
                    WkUpdate = WkUpdate & ",J200204 = ''"
                    WkUpdate = WkUpdate & ",J200205 = ''"
                    WkUpdate = WkUpdate & ",J200206 = ''"
                    WkUpdate = WkUpdate & ",J200207 = ''"
                    WkUpdate = WkUpdate & ",J200208 = ''"
                    WkUpdate = WkUpdate & ",J200209 = ''"
                    WkUpdate = WkUpdate & ",J200210 = ''"
                    WkUpdate = WkUpdate & ",J200211 = ''"
                    WkUpdate = WkUpdate & ",J200212 = ''"
                    WkUpdate = WkUpdate & ",J200213 = ''"
                    WkUpdate = WkUpdate & ",J200214 = ''"
                    WkUpdate = WkUpdate & ",J200215 = ''"
                    ' J2003 takes assignments 151 to 165.
                    WkUpdate = WkUpdate & ",J200301 = ''"
                    WkUpdate = WkUpdate & ",J200302 = ''"
                    WkUpdate = WkUpdate & ",J200303 = ''"
                    WkUpdate = WkUpdate & ",J200304 = ''"
                    WkUpdate = WkUpdate & ",J200305 = ''"
                    WkUpdate = WkUpdate & ",J200306 = ''"
                    WkUpdate = WkUpdate & ",J200307 = ''"
                    WkUpdate = WkUpdate & ",J200308 = ''"
                    WkUpdate = WkUpdate & ",J200309 = ''"
                    WkUpdate = WkUpdate & ",J200310 = ''"
                    WkUpdate = WkUpdate & ",J200311 = ''"
                    WkUpdate = WkUpdate & ",J200312 = ''"
                    WkUpdate = WkUpdate & ",J200313 = ''"
                    WkUpdate = WkUpdate & ",J200314 = ''"
                    WkUpdate = WkUpdate & ",J200315 = ''"
                    ' J2004 takes assignments 166 to 180.
                    WkUpdate = WkUpdate & ",J200401 = ''"
                    WkUpdate = WkUpdate & ",J200402 = ''"
                    WkUpdate = WkUpdate & ",J200403 = ''"
                    WkUpdate = WkUpdate & ",J200404 = ''"
                    WkUpdate = WkUpdate & ",J200405 = ''"
                    WkUpdate = WkUpdate & ",J200406 = ''"
                    WkUpdate = WkUpdate & ",J200407 = ''"
                    WkUpdate = WkUpdate & ",J200408 = ''"
                    WkUpdate = WkUpdate & ",J200409 = ''"
                    WkUpdate = WkUpdate & ",J200410 = ''"
                    WkUpdate = WkUpdate & ",J200411 = ''"
                    WkUpdate = WkUpdate & ",J200412 = ''"
                    WkUpdate = WkUpdate & ",J200413 = ''"
                    WkUpdate = WkUpdate & ",J200414 = ''"
                    WkUpdate = WkUpdate & ",J200415 = ''"
                    ' J2040 takes assignments 181 to 195, the last of the 150 text columns across
                    ' both sides.
                    WkUpdate = WkUpdate & ",J204001 = ''"
                    WkUpdate = WkUpdate & ",J204002 = ''"
                    WkUpdate = WkUpdate & ",J204003 = ''"
                    WkUpdate = WkUpdate & ",J204004 = ''"
                    WkUpdate = WkUpdate & ",J204005 = ''"
                    WkUpdate = WkUpdate & ",J204006 = ''"
                    WkUpdate = WkUpdate & ",J204007 = ''"
                    WkUpdate = WkUpdate & ",J204008 = ''"
                    WkUpdate = WkUpdate & ",J204009 = ''"
                    WkUpdate = WkUpdate & ",J204010 = ''"
                    WkUpdate = WkUpdate & ",J204011 = ''"
                    WkUpdate = WkUpdate & ",J204012 = ''"
                    WkUpdate = WkUpdate & ",J204013 = ''"
                    WkUpdate = WkUpdate & ",J204014 = ''"
                    WkUpdate = WkUpdate & ",J204015 = ''"
                    ' Same numeric rule as the J104 groups: J2041, J2044 and J2045 with suffixes
                    ' 01 to 15 are set to 0.
                    WkUpdate = WkUpdate & ",J204101 =  " & 0
                    ' J2041 begins at assignment 196, the first numeric group on the J2 side.
                    WkUpdate = WkUpdate & ",J204102 =  " & 0
                    WkUpdate = WkUpdate & ",J204103 =  " & 0
                    WkUpdate = WkUpdate & ",J204104 =  " & 0
                    WkUpdate = WkUpdate & ",J204105 =  " & 0
                    WkUpdate = WkUpdate & ",J204106 =  " & 0
                    WkUpdate = WkUpdate & ",J204107 =  " & 0
                    WkUpdate = WkUpdate & ",J204108 =  " & 0
                    WkUpdate = WkUpdate & ",J204109 =  " & 0
                    WkUpdate = WkUpdate & ",J204110 =  " & 0
                    WkUpdate = WkUpdate & ",J204111 =  " & 0
                    WkUpdate = WkUpdate & ",J204112 =  " & 0
                    WkUpdate = WkUpdate & ",J204113 =  " & 0
                    WkUpdate = WkUpdate & ",J204114 =  " & 0
                    WkUpdate = WkUpdate & ",J204115 =  " & 0
                    ' J2044 takes assignments 211 to 225, again with no J2042 or J2043 in between.
                    WkUpdate = WkUpdate & ",J204401 =  " & 0
                    WkUpdate = WkUpdate & ",J204402 =  " & 0
                    WkUpdate = WkUpdate & ",J204403 =  " & 0
                    WkUpdate = WkUpdate & ",J204404 =  " & 0
                    WkUpdate = WkUpdate & ",J204405 =  " & 0
                    WkUpdate = WkUpdate & ",J204406 =  " & 0
                    WkUpdate = WkUpdate & ",J204407 =  " & 0
                    WkUpdate = WkUpdate & ",J204408 =  " & 0
                    WkUpdate = WkUpdate & ",J204409 =  " & 0
                    WkUpdate = WkUpdate & ",J204410 =  " & 0
                    WkUpdate = WkUpdate & ",J204411 =  " & 0
                    WkUpdate = WkUpdate & ",J204412 =  " & 0
                    WkUpdate = WkUpdate & ",J204413 =  " & 0
                    WkUpdate = WkUpdate & ",J204414 =  " & 0
                    WkUpdate = WkUpdate & ",J204415 =  " & 0
                    ' J2045 takes assignments 226 to 240, the final group.
                    WkUpdate = WkUpdate & ",J204501 =  " & 0
                    WkUpdate = WkUpdate & ",J204502 =  " & 0
                    WkUpdate = WkUpdate & ",J204503 =  " & 0
                    WkUpdate = WkUpdate & ",J204504 =  " & 0
                    WkUpdate = WkUpdate & ",J204505 =  " & 0
                    WkUpdate = WkUpdate & ",J204506 =  " & 0
                    WkUpdate = WkUpdate & ",J204507 =  " & 0
                    WkUpdate = WkUpdate & ",J204508 =  " & 0
                    WkUpdate = WkUpdate & ",J204509 =  " & 0
                    WkUpdate = WkUpdate & ",J204510 =  " & 0
                    WkUpdate = WkUpdate & ",J204511 =  " & 0
                    WkUpdate = WkUpdate & ",J204512 =  " & 0
                    WkUpdate = WkUpdate & ",J204513 =  " & 0
                    WkUpdate = WkUpdate & ",J204514 =  " & 0
                    ' The last entry has no trailing comma, so the where clause can be appended
                    ' directly after it.
                    WkUpdate = WkUpdate & ",J204515 =  " & 0
                    ' PKSEQ from the selected row is the only key in the update. Each statement
                    ' therefore changes at most the row just read, and the year, TCD, HCD and DIV
                    ' filters are not repeated here.
                    WkUpdate += " where PKSEQ = " & DR("tb1_PKSEQ") & ";"
                    ' Nothing is checked after this call, so only an exception stops the loop; the
                    ' next Read then moves the reader on to the following selected row.
                    db.ExecuteSql(WkUpdate)
                Loop
            End If

            ' Reached only when every update in the loop has completed without throwing.
            J06004更CL1 = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception. Callers see which routine failed without losing the underlying
            ' error.
            Throw New Exception("J06004更CL1 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an update
            ' throws partway through the loop.
            If DR IsNot Nothing Then DR.Dispose()
        End Try

    End Function
End Class
