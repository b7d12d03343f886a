' Rebuilds a work table and clears monthly columns for one fiscal year (gﾈﾝﾄﾞ) and one TCD
' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), limited to a single HCD (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) when gikbn1 is 0 or to every HCD whose
' 保険者マスタ.SEL is 1 when gikbn1 is 1. J06004更21 empties JISY07WK, then inserts one row per
' qualifying JISY08F21E row and folds in figures from that row's DIV+18 partner. J06004更22 blanks
' or zeroes a fixed block of J20xxxx columns in the DIV 3 rows of JISY07001. Both methods build
' their SQL by string concatenation, read through db.ExecuteSql2, and send one write per row
' through db.ExecuteSql while the reader is still open. Each returns True on success, rethrows
' failures with its own name prefixed, and disposes the reader in Finally.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Copies the qualifying JISY08F21E rows for the current year and TCD into JISY07WK and derives
    ''' J0040 to J0045 along the way. The work table holds only this run's output, because every row
    ''' is deleted first.
    ''' </summary>
    Public Function J06004更21(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim read_Renamed As OdbcDataReader = Nothing
        Const constFncName As String = "J06004更21"
        Dim sql As String

        ' Stays False only until the loop finishes. Failures reach the caller as exceptions, not
        ' as a False result.
        J06004更21 = False

        ' Clears the whole work table, with no NENDO or TCD filter, so rows left by any earlier
        ' run are removed. This call sits outside the Try, so an error here reaches the caller
        ' without the constFncName prefix.
        db.ExecuteSql("Delete From JISY07WK")

        'Read処理MAIN 
        sql = "select "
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
        sql = sql & " from JISY08F21E as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD below are spliced in unquoted as
        ' numbers.
        sql = sql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gikbn1 = 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass. With gikbn1 = 1, every
        ' HCD whose 保険者マスタ row for the same TCD has SEL = 1 passes. Any other gikbn1 value makes
        ' both branches false, so no rows are selected and the method still returns True.
        sql = sql & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( " _
                  & "(select SEL from 保険者マスタ where " _
                  & " TCD = tb1.TCD " _
                  & " and  HCD = tb1.HCD) " _
                  & " = 1 " _
                  & " and   " & gikbn1.ToString & "= 1))"
        ' Skips rows whose J0010 is an empty string, since that value is copied into J0040 of the
        ' work row.
        sql = sql & "  and  tb1.J0010<>''"
        ' HCD is limited to 1 through 299 inclusive. The leading zeros in the literal have no
        ' effect on a numeric comparison.
        sql = sql & "  and  tb1.HCD between 001 and 299"            '保険者レンジ
        ' Only DIV 1 to 18 rows are primaries. Their partner rows at DIV+18 fall in 19 to 36, so a
        ' partner is never picked up as a primary itself.
        sql = sql & "  and  tb1.DIV between 01 and 18"              '区分レンジ
        ' Keeps a row when its own J0011 is nonzero or its DIV+18 partner's J0011 is nonzero. For
        ' example, DIV 5 with J0011 = 0 survives only if DIV 23 has J0011 <> 0. If no partner row
        ' exists, the subquery yields NULL and the comparison is not true, so the row's own J0011
        ' must be nonzero.
        sql = sql & "  and  (tb1.J0011<>0 " _
                  & " or  ( (select J0011 from JISY08F21E where " _
                           & " NENDO = tb1.NENDO" _
                           & "  and  TCD = tb1.TCD" _
                           & "  and  HCD = tb1.HCD" _
                           & "  and  DIV = tb1.DIV+18)" _
                           & " <>0)) "        '当月被保険者数
        Try
            read_Renamed = db.ExecuteSql2(sql)

            ' On an empty result, nothing is inserted and the method still returns True, leaving
            ' JISY07WK empty because of the earlier delete.
            If read_Renamed.HasRows Then
                Dim sqlw As String

                ' Each insert runs through the same db object while this reader is still open, one
                ' statement per source row.
                Do While read_Renamed.Read()

                    sqlw = "insert into JISY07WK("
                    sqlw = sqlw & "  NENDO"
                    sqlw = sqlw & " ,TUKI"
                    sqlw = sqlw & " ,TCD"
                    sqlw = sqlw & " ,HCD"
                    sqlw = sqlw & " ,DIV"
                    sqlw = sqlw & " ,CHKKEY"
                    sqlw = sqlw & " ,J0001"
                    sqlw = sqlw & " ,J0002"
                    sqlw = sqlw & " ,J0003"
                    sqlw = sqlw & " ,J0004"
                    sqlw = sqlw & " ,J0040"
                    sqlw = sqlw & " ,J0041"
                    sqlw = sqlw & " ,J0042"
                    sqlw = sqlw & " ,J0044"
                    sqlw = sqlw & " ,J0045"
                    sqlw = sqlw & ")"
                    sqlw = sqlw & " values("
                    ' NENDO, CHKKEY and J0001 to J0004 are wrapped in single quotes as text. The
                    ' numeric TCD, HCD and DIV below are written bare through ToString.
                    sqlw += " '" + read_Renamed("tb1_NENDO") + "'"
                    ' TUKI is the only column checked for DBNull; a null TUKI becomes the SQL
                    ' literal null instead of a quoted value.
                    sqlw += "," + IIf(IsDBNull(read_Renamed("tb1_TUKI")), "null", "'" & read_Renamed("tb1_TUKI") & "'")
                    sqlw = sqlw & "," & read_Renamed("tb1_TCD").ToString
                    sqlw = sqlw & "," & read_Renamed("tb1_HCD").ToString
                    sqlw = sqlw & "," & read_Renamed("tb1_DIV").ToString
                    sqlw += ",'" + read_Renamed("tb1_CHKKEY") + "'"
                    sqlw += ",'" + read_Renamed("tb1_J0001") + "'"
                    sqlw += ",'" + read_Renamed("tb1_J0002") + "'"
                    sqlw += ",'" + read_Renamed("tb1_J0003") + "'"
                    sqlw += ",'" + read_Renamed("tb1_J0004") + "'"
                    ' The source J0010 is stored in the work column J0040, which is the eleventh
                    ' name in the column list above.
                    sqlw += ",'" + read_Renamed("tb1_J0010") + "'"
                    ' Fills J0041 with this row's J0011 minus J0014, plus the same difference read
                    ' by Refer2 from the DIV+18 partner row. For example, J0011 = 120 and J0014 =
                    ' 20 here, with 50 and 10 in the partner, gives 100 + 40 = 140. The reader
                    ' values are Objects, so this arithmetic is late-bound.
                    sqlw = sqlw & "," & (read_Renamed("tb1_J0011") - read_Renamed("tb1_J0014") + Refer2("JISY08F21E", "J0011-J0014", "NENDO = '" & read_Renamed("tb1_NENDO") &
                                "' And TCD = " & read_Renamed("tb1_TCD") & " And HCD = " & read_Renamed("tb1_HCD") & " And DIV = " & (read_Renamed("tb1_DIV") + 18), "")).ToString
                    ' J0042 is always written as 0.
                    sqlw = sqlw & ",0"
                    ' The source J0017 goes into J0044 unchanged.
                    sqlw = sqlw & "," & read_Renamed("tb1_J0017").ToString
                    ' J0045 is always written as 0.
                    sqlw = sqlw & ",0"
                    sqlw = sqlw & ");"
                    db.ExecuteSql(sqlw)
                Loop
            End If

            ' Reached only after every selected row has been inserted. Exit Function still runs
            ' the Finally block below.
            J06004更21 = True
            Exit Function
        Catch e As System.Exception
            ' Keeps the original exception as InnerException and prefixes the message with the
            ' method name. Nothing in this method undoes inserts already issued before the
            ' failure.
            Throw New System.Exception(constFncName & " " & e.Message, e)
        Finally
            ' Runs on both the success and the exception path, so the reader is closed before
            ' control leaves.
            If read_Renamed IsNot Nothing Then read_Renamed.Dispose()
        End Try

    End Function

    '************************************************************************************************
    '* 備考      ： 月単位テーブル更新
    '*
    '************************************************************************************************
    Public Function J06004更22(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so Finally disposes only a reader that was actually opened.
        Dim read_Renamed As OdbcDataReader = Nothing
        Const constFncName As String = "J06004更22"
        Dim sql As String

        ' Failures arrive as exceptions, so the caller sees False only if an exception is caught
        ' and swallowed upstream.
        J06004更22 = False

        'Read処理MAIN
        sql = "select "
        ' PKSEQ is the key that each UPDATE in the loop uses to address exactly the row just read.
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200108 as tb1_J200108"
        sql = sql & ",tb1.J200109 as tb1_J200109"
        sql = sql & ",tb1.J200110 as tb1_J200110"
        sql = sql & ",tb1.J200111 as tb1_J200111"
        sql = sql & ",tb1.J200112 as tb1_J200112"
        sql = sql & ",tb1.J200113 as tb1_J200113"
        sql = sql & ",tb1.J200114 as tb1_J200114"
        sql = sql & ",tb1.J200115 as tb1_J200115"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200208 as tb1_J200208"
        sql = sql & ",tb1.J200209 as tb1_J200209"
        sql = sql & ",tb1.J200210 as tb1_J200210"
        sql = sql & ",tb1.J200211 as tb1_J200211"
        sql = sql & ",tb1.J200212 as tb1_J200212"
        sql = sql & ",tb1.J200213 as tb1_J200213"
        sql = sql & ",tb1.J200214 as tb1_J200214"
        sql = sql & ",tb1.J200215 as tb1_J200215"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200308 as tb1_J200308"
        sql = sql & ",tb1.J200309 as tb1_J200309"
        sql = sql & ",tb1.J200310 as tb1_J200310"
        sql = sql & ",tb1.J200311 as tb1_J200311"
        sql = sql & ",tb1.J200312 as tb1_J200312"
        sql = sql & ",tb1.J200313 as tb1_J200313"
        sql = sql & ",tb1.J200314 as tb1_J200314"
        sql = sql & ",tb1.J200315 as tb1_J200315"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J200408 as tb1_J200408"
        sql = sql & ",tb1.J200409 as tb1_J200409"
        sql = sql & ",tb1.J200410 as tb1_J200410"
        sql = sql & ",tb1.J200411 as tb1_J200411"
        sql = sql & ",tb1.J200412 as tb1_J200412"
        sql = sql & ",tb1.J200413 as tb1_J200413"
        sql = sql & ",tb1.J200414 as tb1_J200414"
        sql = sql & ",tb1.J200415 as tb1_J200415"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"
        sql = sql & ",tb1.J204010 as tb1_J204010"
        sql = sql & ",tb1.J204011 as tb1_J204011"
        sql = sql & ",tb1.J204012 as tb1_J204012"
        sql = sql & ",tb1.J204013 as tb1_J204013"
        sql = sql & ",tb1.J204014 as tb1_J204014"
        sql = sql & ",tb1.J204015 as tb1_J204015"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"
        sql = sql & ",tb1.J204110 as tb1_J204110"
        sql = sql & ",tb1.J204111 as tb1_J204111"
        sql = sql & ",tb1.J204112 as tb1_J204112"
        sql = sql & ",tb1.J204113 as tb1_J204113"
        sql = sql & ",tb1.J204114 as tb1_J204114"
        sql = sql & ",tb1.J204115 as tb1_J204115"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"
        sql = sql & ",tb1.J204410 as tb1_J204410"
        sql = sql & ",tb1.J204411 as tb1_J204411"
        sql = sql & ",tb1.J204412 as tb1_J204412"
        sql = sql & ",tb1.J204413 as tb1_J204413"
        sql = sql & ",tb1.J204414 as tb1_J204414"
        sql = sql & ",tb1.J204415 as tb1_J204415"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        sql = sql & ",tb1.J204510 as tb1_J204510"
        sql = sql & ",tb1.J204511 as tb1_J204511"
        sql = sql & ",tb1.J204512 as tb1_J204512"
        sql = sql & ",tb1.J204513 as tb1_J204513"
        sql = sql & ",tb1.J204514 as tb1_J204514"
        sql = sql & ",tb1.J204515 as tb1_J204515"
        ' Reads from and writes back to JISY07001 itself. Unlike J06004更21, nothing is deleted
        ' first; existing rows are only modified.
        sql = sql & " from JISY07001 as tb1"
        sql = sql & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' This is the same HCD selection as in J06004更21: a single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when gikbn1 = 0,
        ' or every SEL = 1 insurer when gikbn1 = 1. Any other value selects nothing.
        sql = sql & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( " _
                  & "(select SEL from 保険者マスタ where " _
                  & " TCD = tb1.TCD " _
                  & " and  HCD = tb1.HCD) " _
                  & " = 1 " _
                  & " and   " & gikbn1.ToString & "= 1))"
        ' Only DIV 3 rows are cleared. The literal 03 is compared numerically, so it matches DIV =
        ' 3.
        sql = sql & "  and  tb1.DIV = " & "03 "
        Try
            read_Renamed = db.ExecuteSql2(sql)

            ' With no matching rows, no update is sent and the method returns True.
            If read_Renamed.HasRows Then
                Dim sqlw As String
                ' One UPDATE per selected row, issued through db while this reader is still open
                ' on the same table.
                Do While read_Renamed.Read()
                    ' The SET list covers 60 text columns (J200101 to J200415 and J204001 to
                    ' J204015) and 45 numeric ones (J204101 to J204115, J204401 to J204415 and
                    ' J204501 to J204515).
                    sqlw = "UPDATE JISY07001 SET "
                    ' Every J2001xx through J2004xx column, and then J2040xx, is set to an empty
                    ' string rather than NULL.
                    sqlw = sqlw & " J200101 = ''"
                    sqlw = sqlw & ",J200102 = ''"
                    sqlw = sqlw & ",J200103 = ''"
                    sqlw = sqlw & ",J200104 = ''"
                    sqlw = sqlw & ",J200105 = ''"
                    sqlw = sqlw & ",J200106 = ''"
                    sqlw = sqlw & ",J200107 = ''"
                    sqlw = sqlw & ",J200108 = ''"
                    sqlw = sqlw & ",J200109 = ''"
                    sqlw = sqlw & ",J200110 = ''"
                    sqlw = sqlw & ",J200111 = ''"
                    sqlw = sqlw & ",J200112 = ''"
                    sqlw = sqlw & ",J200113 = ''"
                    sqlw = sqlw & ",J200114 = ''"
                    sqlw = sqlw & ",J200115 = ''"
                    sqlw = sqlw & ",J200201 = ''"
                    sqlw = sqlw & ",J200202 = ''"
                    sqlw = sqlw & ",J200203 = ''"
                    sqlw = sqlw & ",J200204 = ''"
                    sqlw = sqlw & ",J200205 = ''"
                    sqlw = sqlw & ",J200206 = ''"
                    sqlw = sqlw & ",J200207 = ''"
                    sqlw = sqlw & ",J200208 = ''"
                    sqlw = sqlw & ",J200209 = ''"
                    sqlw = sqlw & ",J200210 = ''"
                    sqlw = sqlw & ",J200211 = ''"
                    sqlw = sqlw & ",J200212 = ''"
                    sqlw = sqlw & ",J200213 = ''"
                    sqlw = sqlw & ",J200214 = ''"
                    sqlw = sqlw & ",J200215 = ''"
                    sqlw = sqlw & ",J200301 = ''"
                    sqlw = sqlw & ",J200302 = ''"
                    sqlw = sqlw & ",J200303 = ''"
                    sqlw = sqlw & ",J200304 = ''"
                    sqlw = sqlw & ",J200305 = ''"
                    sqlw = sqlw & ",J200306 = ''"
                    sqlw = sqlw & ",J200307 = ''"
                    sqlw = sqlw & ",J200308 = ''"
                    sqlw = sqlw & ",J200309 = ''"
                    sqlw = sqlw & ",J200310 = ''"
                    sqlw = sqlw & ",J200311 = ''"
                    sqlw = sqlw & ",J200312 = ''"
                    sqlw = sqlw & ",J200313 = ''"
                    sqlw = sqlw & ",J200314 = ''"
                    sqlw = sqlw & ",J200315 = ''"
                    sqlw = sqlw & ",J200401 = ''"
                    sqlw = sqlw & ",J200402 = ''"
                    sqlw = sqlw & ",J200403 = ''"
                    sqlw = sqlw & ",J200404 = ''"
                    sqlw = sqlw & ",J200405 = ''"
                    sqlw = sqlw & ",J200406 = ''"
                    sqlw = sqlw & ",J200407 = ''"
                    sqlw = sqlw & ",J200408 = ''"
                    sqlw = sqlw & ",J200409 = ''"
                    sqlw = sqlw & ",J200410 = ''"
                    sqlw = sqlw & ",J200411 = ''"
                    sqlw = sqlw & ",J200412 = ''"
                    sqlw = sqlw & ",J200413 = ''"
                    sqlw = sqlw & ",J200414 = ''"
                    sqlw = sqlw & ",J200415 = ''"
                    sqlw = sqlw & ",J204001 = ''"
                    sqlw = sqlw & ",J204002 = ''"
                    sqlw = sqlw & ",J204003 = ''"
                    sqlw = sqlw & ",J204004 = ''"
                    sqlw = sqlw & ",J204005 = ''"
                    sqlw = sqlw & ",J204006 = ''"
                    sqlw = sqlw & ",J204007 = ''"
                    sqlw = sqlw & ",J204008 = ''"
                    sqlw = sqlw & ",J204009 = ''"
                    sqlw = sqlw & ",J204010 = ''"
                    sqlw = sqlw & ",J204011 = ''"
                    sqlw = sqlw & ",J204012 = ''"
                    sqlw = sqlw & ",J204013 = ''"
                    sqlw = sqlw & ",J204014 = ''"
                    sqlw = sqlw & ",J204015 = ''"
                    ' From here on, the J2041xx, J2044xx and J2045xx columns are set to the
                    ' numeric literal 0. CStr(0) produces the text "0", which is spliced in
                    ' unquoted.
                    sqlw = sqlw & ",J204101 =  " & CStr(0)
                    sqlw = sqlw & ",J204102 =  " & CStr(0)
                    sqlw = sqlw & ",J204103 =  " & CStr(0)
                    sqlw = sqlw & ",J204104 =  " & CStr(0)
                    sqlw = sqlw & ",J204105 =  " & CStr(0)
                    sqlw = sqlw & ",J204106 =  " & CStr(0)
                    sqlw = sqlw & ",J204107 =  " & CStr(0)
                    sqlw = sqlw & ",J204108 =  " & CStr(0)
                    sqlw = sqlw & ",J204109 =  " & CStr(0)
                    sqlw = sqlw & ",J204110 =  " & CStr(0)
                    sqlw = sqlw & ",J204111 =  " & CStr(0)
                    sqlw = sqlw & ",J204112 =  " & CStr(0)
                    sqlw = sqlw & ",J204113 =  " & CStr(0)
                    sqlw = sqlw & ",J204114 =  " & CStr(0)
                    sqlw = sqlw & ",J204115 =  " & CStr(0)
                    sqlw = sqlw & ",J204401 =  " & CStr(0)
                    sqlw = sqlw & ",J204402 =  " & CStr(0)
                    sqlw = sqlw & ",J204403 =  " & CStr(0)
                    sqlw = sqlw & ",J204404 =  " & CStr(0)
                    sqlw = sqlw & ",J204405 =  " & CStr(0)
                    sqlw = sqlw & ",J204406 =  " & CStr(0)
                    sqlw = sqlw & ",J204407 =  " & CStr(0)
                    sqlw = sqlw & ",J204408 =  " & CStr(0)
                    sqlw = sqlw & ",J204409 =  " & CStr(0)
                    sqlw = sqlw & ",J204410 =  " & CStr(0)
                    sqlw = sqlw & ",J204411 =  " & CStr(0)
                    sqlw = sqlw & ",J204412 =  " & CStr(0)
                    sqlw = sqlw & ",J204413 =  " & CStr(0)
                    sqlw = sqlw & ",J204414 =  " & CStr(0)
                    sqlw = sqlw & ",J204415 =  " & CStr(0)
                    sqlw = sqlw & ",J204501 =  " & CStr(0)
                    sqlw = sqlw & ",J204502 =  " & CStr(0)
                    sqlw = sqlw & ",J204503 =  " & CStr(0)
                    sqlw = sqlw & ",J204504 =  " & CStr(0)
                    sqlw = sqlw & ",J204505 =  " & CStr(0)
                    sqlw = sqlw & ",J204506 =  " & CStr(0)
                    sqlw = sqlw & ",J204507 =  " & CStr(0)
                    sqlw = sqlw & ",J204508 =  " & CStr(0)
                    sqlw = sqlw & ",J204509 =  " & CStr(0)
                    sqlw = sqlw & ",J204510 =  " & CStr(0)
                    sqlw = sqlw & ",J204511 =  " & CStr(0)
                    sqlw = sqlw & ",J204512 =  " & CStr(0)
                    sqlw = sqlw & ",J204513 =  " & CStr(0)
                    sqlw = sqlw & ",J204514 =  " & CStr(0)
                    sqlw = sqlw & ",J204515 =  " & CStr(0)
                    ' PKSEQ is concatenated without quotes, so the update matches on the numeric
                    ' key of the row just read and touches one row per loop pass.
                    sqlw += " where PKSEQ = " & read_Renamed("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sqlw)
                Loop
            End If

            ' Set only after every DIV 3 row has been updated. Exit Function then leaves through
            ' Finally.
            J06004更22 = True
            Exit Function
        Catch e As System.Exception
            ' Prefixes the message with the method name and keeps the cause as InnerException.
            ' Updates already sent before the failure are not reverted by this method.
            Throw New System.Exception(constFncName & " " & e.Message, e)
        Finally
            ' Disposes the reader on both success and failure so the open read does not outlive
            ' the call.
            If read_Renamed IsNot Nothing Then read_Renamed.Dispose()
        End Try

    End Function

End Class
