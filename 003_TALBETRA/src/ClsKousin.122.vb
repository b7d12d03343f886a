' Copies per-insurer figures from JISY08F31D into JISY07001 in two passes through the JISY07WK
' work table. J06004更31 empties the work table and fills it with one row per qualifying JISY08F31D
' row (DIV 1 to 18), folding in the companion row at DIV+18. J06004更23 then joins each DIV 03 row
' of JISY07001 to those work rows and writes each work row's values into the JISY07001 columns
' whose last two digits equal the work row's DIV. Both filter on the shared year, TCD and HCD
' globals, and gikbn1 picks either the single global HCD (0) or every HCD with SEL = 1 in 保険者マスタ
' (1). Because J06004更23 only reads JISY07WK, J06004更31 has to run first with the same globals and
' gikbn1.
Option Strict Off

Partial Public Class ClsKousin

    ''' <summary>
    ''' Applies the work rows in JISY07WK to JISY07001 and returns True once the loop finishes; an
    ''' empty result also returns True without updating anything.
    ''' </summary>
    Public Function J06004更23(gikbn1 As Integer) As Boolean                '' Add 2019/05/09
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim result As Boolean = False
        Dim sql As String = ""
        Dim KOUSIN As String
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"
        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"
        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"
        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0001 as tb2_J0001"
        sql += ",tb2.J0002 as tb2_J0002"
        sql += ",tb2.J0003 as tb2_J0003"
        sql += ",tb2.J0004 as tb2_J0004"
        sql += ",tb2.J0040 as tb2_J0040"
        sql += ",tb2.J0041 as tb2_J0041"
        sql += ",tb2.J0044 as tb2_J0044"
        sql += " from JISY07001 as tb1"
        sql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"        '' Mod 2019/05/09
        ' gikbn1 = 0 keeps only the row for the global HCD, gikbn1 = 1 keeps every HCD whose
        ' 保険者マスタ SEL is 1, and any other value matches neither branch, so nothing is updated. Only
        ' the DIV 03 row of JISY07001 is the target, and tb2.DIV <= 9 matters because the target
        ' columns selected above run only from suffix 01 to 09.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 03  and  tb2.DIV <= 9"
        Try
            dr = db.ExecuteSql2(sql)
            If dr.HasRows = True Then
                While dr.Read = True
                    ' The work row's DIV becomes a two-digit column suffix: DIV 4 gives "04", so
                    ' the statement sets J200104, J200204, J200304, J200404, J204004, J204104,
                    ' J204404 and J204504 on the one JISY07001 row named by PKSEQ.
                    Dim J2DIV As Integer = dr("tb2_DIV")
                    KOUSIN = "UPDATE JISY07001 SET "
                    ' Text values have single quotes doubled so they stay inside the SQL literal;
                    ' J0041 and J0044 below are numbers and are written without quotes.
                    KOUSIN += " J2001" & J2DIV.ToString("d2") & "='" + dr("tb2_J0001").ToString().Replace("'", "''") + "'"
                    KOUSIN += ",J2002" & J2DIV.ToString("d2") & "='" + dr("tb2_J0002").ToString().Replace("'", "''") + "'"
                    KOUSIN += ",J2003" & J2DIV.ToString("d2") & "='" + dr("tb2_J0003").ToString().Replace("'", "''") + "'"
                    KOUSIN += ",J2004" & J2DIV.ToString("d2") & "='" + dr("tb2_J0004").ToString().Replace("'", "''") + "'"
                    KOUSIN += ",J2040" & J2DIV.ToString("d2") & "='" + dr("tb2_J0040").ToString().Replace("'", "''") + "'"
                    KOUSIN += ",J2041" & J2DIV.ToString("d2") & "=" & dr("tb2_J0041")
                    KOUSIN += ",J2044" & J2DIV.ToString("d2") & "=" & dr("tb2_J0044")
                    ' J2045xx is the product of J0041 and J0044, e.g. 120 × 3 = 360, passed
                    ' through cm.Round with arguments 0 and 1; the format pattern prints it as
                    ' plain digits with no group separators and at least one digit.
                    KOUSIN += ",J2045" & J2DIV.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(CDec(dr("tb2_J0041") * dr("tb2_J0044")), 0, 1))
                    KOUSIN += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Each row is written by its own statement, so if a later update fails, the
                    ' updates already sent by this loop are not undone here.
                    db.ExecuteSql(KOUSIN)
                End While
            End If
            Return True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can tell which pass failed.
            Throw New Exception("J06004更23 " + ex.Message, ex)
        Finally
            ' The reader is disposed on every path, including when an update inside the loop
            ' throws.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F31D with the rows J06004更23 later applies; returns True when
    ''' every insert has been sent.
    ''' </summary>
    Public Function J06004更31(gikbn1 As Integer) As Boolean                '' Add 2019/05/09
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim result As Boolean = False
        Dim sql As String = ""
        Dim strinsert As String
        ' The work table is cleared first so only rows from this call remain, whatever year or
        ' insurer an earlier call used.
        db.ExecuteSql("Delete From JISY07WK")       '' Add 2019/05/09
        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0002 as tb1_J0002"
        sql += ",tb1.J0003 as tb1_J0003"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0010 as tb1_J0010"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += " from JISY08F31D as tb1"
        ' Rows qualify with non-empty J0010, HCD from 1 to 299 and DIV from 1 to 18, and either
        ' their own J0011 or that of the companion row at DIV+18 must be nonzero; for DIV 5 the
        ' companion is DIV 23. gikbn1 selects insurers the same way as in J06004更23.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.J0010<>''  and  tb1.HCD between 001 and 299  and  tb1.DIV between 01 and 18  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F31D where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "
        Try
            dr = db.ExecuteSql2(sql)
            If dr.HasRows = True Then
                While dr.Read = True
                    strinsert = "insert into JISY07WK("
                    strinsert += "  NENDO"
                    strinsert += " ,TUKI"
                    strinsert += " ,TCD"
                    strinsert += " ,HCD"
                    strinsert += " ,DIV"
                    strinsert += " ,CHKKEY"
                    strinsert += " ,J0001"
                    strinsert += " ,J0002"            '' Add 2019/05/09
                    strinsert += " ,J0003"            '' Add 2019/05/09
                    strinsert += " ,J0004"            '' Add 2019/05/09
                    strinsert += " ,J0040"            '' Add 2019/05/09
                    strinsert += " ,J0041"
                    strinsert += " ,J0042"
                    strinsert += " ,J0044"
                    strinsert += " ,J0045"
                    strinsert += ")"
                    strinsert += " values("
                    strinsert += " '" + dr("tb1_NENDO") + "'"
                    ' A missing TUKI is written as SQL null rather than as a quoted value.
                    strinsert += "," + IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI") & "'")
                    strinsert += "," & dr("tb1_TCD").ToString
                    strinsert += "," & dr("tb1_HCD").ToString
                    strinsert += "," & dr("tb1_DIV").ToString
                    strinsert += ",'" + dr("tb1_CHKKEY") + "'"
                    strinsert += ",'" + dr("tb1_J0001") + "'"
                    strinsert += ",'" + dr("tb1_J0002") + "'"
                    strinsert += ",'" + dr("tb1_J0003") + "'"
                    strinsert += ",'" + dr("tb1_J0004") + "'"
                    ' J0010 is stored as the work row's J0040, which J06004更23 copies into
                    ' J2040xx.
                    strinsert += ",'" + dr("tb1_J0010") + "'"
                    ' J0041 combines both halves: J0011 - J0014 of this row plus the J0011-J0014
                    ' value that Refer2 reads for the DIV+18 row, e.g. (100 - 20) + (50 - 10) =
                    ' 120 when the companion holds 50 and 10.
                    strinsert += "," & ((dr("tb1_J0011") - dr("tb1_J0014")) + Refer2("JISY08F31D", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & (dr("tb1_DIV") + 18), "")).ToString
                    ' J0042 and J0045 are set to 0; J06004更23 reads neither of them.
                    strinsert += ",0"
                    ' J0017 becomes J0044, the factor J06004更23 multiplies J0041 by to produce
                    ' J2045xx.
                    strinsert += "," & dr("tb1_J0017").ToString
                    strinsert += ",0"
                    strinsert += ");"
                    db.ExecuteSql(strinsert)
                End While
            End If
            Return True
        Catch ex As Exception
            Throw New Exception("J06004更31 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

End Class
