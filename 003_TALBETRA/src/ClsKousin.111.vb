' Rebuilds the JISY07WK work table from JISY08F11C rows, and resets 120 fields of matching
' JISY07001 rows, in both cases for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Both methods
' use the same HCD filter: gikbn1 = 0 keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 keeps
' every HCD whose 保険者マスタ row has SEL = 1. Each method opens a reader with db.ExecuteSql2 and then
' runs one statement per row through db.ExecuteSql while the reader is still open. Text values
' pass through SqlText before being quoted into the SQL. Failures are rethrown with the method
' name prefixed, and the reader is always disposed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' Copies qualifying JISY08F11C rows into JISY07WK, renaming and combining columns on the way.
    ''' Returns True whenever it returns normally, because every exception inside the Try is
    ''' rethrown rather than turned into False.
    ''' </summary>
    Function J06003更11(gikbn1 As Integer) As Boolean
        Dim r As OdbcDataReader = Nothing
        Dim returnVal As Boolean = False

        ' Empties the whole work table first so no rows from an earlier run survive. If the select
        ' then finds nothing, JISY07WK is left empty. This delete sits outside the Try, so its
        ' failure is not wrapped with the method name.
        db.ExecuteSql("Delete From JISY07WK")
        Dim sql As String = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0014 as tb1_J0014"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        ' Only the ten selected columns are available to the insert below; any other JISY08F11C
        ' column the insert needs must be added here with a tb1_ alias.
        sql = sql & " from JISY08F11C as tb1"
        ' gikbn1 is written into the SQL as a literal, so exactly one branch can hold. With gikbn1
        ' = 0 the text reads "0 = 0" and "0= 1", leaving only tb1.HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With gikbn1
        ' = 1 the first branch fails and the 保険者マスタ SEL = 1 test decides. Any other value, e.g. 2,
        ' fails both and selects nothing. NENDO is compared as quoted text, while TCD and HCD are
        ' compared as unquoted numbers. DIV is limited to 1–30, and a row is kept when its own
        ' J0011 is nonzero or when the companion row at DIV+30 has a nonzero J0011. For example,
        ' DIV 5 pairs with DIV 35. A missing companion makes that subquery null, so the row then
        ' depends on its own J0011.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                    & "  and   " & gikbn1.ToString _
                    & " = 0) or ( (select SEL from 保険者マスタ where " _
                    & " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                    & " and   " & gikbn1.ToString _
                    & "= 1)) " _
                    & " and  tb1.J0010<>'' " _
                    & " and  tb1.HCD between 001 and 299 " _
                    & " and  tb1.DIV between 01 and 30 " _
                    & " and  (tb1.J0011<>0 " _
                    & " or  ( (select J0011 from JISY08F11C where " _
                    & " NENDO = tb1.NENDO " _
                    & " and  TCD = tb1.TCD " _
                    & " and  HCD = tb1.HCD " _
                    & " and  DIV = tb1.DIV+30) <>0)) "


        Try

            ' The reader stays open across the loop, and each insert is run separately while rows
            ' are still being read.
            r = db.ExecuteSql2(sql)

            If r.HasRows Then

                ' Each source row produces exactly one JISY07WK row. No duplicate check is made,
                ' so the table's own keys decide whether repeated keys fail.
                While r.Read

                    Dim insertsql As String = "insert into JISY07WK("
                    insertsql = insertsql & "  NENDO"
                    insertsql = insertsql & " ,TUKI"
                    insertsql = insertsql & " ,TCD"
                    insertsql = insertsql & " ,HCD"
                    insertsql = insertsql & " ,DIV"
                    insertsql = insertsql & " ,CHKKEY"
                    insertsql = insertsql & " ,J0001"
                    insertsql = insertsql & " ,J0002"
                    insertsql = insertsql & " ,J0003"
                    insertsql = insertsql & " ,J0004"
                    ' The target column order is J0040, J0041, J0042, J0044, J0045. The values
                    ' appended below must keep this same order, since the statement matches
                    ' columns to values by position.
                    insertsql = insertsql & " ,J0040"
                    insertsql = insertsql & " ,J0041"
                    insertsql = insertsql & " ,J0042"
                    insertsql = insertsql & " ,J0044"
                    insertsql = insertsql & " ,J0045"
                    insertsql = insertsql & ")"
                    insertsql = insertsql & " values("
                    insertsql += " '" + SqlText(r("tb1_NENDO")) + "'"
                    ' A database null TUKI is written as SQL null; any other value is quoted as
                    ' text.
                    insertsql += "," + IIf(IsDBNull(r("tb1_TUKI")), "null", "'" & SqlText(r("tb1_TUKI")) & "'")
                    ' TCD, HCD and DIV are inserted unquoted, as the numbers read from the source
                    ' row.
                    insertsql = insertsql & "," & r("tb1_TCD").ToString
                    insertsql = insertsql & "," & r("tb1_HCD").ToString
                    insertsql = insertsql & "," & r("tb1_DIV").ToString
                    insertsql += ",'" + SqlText(r("tb1_CHKKEY")) + "'"
                    insertsql += ",'" + SqlText(r("tb1_J0001")) + "'"
                    insertsql += ",'" + SqlText(r("tb1_J0002")) + "'"
                    insertsql += ",'" + SqlText(r("tb1_J0003")) + "'"
                    insertsql += ",'" + SqlText(r("tb1_J0004")) + "'"
                    ' The source J0010 becomes J0040. The select already guarantees it is not an
                    ' empty string.
                    insertsql += ",'" + SqlText(r("tb1_J0010")) + "'"
                    ' J0041 is this row's J0011 minus J0014, plus whatever Refer2 returns for the
                    ' expression J0011-J0014 on the companion row with the same NENDO, TCD and HCD
                    ' and DIV + 30. For example, J0011 500 and J0014 120 with a companion giving
                    ' 250 yields 500 - 120 + 250 = 630. With Option Strict Off, the subtraction
                    ' and the DIV + 30 are resolved at run time on the reader's Object values.
                    insertsql = insertsql & "," & (r("tb1_J0011") - r("tb1_J0014") + Refer2("JISY08F11C", "J0011-J0014", "NENDO = '" & SqlText(r("tb1_NENDO")) & "' And TCD = " & r("tb1_TCD") & " And HCD = " & r("tb1_HCD") & " And DIV = " & (r("tb1_DIV") + 30), "")).ToString
                    ' J0042 always starts at zero.
                    insertsql = insertsql & ",0"
                    ' J0044 takes the source J0017 unchanged, and J0045, next, always starts at
                    ' zero.
                    insertsql = insertsql & "," & r("tb1_J0017").ToString
                    insertsql = insertsql & ",0"
                    insertsql = insertsql & ");"

                    db.ExecuteSql(insertsql)

                End While

            End If

            ' Reached only after every row has been inserted, or immediately when the select
            ' returned no rows.
            returnVal = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception. The message is prefixed so
            ' callers can tell which step failed. Rows inserted before the failure remain unless
            ' the caller's db handling undoes them.
            Throw New Exception("J06003更11 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, and the null check covers a failure inside
            ' ExecuteSql2 before r was assigned.
            If r IsNot Nothing Then r.Dispose()
        End Try

        Return returnVal
    End Function

    ''' <summary>
    ''' Resets the text and numeric J10xxxx fields of JISY07001 rows with DIV 2 that match the same
    ''' year, TCD and HCD filter used by J06003更11. Like that method, it returns True or throws.
    ''' </summary>
    Function J06003更12(gikbn1 As Integer) As Boolean
        Dim r As OdbcDataReader = Nothing
        Dim returnVal As Boolean = False

        ' Each update below is keyed by PKSEQ, so PKSEQ must stay in this select list.
        Dim sql As String = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J100101 as tb1_J100101"
        sql = sql & ",tb1.J100102 as tb1_J100102"
        sql = sql & ",tb1.J100103 as tb1_J100103"
        sql = sql & ",tb1.J100104 as tb1_J100104"
        sql = sql & ",tb1.J100105 as tb1_J100105"
        sql = sql & ",tb1.J100106 as tb1_J100106"
        sql = sql & ",tb1.J100107 as tb1_J100107"
        sql = sql & ",tb1.J100108 as tb1_J100108"
        sql = sql & ",tb1.J100109 as tb1_J100109"
        sql = sql & ",tb1.J100110 as tb1_J100110"
        sql = sql & ",tb1.J100111 as tb1_J100111"
        sql = sql & ",tb1.J100112 as tb1_J100112"
        sql = sql & ",tb1.J100113 as tb1_J100113"
        sql = sql & ",tb1.J100114 as tb1_J100114"
        sql = sql & ",tb1.J100115 as tb1_J100115"
        sql = sql & ",tb1.J100201 as tb1_J100201"
        sql = sql & ",tb1.J100202 as tb1_J100202"
        sql = sql & ",tb1.J100203 as tb1_J100203"
        sql = sql & ",tb1.J100204 as tb1_J100204"
        sql = sql & ",tb1.J100205 as tb1_J100205"
        sql = sql & ",tb1.J100206 as tb1_J100206"
        sql = sql & ",tb1.J100207 as tb1_J100207"
        sql = sql & ",tb1.J100208 as tb1_J100208"
        sql = sql & ",tb1.J100209 as tb1_J100209"
        sql = sql & ",tb1.J100210 as tb1_J100210"
        sql = sql & ",tb1.J100211 as tb1_J100211"
        sql = sql & ",tb1.J100212 as tb1_J100212"
        sql = sql & ",tb1.J100213 as tb1_J100213"
        sql = sql & ",tb1.J100214 as tb1_J100214"
        sql = sql & ",tb1.J100215 as tb1_J100215"
        sql = sql & ",tb1.J100301 as tb1_J100301"
        sql = sql & ",tb1.J100302 as tb1_J100302"
        sql = sql & ",tb1.J100303 as tb1_J100303"
        sql = sql & ",tb1.J100304 as tb1_J100304"
        sql = sql & ",tb1.J100305 as tb1_J100305"
        sql = sql & ",tb1.J100306 as tb1_J100306"
        sql = sql & ",tb1.J100307 as tb1_J100307"
        sql = sql & ",tb1.J100308 as tb1_J100308"
        sql = sql & ",tb1.J100309 as tb1_J100309"
        sql = sql & ",tb1.J100310 as tb1_J100310"
        sql = sql & ",tb1.J100311 as tb1_J100311"
        sql = sql & ",tb1.J100312 as tb1_J100312"
        sql = sql & ",tb1.J100313 as tb1_J100313"
        sql = sql & ",tb1.J100314 as tb1_J100314"
        sql = sql & ",tb1.J100315 as tb1_J100315"
        sql = sql & ",tb1.J100401 as tb1_J100401"
        sql = sql & ",tb1.J100402 as tb1_J100402"
        sql = sql & ",tb1.J100403 as tb1_J100403"
        sql = sql & ",tb1.J100404 as tb1_J100404"
        sql = sql & ",tb1.J100405 as tb1_J100405"
        sql = sql & ",tb1.J100406 as tb1_J100406"
        sql = sql & ",tb1.J100407 as tb1_J100407"
        sql = sql & ",tb1.J100408 as tb1_J100408"
        sql = sql & ",tb1.J100409 as tb1_J100409"
        sql = sql & ",tb1.J100410 as tb1_J100410"
        sql = sql & ",tb1.J100411 as tb1_J100411"
        sql = sql & ",tb1.J100412 as tb1_J100412"
        sql = sql & ",tb1.J100413 as tb1_J100413"
        sql = sql & ",tb1.J100414 as tb1_J100414"
        sql = sql & ",tb1.J100415 as tb1_J100415"
        sql = sql & ",tb1.J104001 as tb1_J104001"
        sql = sql & ",tb1.J104002 as tb1_J104002"
        sql = sql & ",tb1.J104003 as tb1_J104003"
        sql = sql & ",tb1.J104004 as tb1_J104004"
        sql = sql & ",tb1.J104005 as tb1_J104005"
        sql = sql & ",tb1.J104006 as tb1_J104006"
        sql = sql & ",tb1.J104007 as tb1_J104007"
        sql = sql & ",tb1.J104008 as tb1_J104008"
        sql = sql & ",tb1.J104009 as tb1_J104009"
        sql = sql & ",tb1.J104010 as tb1_J104010"
        sql = sql & ",tb1.J104011 as tb1_J104011"
        sql = sql & ",tb1.J104012 as tb1_J104012"
        sql = sql & ",tb1.J104013 as tb1_J104013"
        sql = sql & ",tb1.J104014 as tb1_J104014"
        sql = sql & ",tb1.J104015 as tb1_J104015"
        sql = sql & ",tb1.J104101 as tb1_J104101"
        sql = sql & ",tb1.J104102 as tb1_J104102"
        sql = sql & ",tb1.J104103 as tb1_J104103"
        sql = sql & ",tb1.J104104 as tb1_J104104"
        sql = sql & ",tb1.J104105 as tb1_J104105"
        sql = sql & ",tb1.J104106 as tb1_J104106"
        sql = sql & ",tb1.J104107 as tb1_J104107"
        sql = sql & ",tb1.J104108 as tb1_J104108"
        sql = sql & ",tb1.J104109 as tb1_J104109"
        sql = sql & ",tb1.J104110 as tb1_J104110"
        sql = sql & ",tb1.J104111 as tb1_J104111"
        sql = sql & ",tb1.J104112 as tb1_J104112"
        sql = sql & ",tb1.J104113 as tb1_J104113"
        sql = sql & ",tb1.J104114 as tb1_J104114"
        sql = sql & ",tb1.J104115 as tb1_J104115"
        sql = sql & ",tb1.J104401 as tb1_J104401"
        sql = sql & ",tb1.J104402 as tb1_J104402"
        sql = sql & ",tb1.J104403 as tb1_J104403"
        sql = sql & ",tb1.J104404 as tb1_J104404"
        sql = sql & ",tb1.J104405 as tb1_J104405"
        sql = sql & ",tb1.J104406 as tb1_J104406"
        sql = sql & ",tb1.J104407 as tb1_J104407"
        sql = sql & ",tb1.J104408 as tb1_J104408"
        sql = sql & ",tb1.J104409 as tb1_J104409"
        sql = sql & ",tb1.J104410 as tb1_J104410"
        sql = sql & ",tb1.J104411 as tb1_J104411"
        sql = sql & ",tb1.J104412 as tb1_J104412"
        sql = sql & ",tb1.J104413 as tb1_J104413"
        sql = sql & ",tb1.J104414 as tb1_J104414"
        sql = sql & ",tb1.J104415 as tb1_J104415"
        sql = sql & ",tb1.J104501 as tb1_J104501"
        sql = sql & ",tb1.J104502 as tb1_J104502"
        sql = sql & ",tb1.J104503 as tb1_J104503"
        sql = sql & ",tb1.J104504 as tb1_J104504"
        sql = sql & ",tb1.J104505 as tb1_J104505"
        sql = sql & ",tb1.J104506 as tb1_J104506"
        sql = sql & ",tb1.J104507 as tb1_J104507"
        sql = sql & ",tb1.J104508 as tb1_J104508"
        sql = sql & ",tb1.J104509 as tb1_J104509"
        sql = sql & ",tb1.J104510 as tb1_J104510"
        sql = sql & ",tb1.J104511 as tb1_J104511"
        sql = sql & ",tb1.J104512 as tb1_J104512"
        sql = sql & ",tb1.J104513 as tb1_J104513"
        sql = sql & ",tb1.J104514 as tb1_J104514"
        sql = sql & ",tb1.J104515 as tb1_J104515"
        sql = sql & " from JISY07001 as tb1"
        ' The HCD condition is the same literal gikbn1 switch as in J06003更11. Here, though, rows
        ' are limited to DIV 2 with no range or nonzero conditions. An unmatched gikbn1 selects
        ' nothing, and the method still returns True.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                    & "  and   " & gikbn1.ToString _
                    & " = 0) or ( (select SEL from 保険者マスタ where " _
                    & " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                    & " and   " & gikbn1.ToString _
                    & "= 1)) " _
                    & " and  tb1.DIV = 02 "


        Try

            ' The reader stays open while each row's update runs, and the updates change
            ' JISY07001, the same table being read.
            r = db.ExecuteSql2(sql)

            If r.HasRows Then

                While r.Read

                    ' The SET list has 120 assignments, made up of fifteen numbered fields for
                    ' each of eight groups. J1001 to J1004 and J1040 are set to empty text, and
                    ' J1041, J1044 and J1045 are set to zero. When adding a field, match its type
                    ' to the group so the literal is quoted or left bare correctly.
                    Dim updatesql As String = "UPDATE JISY07001 SET "
                    ' These first 75 fields are text, so each one is cleared with an empty quoted
                    ' string rather than null.
                    updatesql = updatesql & " J100101 = ''"
                    updatesql = updatesql & ",J100102 = ''"
                    updatesql = updatesql & ",J100103 = ''"
                    updatesql = updatesql & ",J100104 = ''"
                    updatesql = updatesql & ",J100105 = ''"
                    updatesql = updatesql & ",J100106 = ''"
                    updatesql = updatesql & ",J100107 = ''"
                    updatesql = updatesql & ",J100108 = ''"
                    updatesql = updatesql & ",J100109 = ''"
                    updatesql = updatesql & ",J100110 = ''"
                    updatesql = updatesql & ",J100111 = ''"
                    updatesql = updatesql & ",J100112 = ''"
                    updatesql = updatesql & ",J100113 = ''"
                    updatesql = updatesql & ",J100114 = ''"
                    updatesql = updatesql & ",J100115 = ''"
                    updatesql = updatesql & ",J100201 = ''"
                    updatesql = updatesql & ",J100202 = ''"
                    updatesql = updatesql & ",J100203 = ''"
                    updatesql = updatesql & ",J100204 = ''"
                    updatesql = updatesql & ",J100205 = ''"
                    updatesql = updatesql & ",J100206 = ''"
                    updatesql = updatesql & ",J100207 = ''"
                    updatesql = updatesql & ",J100208 = ''"
                    updatesql = updatesql & ",J100209 = ''"
                    updatesql = updatesql & ",J100210 = ''"
                    updatesql = updatesql & ",J100211 = ''"
                    updatesql = updatesql & ",J100212 = ''"
                    updatesql = updatesql & ",J100213 = ''"
                    updatesql = updatesql & ",J100214 = ''"
                    updatesql = updatesql & ",J100215 = ''"
                    updatesql = updatesql & ",J100301 = ''"
                    updatesql = updatesql & ",J100302 = ''"
                    updatesql = updatesql & ",J100303 = ''"
                    updatesql = updatesql & ",J100304 = ''"
                    updatesql = updatesql & ",J100305 = ''"
                    updatesql = updatesql & ",J100306 = ''"
                    updatesql = updatesql & ",J100307 = ''"
                    updatesql = updatesql & ",J100308 = ''"
                    updatesql = updatesql & ",J100309 = ''"
                    updatesql = updatesql & ",J100310 = ''"
                    updatesql = updatesql & ",J100311 = ''"
                    updatesql = updatesql & ",J100312 = ''"
                    updatesql = updatesql & ",J100313 = ''"
                    updatesql = updatesql & ",J100314 = ''"
                    updatesql = updatesql & ",J100315 = ''"
                    updatesql = updatesql & ",J100401 = ''"
                    updatesql = updatesql & ",J100402 = ''"
                    updatesql = updatesql & ",J100403 = ''"
                    updatesql = updatesql & ",J100404 = ''"
                    updatesql = updatesql & ",J100405 = ''"
                    updatesql = updatesql & ",J100406 = ''"
                    updatesql = updatesql & ",J100407 = ''"
                    updatesql = updatesql & ",J100408 = ''"
                    updatesql = updatesql & ",J100409 = ''"
                    updatesql = updatesql & ",J100410 = ''"
                    updatesql = updatesql & ",J100411 = ''"
                    updatesql = updatesql & ",J100412 = ''"
                    updatesql = updatesql & ",J100413 = ''"
                    updatesql = updatesql & ",J100414 = ''"
                    updatesql = updatesql & ",J100415 = ''"
                    updatesql = updatesql & ",J104001 = ''"
                    updatesql = updatesql & ",J104002 = ''"
                    updatesql = updatesql & ",J104003 = ''"
                    updatesql = updatesql & ",J104004 = ''"
                    updatesql = updatesql & ",J104005 = ''"
                    updatesql = updatesql & ",J104006 = ''"
                    updatesql = updatesql & ",J104007 = ''"
                    updatesql = updatesql & ",J104008 = ''"
                    updatesql = updatesql & ",J104009 = ''"
                    updatesql = updatesql & ",J104010 = ''"
                    updatesql = updatesql & ",J104011 = ''"
                    updatesql = updatesql & ",J104012 = ''"
                    updatesql = updatesql & ",J104013 = ''"
                    updatesql = updatesql & ",J104014 = ''"
                    updatesql = updatesql & ",J104015 = ''"
                    ' From here on, the 45 fields are numeric. Concatenating the integer 0
                    ' produces a bare 0 in the SQL.
                    updatesql = updatesql & ",J104101 =  " & 0
                    updatesql = updatesql & ",J104102 =  " & 0
                    updatesql = updatesql & ",J104103 =  " & 0
                    updatesql = updatesql & ",J104104 =  " & 0
                    updatesql = updatesql & ",J104105 =  " & 0
                    updatesql = updatesql & ",J104106 =  " & 0
                    updatesql = updatesql & ",J104107 =  " & 0
                    updatesql = updatesql & ",J104108 =  " & 0
                    updatesql = updatesql & ",J104109 =  " & 0
                    updatesql = updatesql & ",J104110 =  " & 0
                    updatesql = updatesql & ",J104111 =  " & 0
                    updatesql = updatesql & ",J104112 =  " & 0
                    updatesql = updatesql & ",J104113 =  " & 0
                    updatesql = updatesql & ",J104114 =  " & 0
                    updatesql = updatesql & ",J104115 =  " & 0
                    updatesql = updatesql & ",J104401 =  " & 0
                    updatesql = updatesql & ",J104402 =  " & 0
                    updatesql = updatesql & ",J104403 =  " & 0
                    updatesql = updatesql & ",J104404 =  " & 0
                    updatesql = updatesql & ",J104405 =  " & 0
                    updatesql = updatesql & ",J104406 =  " & 0
                    updatesql = updatesql & ",J104407 =  " & 0
                    updatesql = updatesql & ",J104408 =  " & 0
                    updatesql = updatesql & ",J104409 =  " & 0
                    updatesql = updatesql & ",J104410 =  " & 0
                    updatesql = updatesql & ",J104411 =  " & 0
                    updatesql = updatesql & ",J104412 =  " & 0
                    updatesql = updatesql & ",J104413 =  " & 0
                    updatesql = updatesql & ",J104414 =  " & 0
                    updatesql = updatesql & ",J104415 =  " & 0
                    updatesql = updatesql & ",J104501 =  " & 0
                    updatesql = updatesql & ",J104502 =  " & 0
                    updatesql = updatesql & ",J104503 =  " & 0
                    updatesql = updatesql & ",J104504 =  " & 0
                    updatesql = updatesql & ",J104505 =  " & 0
                    updatesql = updatesql & ",J104506 =  " & 0
                    updatesql = updatesql & ",J104507 =  " & 0
                    updatesql = updatesql & ",J104508 =  " & 0
                    updatesql = updatesql & ",J104509 =  " & 0
                    updatesql = updatesql & ",J104510 =  " & 0
                    updatesql = updatesql & ",J104511 =  " & 0
                    updatesql = updatesql & ",J104512 =  " & 0
                    updatesql = updatesql & ",J104513 =  " & 0
                    updatesql = updatesql & ",J104514 =  " & 0
                    updatesql = updatesql & ",J104515 =  " & 0
                    ' PKSEQ is appended unquoted, so each statement touches only the one row just
                    ' read.
                    updatesql = updatesql & " where PKSEQ = " & r("tb1_PKSEQ") & ";"

                    db.ExecuteSql(updatesql)

                End While

            End If

            ' Reached after all matching rows are reset. Running the method again has the same
            ' effect, since the values written do not depend on the previous ones.
            returnVal = True

        Catch ex As Exception
            ' Same wrapping as J06003更11. Updates already executed before the failure are not
            ' undone here.
            Throw New Exception("J06003更12 " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the loop finished or threw.
            If r IsNot Nothing Then r.Dispose()
        End Try

        Return returnVal
    End Function

End Class
