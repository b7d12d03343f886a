' Copies values from JISY08F21E into JISYFINP4 for one NENDO and TCD, spreading each source row
' into a column slot chosen by its DIV. J07024FS8 joins the two tables on NENDO, TCD and HCD and
' keeps tb2 rows whose DIV is 28 to 36. For each joined row it builds one UPDATE that writes that
' row's J0010 to J0019 values into the matching JISYFINP4 columns, and runs it before reading the
' next row. J07024FS8_SqlText escapes each value placed inside a quoted SQL literal, both in the
' query filter and in every update. Any failure is rethrown with the method name in front of the
' message.
Imports System.Data.Odbc

Imports System.Web.HttpContext
Imports System.Web.HttpServerUtility
Imports System.Web.UI.Page
Imports System.Web.UI
Imports Microsoft.Owin

Imports TALBETRA.Str千円単位
Imports TALBETRA.ClsSQL
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Interaction
Imports GrapeCity.ActiveReports.Extensibility.Outputters
Imports GrapeCity.ActiveReports.Extensibility.Outputters.Native
Imports TALBETRA.Str確定出力条件

Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every selected row has been turned into an UPDATE and executed, including
    ''' when no row matches at all. A failure in the query, in building a statement or in any single
    ''' update does not come back as False; it is rethrown wrapped, and updates already executed
    ''' before the failure are not undone by this method.
    ''' </summary>
    Public Function J07024FS8() As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim flg_ret As Boolean = False
        ' Every selected column gets a tb1_ or tb2_ alias because both tables carry NENDO, TCD and
        ' HCD, and the loop reads the reader by alias name; renaming an alias here means changing
        ' the matching rs("...") lookup below.
        Dim ls_SQL As String = "select "
        '************************
        ls_SQL = ls_SQL + " tb1.NENDO as tb1_NENDO"
        ls_SQL = ls_SQL + ",tb1.TCD as tb1_TCD"
        ls_SQL = ls_SQL + ",tb1.HCD as tb1_HCD"
        ' tb1 columns follow the pattern J401gnn, where g is the group digit matching source
        ' column J001g in tb2 and nn is slot 01 to 15; the update below writes only slots 01 to
        ' 09, for example J401003 for slot 03 of group 0.
        ls_SQL = ls_SQL + ",tb1.J401001 as tb1_J401001" '旧J07001001
        ls_SQL = ls_SQL + ",tb1.J401002 as tb1_J401002" '旧J07001002
        ls_SQL = ls_SQL + ",tb1.J401003 as tb1_J401003" '旧J07001003
        ls_SQL = ls_SQL + ",tb1.J401004 as tb1_J401004" '旧J07001004
        ls_SQL = ls_SQL + ",tb1.J401005 as tb1_J401005" '旧J07001005
        ls_SQL = ls_SQL + ",tb1.J401006 as tb1_J401006" '旧J07001006
        ls_SQL = ls_SQL + ",tb1.J401007 as tb1_J401007" '旧J07001007
        ls_SQL = ls_SQL + ",tb1.J401008 as tb1_J401008" '旧J07001008
        ls_SQL = ls_SQL + ",tb1.J401009 as tb1_J401009" '旧J07001009
        ls_SQL = ls_SQL + ",tb1.J401010 as tb1_J401010" '旧J07001010
        ls_SQL = ls_SQL + ",tb1.J401011 as tb1_J401011" '旧J07001011
        ls_SQL = ls_SQL + ",tb1.J401012 as tb1_J401012" '旧J07001012
        ls_SQL = ls_SQL + ",tb1.J401013 as tb1_J401013" '旧J07001013
        ls_SQL = ls_SQL + ",tb1.J401014 as tb1_J401014" '旧J07001014
        ls_SQL = ls_SQL + ",tb1.J401015 as tb1_J401015" '旧J07001015
        ls_SQL = ls_SQL + ",tb1.J401101 as tb1_J401101" '旧J07002001
        ls_SQL = ls_SQL + ",tb1.J401102 as tb1_J401102" '旧J07002002
        ls_SQL = ls_SQL + ",tb1.J401103 as tb1_J401103" '旧J07002003
        ls_SQL = ls_SQL + ",tb1.J401104 as tb1_J401104" '旧J07002004
        ls_SQL = ls_SQL + ",tb1.J401105 as tb1_J401105" '旧J07002005
        ls_SQL = ls_SQL + ",tb1.J401106 as tb1_J401106" '旧J07002006
        ls_SQL = ls_SQL + ",tb1.J401107 as tb1_J401107" '旧J07002007
        ls_SQL = ls_SQL + ",tb1.J401108 as tb1_J401108" '旧J07002008
        ls_SQL = ls_SQL + ",tb1.J401109 as tb1_J401109" '旧J07002009
        ls_SQL = ls_SQL + ",tb1.J401110 as tb1_J401110" '旧J07002010
        ls_SQL = ls_SQL + ",tb1.J401111 as tb1_J401111" '旧J07002011
        ls_SQL = ls_SQL + ",tb1.J401112 as tb1_J401112" '旧J07002012
        ls_SQL = ls_SQL + ",tb1.J401113 as tb1_J401113" '旧J07002013
        ls_SQL = ls_SQL + ",tb1.J401114 as tb1_J401114" '旧J07002014
        ls_SQL = ls_SQL + ",tb1.J401115 as tb1_J401115" '旧J07002015
        ls_SQL = ls_SQL + ",tb1.J401201 as tb1_J401201" '旧J07003001
        ls_SQL = ls_SQL + ",tb1.J401202 as tb1_J401202" '旧J07003002
        ls_SQL = ls_SQL + ",tb1.J401203 as tb1_J401203" '旧J07003003
        ls_SQL = ls_SQL + ",tb1.J401204 as tb1_J401204" '旧J07003004
        ls_SQL = ls_SQL + ",tb1.J401205 as tb1_J401205" '旧J07003005
        ls_SQL = ls_SQL + ",tb1.J401206 as tb1_J401206" '旧J07003006
        ls_SQL = ls_SQL + ",tb1.J401207 as tb1_J401207" '旧J07003007
        ls_SQL = ls_SQL + ",tb1.J401208 as tb1_J401208" '旧J07003008
        ls_SQL = ls_SQL + ",tb1.J401209 as tb1_J401209" '旧J07003009
        ls_SQL = ls_SQL + ",tb1.J401210 as tb1_J401210" '旧J07003010
        ls_SQL = ls_SQL + ",tb1.J401211 as tb1_J401211" '旧J07003011
        ls_SQL = ls_SQL + ",tb1.J401212 as tb1_J401212" '旧J07003012
        ls_SQL = ls_SQL + ",tb1.J401213 as tb1_J401213" '旧J07003013
        ls_SQL = ls_SQL + ",tb1.J401214 as tb1_J401214" '旧J07003014
        ls_SQL = ls_SQL + ",tb1.J401215 as tb1_J401215" '旧J07003015
        ls_SQL = ls_SQL + ",tb1.J401301 as tb1_J401301" '旧J07004001
        ls_SQL = ls_SQL + ",tb1.J401302 as tb1_J401302" '旧J07004002
        ls_SQL = ls_SQL + ",tb1.J401303 as tb1_J401303" '旧J07004003
        ls_SQL = ls_SQL + ",tb1.J401304 as tb1_J401304" '旧J07004004
        ls_SQL = ls_SQL + ",tb1.J401305 as tb1_J401305" '旧J07004005
        ls_SQL = ls_SQL + ",tb1.J401306 as tb1_J401306" '旧J07004006
        ls_SQL = ls_SQL + ",tb1.J401307 as tb1_J401307" '旧J07004007
        ls_SQL = ls_SQL + ",tb1.J401308 as tb1_J401308" '旧J07004008
        ls_SQL = ls_SQL + ",tb1.J401309 as tb1_J401309" '旧J07004009
        ls_SQL = ls_SQL + ",tb1.J401310 as tb1_J401310" '旧J07004010
        ls_SQL = ls_SQL + ",tb1.J401311 as tb1_J401311" '旧J07004011
        ls_SQL = ls_SQL + ",tb1.J401312 as tb1_J401312" '旧J07004012
        ls_SQL = ls_SQL + ",tb1.J401313 as tb1_J401313" '旧J07004013
        ls_SQL = ls_SQL + ",tb1.J401314 as tb1_J401314" '旧J07004014
        ls_SQL = ls_SQL + ",tb1.J401315 as tb1_J401315" '旧J07004015
        ls_SQL = ls_SQL + ",tb1.J401401 as tb1_J401401" '旧J07005001
        ls_SQL = ls_SQL + ",tb1.J401402 as tb1_J401402" '旧J07005002
        ls_SQL = ls_SQL + ",tb1.J401403 as tb1_J401403" '旧J07005003
        ls_SQL = ls_SQL + ",tb1.J401404 as tb1_J401404" '旧J07005004
        ls_SQL = ls_SQL + ",tb1.J401405 as tb1_J401405" '旧J07005005
        ls_SQL = ls_SQL + ",tb1.J401406 as tb1_J401406" '旧J07005006
        ls_SQL = ls_SQL + ",tb1.J401407 as tb1_J401407" '旧J07005007
        ls_SQL = ls_SQL + ",tb1.J401408 as tb1_J401408" '旧J07005008
        ls_SQL = ls_SQL + ",tb1.J401409 as tb1_J401409" '旧J07005009
        ls_SQL = ls_SQL + ",tb1.J401410 as tb1_J401410" '旧J07005010
        ls_SQL = ls_SQL + ",tb1.J401411 as tb1_J401411" '旧J07005011
        ls_SQL = ls_SQL + ",tb1.J401412 as tb1_J401412" '旧J07005012
        ls_SQL = ls_SQL + ",tb1.J401413 as tb1_J401413" '旧J07005013
        ls_SQL = ls_SQL + ",tb1.J401414 as tb1_J401414" '旧J07005014
        ls_SQL = ls_SQL + ",tb1.J401415 as tb1_J401415" '旧J07005015
        ls_SQL = ls_SQL + ",tb1.J401501 as tb1_J401501" '旧J07006001
        ls_SQL = ls_SQL + ",tb1.J401502 as tb1_J401502" '旧J07006002
        ls_SQL = ls_SQL + ",tb1.J401503 as tb1_J401503" '旧J07006003
        ls_SQL = ls_SQL + ",tb1.J401504 as tb1_J401504" '旧J07006004
        ls_SQL = ls_SQL + ",tb1.J401505 as tb1_J401505" '旧J07006005
        ls_SQL = ls_SQL + ",tb1.J401506 as tb1_J401506" '旧J07006006
        ls_SQL = ls_SQL + ",tb1.J401507 as tb1_J401507" '旧J07006007
        ls_SQL = ls_SQL + ",tb1.J401508 as tb1_J401508" '旧J07006008
        ls_SQL = ls_SQL + ",tb1.J401509 as tb1_J401509" '旧J07006009
        ls_SQL = ls_SQL + ",tb1.J401510 as tb1_J401510" '旧J07006010
        ls_SQL = ls_SQL + ",tb1.J401511 as tb1_J401511" '旧J07006011
        ls_SQL = ls_SQL + ",tb1.J401512 as tb1_J401512" '旧J07006012
        ls_SQL = ls_SQL + ",tb1.J401513 as tb1_J401513" '旧J07006013
        ls_SQL = ls_SQL + ",tb1.J401514 as tb1_J401514" '旧J07006014
        ls_SQL = ls_SQL + ",tb1.J401515 as tb1_J401515" '旧J07006015
        ' The group digit goes from 5 straight to 7: there is no J4016 group here, just as tb2
        ' supplies no J0016 column and the update has no group 6 block.
        ls_SQL = ls_SQL + ",tb1.J401701 as tb1_J401701" '旧J07008001
        ls_SQL = ls_SQL + ",tb1.J401702 as tb1_J401702" '旧J07008002
        ls_SQL = ls_SQL + ",tb1.J401703 as tb1_J401703" '旧J07008003
        ls_SQL = ls_SQL + ",tb1.J401704 as tb1_J401704" '旧J07008004
        ls_SQL = ls_SQL + ",tb1.J401705 as tb1_J401705" '旧J07008005
        ls_SQL = ls_SQL + ",tb1.J401706 as tb1_J401706" '旧J07008006
        ls_SQL = ls_SQL + ",tb1.J401707 as tb1_J401707" '旧J07008007
        ls_SQL = ls_SQL + ",tb1.J401708 as tb1_J401708" '旧J07008008
        ls_SQL = ls_SQL + ",tb1.J401709 as tb1_J401709" '旧J07008009
        ls_SQL = ls_SQL + ",tb1.J401710 as tb1_J401710" '旧J07008010
        ls_SQL = ls_SQL + ",tb1.J401711 as tb1_J401711" '旧J07008011
        ls_SQL = ls_SQL + ",tb1.J401712 as tb1_J401712" '旧J07008012
        ls_SQL = ls_SQL + ",tb1.J401713 as tb1_J401713" '旧J07008013
        ls_SQL = ls_SQL + ",tb1.J401714 as tb1_J401714" '旧J07008014
        ls_SQL = ls_SQL + ",tb1.J401715 as tb1_J401715" '旧J07008015
        ls_SQL = ls_SQL + ",tb1.J401801 as tb1_J401801" '旧J07009001
        ls_SQL = ls_SQL + ",tb1.J401802 as tb1_J401802" '旧J07009002
        ls_SQL = ls_SQL + ",tb1.J401803 as tb1_J401803" '旧J07009003
        ls_SQL = ls_SQL + ",tb1.J401804 as tb1_J401804" '旧J07009004
        ls_SQL = ls_SQL + ",tb1.J401805 as tb1_J401805" '旧J07009005
        ls_SQL = ls_SQL + ",tb1.J401806 as tb1_J401806" '旧J07009006
        ls_SQL = ls_SQL + ",tb1.J401807 as tb1_J401807" '旧J07009007
        ls_SQL = ls_SQL + ",tb1.J401808 as tb1_J401808" '旧J07009008
        ls_SQL = ls_SQL + ",tb1.J401809 as tb1_J401809" '旧J07009009
        ls_SQL = ls_SQL + ",tb1.J401810 as tb1_J401810" '旧J07009010
        ls_SQL = ls_SQL + ",tb1.J401811 as tb1_J401811" '旧J07009011
        ls_SQL = ls_SQL + ",tb1.J401812 as tb1_J401812" '旧J07009012
        ls_SQL = ls_SQL + ",tb1.J401813 as tb1_J401813" '旧J07009013
        ls_SQL = ls_SQL + ",tb1.J401814 as tb1_J401814" '旧J07009014
        ls_SQL = ls_SQL + ",tb1.J401815 as tb1_J401815" '旧J07009015
        ls_SQL = ls_SQL + ",tb1.J401901 as tb1_J401901" '旧J07010001
        ls_SQL = ls_SQL + ",tb1.J401902 as tb1_J401902" '旧J07010002
        ls_SQL = ls_SQL + ",tb1.J401903 as tb1_J401903" '旧J07010003
        ls_SQL = ls_SQL + ",tb1.J401904 as tb1_J401904" '旧J07010004
        ls_SQL = ls_SQL + ",tb1.J401905 as tb1_J401905" '旧J07010005
        ls_SQL = ls_SQL + ",tb1.J401906 as tb1_J401906" '旧J07010006
        ls_SQL = ls_SQL + ",tb1.J401907 as tb1_J401907" '旧J07010007
        ls_SQL = ls_SQL + ",tb1.J401908 as tb1_J401908" '旧J07010008
        ls_SQL = ls_SQL + ",tb1.J401909 as tb1_J401909" '旧J07010009
        ls_SQL = ls_SQL + ",tb1.J401910 as tb1_J401910" '旧J07010010
        ls_SQL = ls_SQL + ",tb1.J401911 as tb1_J401911" '旧J07010011
        ls_SQL = ls_SQL + ",tb1.J401912 as tb1_J401912" '旧J07010012
        ls_SQL = ls_SQL + ",tb1.J401913 as tb1_J401913" '旧J07010013
        ls_SQL = ls_SQL + ",tb1.J401914 as tb1_J401914" '旧J07010014
        ls_SQL = ls_SQL + ",tb1.J401915 as tb1_J401915" '旧J07010015
        ' From tb2 only DIV, which picks the slot, and the nine values J0010 to J0015 and J0017 to
        ' J0019 are read; each of them lands in the group with the same last digit.
        ls_SQL = ls_SQL + ",tb2.DIV as tb2_DIV"
        ls_SQL = ls_SQL + ",tb2.J0010 as tb2_J0010"
        ls_SQL = ls_SQL + ",tb2.J0011 as tb2_J0011"
        ls_SQL = ls_SQL + ",tb2.J0012 as tb2_J0012"
        ls_SQL = ls_SQL + ",tb2.J0013 as tb2_J0013"
        ls_SQL = ls_SQL + ",tb2.J0014 as tb2_J0014"
        ls_SQL = ls_SQL + ",tb2.J0015 as tb2_J0015"
        ls_SQL = ls_SQL + ",tb2.J0017 as tb2_J0017"
        ls_SQL = ls_SQL + ",tb2.J0018 as tb2_J0018"
        ls_SQL = ls_SQL + ",tb2.J0019 as tb2_J0019"
        '************************
        ls_SQL = ls_SQL + " from JISYFINP4 as tb1"
        ' Inner join on all three keys, so a JISYFINP4 row with no matching JISY08F21E row gets no
        ' update, and a JISY08F21E row with no target row produces no statement.
        ls_SQL = ls_SQL + " inner join JISY08F21E as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 28 to 36 maps onto slots 01 to 09 (slot = DIV - 27, so DIV 33 writes slot 06); the
        ' branches in the loop rely on this range, since a DIV outside it would match no branch
        ' and leave an UPDATE that only reassigns NENDO.
        ls_SQL = ls_SQL + " where tb2.DIV between 28 and 36"
        ' NENDO is compared as a quoted string, so gﾈﾝﾄﾞ is escaped before being placed between
        ' the quotes.
        ls_SQL = ls_SQL + " and tb1.NENDO = '" & J07024FS8_SqlText(gﾈﾝﾄﾞ) & "'"
        ' TCD is compared as a bare number: gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted through ToString without
        ' quotes or escaping.
        ls_SQL = ls_SQL + " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows come back in DIV order, so the updates run slot by slot; if two joined rows share
        ' NENDO, TCD, HCD and DIV, both write the same columns and the one read last decides the
        ' stored values.
        ls_SQL = ls_SQL + " order by tb2.DIV;"
        '
        Try
            '条件による抽出
            rs = db.ExecuteSql2(ls_SQL, -1)
            ' With no matching rows the loop is skipped entirely and the method still reports
            ' True.
            If rs.HasRows Then
                ' Each joined row yields exactly one UPDATE, executed through db before the next
                ' Read, while the reader stays open.
                Do While rs.Read
                    '
                    Dim ls_UpdateSQL As String = "UPDATE JISYFINP4 SET "
                    ' The value comes from tb1_NENDO, escaped and quoted exactly as in the WHERE
                    ' clause, so the assigned and matched values are identical.
                    ls_UpdateSQL += " NENDO =  " & "'" + J07024FS8_SqlText(rs("tb1_NENDO")) + "'"
                    ' Group 0 is the only text group: J0010 is escaped and quoted, DIV 28 writes
                    ' J401001 and DIV 36 writes J401009. A NULL J0010 becomes an empty string
                    ' through Convert.ToString, so it is stored as '' rather than NULL, because
                    ' the NULL rewrite below starts after this part.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401001 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401002 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401003 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401004 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401005 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401006 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401007 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401008 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401009 =  " & "'" + J07024FS8_SqlText(rs("tb2_J0010")) + "'"
                    End If
                    ' nullPos records where the quoted text assignment ends; the NULL rewrite only
                    ' touches the text after it, so a J0010 value that itself contains "=  ,"
                    ' inside its quotes is left as it is.
                    Dim nullPos As Integer = ls_UpdateSQL.Length
                    ' Numeric groups are inserted unquoted through ToString. A DBNull renders as
                    ' an empty string, leaving for example ",J401101 =  " directly followed by the
                    ' next ",J401201 =  ..." and the rewrite then turns that gap into NULL.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401101 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401102 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401103 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401104 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401105 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401106 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401107 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401108 =  " + rs("tb2_J0011").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401109 =  " + rs("tb2_J0011").ToString
                    End If
                    ' Same DIV-to-slot pattern for group 2: J0012 goes to J4012nn, so DIV 30
                    ' writes J401203.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401201 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401202 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401203 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401204 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401205 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401206 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401207 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401208 =  " + rs("tb2_J0012").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401209 =  " + rs("tb2_J0012").ToString
                    End If
                    ' Group 3 takes J0013; for DIV 30 a NULL here gives ",J401303 =  ,J401403 =
                    ' ..." before the rewrite and ",J401303 =  NULL,J401403 =  ..." after it.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401301 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401302 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401303 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401304 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401305 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401306 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401307 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401308 =  " + rs("tb2_J0013").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401309 =  " + rs("tb2_J0013").ToString
                    End If
                    ' Group 4 takes J0014 into J4014nn, one column per DIV as above.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401401 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401402 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401403 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401404 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401405 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401406 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401407 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401408 =  " + rs("tb2_J0014").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401409 =  " + rs("tb2_J0014").ToString
                    End If
                    ' Group 5 takes J0015 into J4015nn; group 6 does not follow, the next block is
                    ' group 7.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401501 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401502 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401503 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401504 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401505 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401506 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401507 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401508 =  " + rs("tb2_J0015").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401509 =  " + rs("tb2_J0015").ToString
                    End If
                    ' Group 7 takes J0017 into J4017nn, keeping the match between the source's
                    ' last digit and the target group digit.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401701 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401702 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401703 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401704 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401705 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401706 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401707 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401708 =  " + rs("tb2_J0017").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401709 =  " + rs("tb2_J0017").ToString
                    End If
                    ' Group 8 takes J0018 into J4018nn, one column per DIV as above.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401801 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401802 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401803 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401804 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401805 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401806 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401807 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401808 =  " + rs("tb2_J0018").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401809 =  " + rs("tb2_J0018").ToString
                    End If
                    ' Group 9 is the last assignment, so nothing follows it in the string; the
                    ' rewrite appends a comma to the tail before replacing, which lets a NULL here
                    ' match "=  ," too, and then trims that comma off again.
                    If rs("tb2_DIV") = 28 Then
                        ls_UpdateSQL += ",J401901 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 29 Then
                        ls_UpdateSQL += ",J401902 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 30 Then
                        ls_UpdateSQL += ",J401903 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 31 Then
                        ls_UpdateSQL += ",J401904 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 32 Then
                        ls_UpdateSQL += ",J401905 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 33 Then
                        ls_UpdateSQL += ",J401906 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 34 Then
                        ls_UpdateSQL += ",J401907 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 35 Then
                        ls_UpdateSQL += ",J401908 =  " + rs("tb2_J0019").ToString
                    End If
                    If rs("tb2_DIV") = 36 Then
                        ls_UpdateSQL += ",J401909 =  " + rs("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    ls_UpdateSQL = ls_UpdateSQL.Substring(0, nullPos) & (ls_UpdateSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause targets the tb1 row by its three keys: NENDO escaped and
                    ' quoted, TCD and HCD concatenated as bare values. For NENDO 2020, TCD 13, HCD
                    ' 5 and DIV 28 the result reads UPDATE JISYFINP4 SET NENDO = '2020',J401001 =
                    ' '...',J401101 = ...,J401901 = ... where NENDO = '2020' and TCD = 13 and HCD
                    ' = 5;
                    ls_UpdateSQL += " where NENDO = " & "'" & J07024FS8_SqlText(rs("tb1_NENDO")) & "'" & " and TCD = " & rs("tb1_TCD") & " and HCD = " & rs("tb1_HCD") & ";"
                    '
                    '更新実行
                    db.ExecuteSql(ls_UpdateSQL, -1)
                Loop
                '
            End If
            ' Reached only when the query and every update completed without an exception.
            flg_ret = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name in the message
            ' tells callers which step failed.
            Throw New Exception("J07024FS8 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure; it is still Nothing if
            ' ExecuteSql2 threw before returning one, hence the check.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        ' Only True can reach this line, because every failure leaves through the rethrow above.
        Return flg_ret
    End Function

    ''' <summary>
    ''' Turns any value into text that can sit between single quotes in SQL by doubling each quote,
    ''' so a'b becomes a''b. Nothing and DBNull both convert to an empty string, which is why a
    ''' missing value ends up as '' in the statements above.
    ''' </summary>
    Private Function J07024FS8_SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
