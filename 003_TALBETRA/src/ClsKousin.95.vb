' Moves figures from JISY08F221 through the work table JISY07WK into numbered column slots of
' JISY07001, for the rows picked out by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the gikbn1 switch.
' J06001更21 empties JISY07WK and refills it with one row for each qualifying JISY08F221 row,
' adding in the amounts of that row's DIV+30 partner. J06001Z更13 joins JISY07WK rows with DIV 16
' to 30 to the DIV 04 rows of JISY07001 and writes each work row into slot DIV-15, so it only sees
' what the work table holds when it runs. All SQL is built as text and run through the shared db
' object, with text values passed through EscapeSqlTextSafe. Each public method either returns
' True or throws an exception prefixed with its own name.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Pairs each DIV 04 row of JISY07001 with the JISY07WK rows of the same NENDO, TCD and HCD
    ''' whose DIV is 16 to 30, and copies each work row into the JISY07001 columns ending in DIV-15.
    ''' If the join returns no rows at all, it instead sets SEL = 1 on the matching DIV 04 rows with
    ''' HCD 1 to 299.
    ''' </summary>
    Public Function J06001Z更13(ByVal gikbn1 As Integer) As Boolean
        Dim cn As Data.Odbc.OdbcDataReader = Nothing
        Dim rtnSts As Boolean = False

        Dim sql As String = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J100101 as tb1_J100101"
        sql &= ",tb1.J100102 as tb1_J100102"
        sql &= ",tb1.J100103 as tb1_J100103"
        sql &= ",tb1.J100104 as tb1_J100104"
        sql &= ",tb1.J100105 as tb1_J100105"
        sql &= ",tb1.J100106 as tb1_J100106"
        sql &= ",tb1.J100107 as tb1_J100107"
        sql &= ",tb1.J100108 as tb1_J100108"
        sql &= ",tb1.J100109 as tb1_J100109"
        sql &= ",tb1.J100110 as tb1_J100110"
        sql &= ",tb1.J100111 as tb1_J100111"
        sql &= ",tb1.J100112 as tb1_J100112"
        sql &= ",tb1.J100113 as tb1_J100113"
        sql &= ",tb1.J100114 as tb1_J100114"
        sql &= ",tb1.J100115 as tb1_J100115"
        sql &= ",tb1.J100201 as tb1_J100201"
        sql &= ",tb1.J100202 as tb1_J100202"
        sql &= ",tb1.J100203 as tb1_J100203"
        sql &= ",tb1.J100204 as tb1_J100204"
        sql &= ",tb1.J100205 as tb1_J100205"
        sql &= ",tb1.J100206 as tb1_J100206"
        sql &= ",tb1.J100207 as tb1_J100207"
        sql &= ",tb1.J100208 as tb1_J100208"
        sql &= ",tb1.J100209 as tb1_J100209"
        sql &= ",tb1.J100210 as tb1_J100210"
        sql &= ",tb1.J100211 as tb1_J100211"
        sql &= ",tb1.J100212 as tb1_J100212"
        sql &= ",tb1.J100213 as tb1_J100213"
        sql &= ",tb1.J100214 as tb1_J100214"
        sql &= ",tb1.J100215 as tb1_J100215"
        sql &= ",tb1.J100301 as tb1_J100301"
        sql &= ",tb1.J100302 as tb1_J100302"
        sql &= ",tb1.J100303 as tb1_J100303"
        sql &= ",tb1.J100304 as tb1_J100304"
        sql &= ",tb1.J100305 as tb1_J100305"
        sql &= ",tb1.J100306 as tb1_J100306"
        sql &= ",tb1.J100307 as tb1_J100307"
        sql &= ",tb1.J100308 as tb1_J100308"
        sql &= ",tb1.J100309 as tb1_J100309"
        sql &= ",tb1.J100310 as tb1_J100310"
        sql &= ",tb1.J100311 as tb1_J100311"
        sql &= ",tb1.J100312 as tb1_J100312"
        sql &= ",tb1.J100313 as tb1_J100313"
        sql &= ",tb1.J100314 as tb1_J100314"
        sql &= ",tb1.J100315 as tb1_J100315"
        sql &= ",tb1.J100401 as tb1_J100401"
        sql &= ",tb1.J100402 as tb1_J100402"
        sql &= ",tb1.J100403 as tb1_J100403"
        sql &= ",tb1.J100404 as tb1_J100404"
        sql &= ",tb1.J100405 as tb1_J100405"
        sql &= ",tb1.J100406 as tb1_J100406"
        sql &= ",tb1.J100407 as tb1_J100407"
        sql &= ",tb1.J100408 as tb1_J100408"
        sql &= ",tb1.J100409 as tb1_J100409"
        sql &= ",tb1.J100410 as tb1_J100410"
        sql &= ",tb1.J100411 as tb1_J100411"
        sql &= ",tb1.J100412 as tb1_J100412"
        sql &= ",tb1.J100413 as tb1_J100413"
        sql &= ",tb1.J100414 as tb1_J100414"
        sql &= ",tb1.J100415 as tb1_J100415"
        sql &= ",tb1.J104001 as tb1_J104001"
        sql &= ",tb1.J104002 as tb1_J104002"
        sql &= ",tb1.J104003 as tb1_J104003"
        sql &= ",tb1.J104004 as tb1_J104004"
        sql &= ",tb1.J104005 as tb1_J104005"
        sql &= ",tb1.J104006 as tb1_J104006"
        sql &= ",tb1.J104007 as tb1_J104007"
        sql &= ",tb1.J104008 as tb1_J104008"
        sql &= ",tb1.J104009 as tb1_J104009"
        sql &= ",tb1.J104010 as tb1_J104010"
        sql &= ",tb1.J104011 as tb1_J104011"
        sql &= ",tb1.J104012 as tb1_J104012"
        sql &= ",tb1.J104013 as tb1_J104013"
        sql &= ",tb1.J104014 as tb1_J104014"
        sql &= ",tb1.J104015 as tb1_J104015"
        sql &= ",tb1.J104101 as tb1_J104101"
        sql &= ",tb1.J104102 as tb1_J104102"
        sql &= ",tb1.J104103 as tb1_J104103"
        sql &= ",tb1.J104104 as tb1_J104104"
        sql &= ",tb1.J104105 as tb1_J104105"
        sql &= ",tb1.J104106 as tb1_J104106"
        sql &= ",tb1.J104107 as tb1_J104107"
        sql &= ",tb1.J104108 as tb1_J104108"
        sql &= ",tb1.J104109 as tb1_J104109"
        sql &= ",tb1.J104110 as tb1_J104110"
        sql &= ",tb1.J104111 as tb1_J104111"
        sql &= ",tb1.J104112 as tb1_J104112"
        sql &= ",tb1.J104113 as tb1_J104113"
        sql &= ",tb1.J104114 as tb1_J104114"
        sql &= ",tb1.J104115 as tb1_J104115"
        sql &= ",tb1.J104201 as tb1_J104201"
        sql &= ",tb1.J104202 as tb1_J104202"
        sql &= ",tb1.J104203 as tb1_J104203"
        sql &= ",tb1.J104204 as tb1_J104204"
        sql &= ",tb1.J104205 as tb1_J104205"
        sql &= ",tb1.J104206 as tb1_J104206"
        sql &= ",tb1.J104207 as tb1_J104207"
        sql &= ",tb1.J104208 as tb1_J104208"
        sql &= ",tb1.J104209 as tb1_J104209"
        sql &= ",tb1.J104210 as tb1_J104210"
        sql &= ",tb1.J104211 as tb1_J104211"
        sql &= ",tb1.J104212 as tb1_J104212"
        sql &= ",tb1.J104213 as tb1_J104213"
        sql &= ",tb1.J104214 as tb1_J104214"
        sql &= ",tb1.J104215 as tb1_J104215"
        sql &= ",tb1.J104401 as tb1_J104401"
        sql &= ",tb1.J104402 as tb1_J104402"
        sql &= ",tb1.J104403 as tb1_J104403"
        sql &= ",tb1.J104404 as tb1_J104404"
        sql &= ",tb1.J104405 as tb1_J104405"
        sql &= ",tb1.J104406 as tb1_J104406"
        sql &= ",tb1.J104407 as tb1_J104407"
        sql &= ",tb1.J104408 as tb1_J104408"
        sql &= ",tb1.J104409 as tb1_J104409"
        sql &= ",tb1.J104410 as tb1_J104410"
        sql &= ",tb1.J104411 as tb1_J104411"
        sql &= ",tb1.J104412 as tb1_J104412"
        sql &= ",tb1.J104413 as tb1_J104413"
        sql &= ",tb1.J104414 as tb1_J104414"
        sql &= ",tb1.J104415 as tb1_J104415"
        sql &= ",tb1.J104501 as tb1_J104501"
        sql &= ",tb1.J104502 as tb1_J104502"
        sql &= ",tb1.J104503 as tb1_J104503"
        sql &= ",tb1.J104504 as tb1_J104504"
        sql &= ",tb1.J104505 as tb1_J104505"
        sql &= ",tb1.J104506 as tb1_J104506"
        sql &= ",tb1.J104507 as tb1_J104507"
        sql &= ",tb1.J104508 as tb1_J104508"
        sql &= ",tb1.J104509 as tb1_J104509"
        sql &= ",tb1.J104510 as tb1_J104510"
        sql &= ",tb1.J104511 as tb1_J104511"
        sql &= ",tb1.J104512 as tb1_J104512"
        sql &= ",tb1.J104513 as tb1_J104513"
        sql &= ",tb1.J104514 as tb1_J104514"
        sql &= ",tb1.J104515 as tb1_J104515"
        sql &= ",tb1.J104701 as tb1_J104701"
        sql &= ",tb1.J104702 as tb1_J104702"
        sql &= ",tb1.J104703 as tb1_J104703"
        sql &= ",tb1.J104704 as tb1_J104704"
        sql &= ",tb1.J104705 as tb1_J104705"
        sql &= ",tb1.J104706 as tb1_J104706"
        sql &= ",tb1.J104707 as tb1_J104707"
        sql &= ",tb1.J104708 as tb1_J104708"
        sql &= ",tb1.J104709 as tb1_J104709"
        sql &= ",tb1.J104710 as tb1_J104710"
        sql &= ",tb1.J104711 as tb1_J104711"
        sql &= ",tb1.J104712 as tb1_J104712"
        sql &= ",tb1.J104713 as tb1_J104713"
        sql &= ",tb1.J104714 as tb1_J104714"
        sql &= ",tb1.J104715 as tb1_J104715"
        sql &= ",tb1.J104801 as tb1_J104801"
        sql &= ",tb1.J104802 as tb1_J104802"
        sql &= ",tb1.J104803 as tb1_J104803"
        sql &= ",tb1.J104804 as tb1_J104804"
        sql &= ",tb1.J104805 as tb1_J104805"
        sql &= ",tb1.J104806 as tb1_J104806"
        sql &= ",tb1.J104807 as tb1_J104807"
        sql &= ",tb1.J104808 as tb1_J104808"
        sql &= ",tb1.J104809 as tb1_J104809"
        sql &= ",tb1.J104810 as tb1_J104810"
        sql &= ",tb1.J104811 as tb1_J104811"
        sql &= ",tb1.J104812 as tb1_J104812"
        sql &= ",tb1.J104813 as tb1_J104813"
        sql &= ",tb1.J104814 as tb1_J104814"
        sql &= ",tb1.J104815 as tb1_J104815"
        ' tb2.DIV decides which numbered slot of JISY07001 receives this work row.
        sql &= ",tb2.DIV as tb2_DIV"

        ' These seven work-table values feed the J1001xx to J1045xx slot columns written in the
        ' update loop.
        sql &= ",tb2.J0001 as tb2_J0001"
        sql &= ",tb2.J0002 as tb2_J0002"
        sql &= ",tb2.J0003 as tb2_J0003"
        sql &= ",tb2.J0004 as tb2_J0004"
        sql &= ",tb2.J0040 as tb2_J0040"
        sql &= ",tb2.J0041 as tb2_J0041"
        sql &= ",tb2.J0044 as tb2_J0044"

        ' The join matches on NENDO, TCD and HCD, so one DIV 04 row can meet several work rows;
        ' the where clause limits the work side to DIV 16 to 30.
        sql &= " from JISY07001 as tb1"
        sql &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is spliced in as a literal and the database tests it per row: 0 keeps only HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every HCD of the TCD whose 保険者マスタ row has SEL = 1, and any other
        ' value makes both branches false and selects nothing. A missing 保険者マスタ row makes the
        ' subquery NULL, which never equals 1, so that HCD is left out.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD)  = 1 " _
            & " and   " & gikbn1.ToString & "= 1))" _
            & " and  tb1.NENDO = tb2.NENDO " _
            & " and  tb1.TCD = tb2.TCD " _
            & " and  tb1.HCD = tb2.HCD " _
            & " and  tb1.DIV = 04 " _
            & " and  tb2.DIV >= 16 " _
            & " and  tb2.DIV <= 30"
        Try

            cn = db.ExecuteSql2(sql)
            ' The slot updates and the SEL fallback exclude each other: SEL is set only when the
            ' whole scope yields no joined row, not separately for each HCD.
            If cn.HasRows = True Then
                While cn.Read
                    ' Maps work DIV 16..30 onto slots 1..15; DIV 16 gives 1, which d2 formats as
                    ' "01", so the columns are J100101, J100201 and so on, and DIV 30 gives 15 and
                    ' J100115.
                    Dim DIVV As Integer = (cn("tb2_DIV") - 15)
                    sql = "UPDATE JISY07001 SET "
                    ' Text sources are quoted after their apostrophes are doubled; a NULL source
                    ' is written as an empty string, not as SQL NULL.
                    sql += " J1001" & DIVV.ToString("d2") & "='" + EscapeSqlTextSafe(cn("tb2_J0001")) + "'"
                    sql += ",J1002" & DIVV.ToString("d2") & "='" + EscapeSqlTextSafe(cn("tb2_J0002")) + "'"
                    sql += ",J1003" & DIVV.ToString("d2") & "='" + EscapeSqlTextSafe(cn("tb2_J0003")) + "'"
                    sql += ",J1004" & DIVV.ToString("d2") & "='" + EscapeSqlTextSafe(cn("tb2_J0004")) + "'"
                    sql += ",J1040" & DIVV.ToString("d2") & "='" + EscapeSqlTextSafe(cn("tb2_J0040")) + "'"
                    ' J0041 and J0044 are numeric and go into the statement without quotes.
                    sql += ",J1041" & DIVV.ToString("d2") & "=" & cn("tb2_J0041")
                    sql += ",J1044" & DIVV.ToString("d2") & "=" & cn("tb2_J0044")
                    ' J1045xx is J0041 times J0044 passed through cm.Round with arguments 0 and 1,
                    ' then formatted by ###########0 with no decimal places and at least one
                    ' digit, so a zero product is written as 0.
                    sql += ",J1045" & DIVV.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(cn("tb2_J0041") * cn("tb2_J0044"), 0, 1))
                    ' PKSEQ limits the update to the one JISY07001 row of this pair; two work rows
                    ' with the same key and DIV would write the same slot, and whichever is read
                    ' last wins.
                    sql += " where PKSEQ = " & cn("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                End While
            Else
                ' Uses the same scope filter as the select and adds an HCD 1 to 299 range that the
                ' select does not apply.
                sql = "UPDATE JISY07001 as tb1 SET "
                sql += " SEL = 1"
                sql += " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                    & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                    & " and  HCD = tb1.HCD)  = 1 " _
                    & " and   " & gikbn1.ToString & "= 1))" _
                    & " and  tb1.HCD between 001 and 299 " _
                    & " and  tb1.DIV = 04 "
                db.ExecuteSql(sql)
            End If
            ' Reached only when nothing threw; because Catch always rethrows, the method never
            ' returns False.
            rtnSts = True
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as the inner exception.
            Throw New Exception("J06001Z更13 " + ex.Message, ex)
        Finally
            ' Runs on both the normal and the failing path, so the reader is closed before the
            ' exception reaches the caller.
            If cn IsNot Nothing Then cn.Dispose()
        End Try

        Return rtnSts

    End Function
    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F221 rows with DIV 1 to 30 and HCD 1 to 299, using the same
    ''' gikbn1 scope rule as J06001Z更13. The delete runs outside the Try, so every call empties the
    ''' table even when the select finds nothing, and a failing delete reaches the caller without
    ''' the method-name prefix.
    ''' </summary>
    Public Function J06001更21(ByVal gikbn1 As Integer) As Boolean
        Dim cn As Data.Odbc.OdbcDataReader = Nothing
        Dim rtnSts As Boolean = False

        '削除
        db.ExecuteSql("Delete From JISY07WK")

        Dim sql As String = "select "

        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"

        ' J0001 to J0004 are copied unchanged, J0010 becomes J0040, J0011 and J0014 feed J0041,
        ' and J0017 becomes J0044 in the work row.
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0017 as tb1_J0017"

        sql &= " from JISY08F221 as tb1"
        ' Besides the scope filter, a row needs a non-empty J0010 and a nonzero J0011 on itself or
        ' on its DIV+30 partner; a DIV 7 row with J0011 = 0 still qualifies when the DIV 37 row's
        ' J0011 is 5. With no partner row the subquery is NULL, and only the row's own J0011
        ' counts.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD)  = 1 " _
            & " and   " & gikbn1.ToString & "= 1)) " _
            & " and  tb1.J0010<>'' " _
            & " and  tb1.HCD between 001 and 299 " _
            & " and  tb1.DIV between 01 and 30 " _
            & " and  (tb1.J0011<>0 " _
            & " or  ( (select J0011 from JISY08F221 where  NENDO = tb1.NENDO " _
            & " and  TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD " _
            & " and  DIV = tb1.DIV+30) <>0)) "

        Try
            cn = db.ExecuteSql2(sql)
            ' With no qualifying rows the work table stays empty after the delete.
            If cn.HasRows = True Then

                While cn.Read
                    sql = "insert into JISY07WK("
                    sql += "  NENDO"
                    sql += " ,TUKI"
                    sql += " ,TCD"
                    sql += " ,HCD"
                    sql += " ,DIV"
                    sql += " ,CHKKEY"
                    sql += " ,J0001"
                    sql += " ,J0002"
                    sql += " ,J0003"
                    sql += " ,J0004"
                    sql += " ,J0040"
                    sql += " ,J0041"
                    sql += " ,J0042"
                    sql += " ,J0044"
                    sql += " ,J0045"
                    sql += ")"
                    sql += " values("
                    sql += " '" + EscapeSqlTextSafe(cn("tb1_NENDO")) + "'"
                    ' IIf evaluates both branches, so EscapeSqlTextSafe also runs for a DBNull
                    ' TUKI; it returns an empty string there, and the null branch is the one used.
                    sql += "," + IIf(IsDBNull(cn("tb1_TUKI")), "null", "'" & EscapeSqlTextSafe(cn("tb1_TUKI")) & "'")
                    ' TCD, HCD and DIV go in unquoted as numeric values.
                    sql += "," & cn("tb1_TCD").ToString
                    sql += "," & cn("tb1_HCD").ToString
                    sql += "," & cn("tb1_DIV").ToString
                    sql += ",'" + EscapeSqlTextSafe(cn("tb1_CHKKEY")) + "'"

                    sql += ",'" + EscapeSqlTextSafe(cn("tb1_J0001")) + "'"
                    sql += ",'" + EscapeSqlTextSafe(cn("tb1_J0002")) + "'"
                    sql += ",'" + EscapeSqlTextSafe(cn("tb1_J0003")) + "'"
                    sql += ",'" + EscapeSqlTextSafe(cn("tb1_J0004")) + "'"

                    sql += ",'" + EscapeSqlTextSafe(cn("tb1_J0010")) + "'"
                    ' J0041 is this row's J0011 - J0014 plus the value Refer2 returns for
                    ' J0011-J0014 on the DIV+30 row. Arithmetic binds tighter than &, so DIV 3
                    ' builds "DIV = 33". With J0011 100 and J0014 20 here and a Refer2 result of
                    ' 40, J0041 is 80 + 40 = 120.
                    sql += "," & ((cn("tb1_J0011") - cn("tb1_J0014")) + Refer2("JISY08F221", "J0011-J0014", "NENDO = '" & EscapeSqlTextSafe(cn("tb1_NENDO")) & "' And TCD = " & cn("tb1_TCD") & " And HCD = " & cn("tb1_HCD") & " And DIV = " & cn("tb1_DIV") + 30, "")).ToString

                    ' J0042 starts at 0.
                    sql += ",0"

                    ' J0017 becomes J0044, the second factor of the J1045 product in J06001Z更13.
                    sql += "," & cn("tb1_J0017").ToString

                    ' J0045 is stored as 0; J06001Z更13 computes the product for the J1045 slot
                    ' itself rather than reading this column.
                    sql += ",0"

                    sql += ");"
                    db.ExecuteSql(sql)
                End While

            End If
            ' True only on completion; failures are rethrown, never reported as False.
            rtnSts = True
        Catch ex As Exception
            Throw New Exception("J06001更21 " + ex.Message, ex)
        Finally
            If cn IsNot Nothing Then cn.Dispose()
        End Try

        Return rtnSts
    End Function

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal: Nothing and DBNull give an empty string,
    ''' and anything else is converted with CStr and has each apostrophe doubled, so a'b becomes
    ''' a''b.
    ''' </summary>
    Private Function EscapeSqlTextSafe(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        Return CStr(value).Replace("'", "''")
    End Function
End Class
