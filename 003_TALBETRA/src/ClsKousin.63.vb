' Three steps maintain JISY07011 rows with DIV 13 for the year gﾈﾝﾄﾞ and code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
' J060114Z更23 copies each matching JISY07WK row (DIV 10 to 18) into the numbered column set of its
' JISY07011 row that the WK DIV selects. J060114Z更24 sets SEL to 1 on rows with fewer than ten
' JISY07WK rows for their NENDO, TCD and HCD, and J060114Z更25 deletes the rows whose SEL is 1.
' Because 更25 acts only on the SEL flags that 更24 writes, the rows it removes depend on whether
' 更24 has already run. Each step builds its SQL by string concatenation and, on any error, throws
' a new exception that starts with its own name and wraps the original.
Option Explicit On 

Imports System
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '***************************************************************************
    '処理概要:  実績様式条収録データ更新（給付費） 
    '戻り値:　True:正常終了、False:異常終了
    '***************************************************************************
    Public Function J060114Z更23(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim strSQL As String = ""
        ' Pairs each JISY07011 row with every JISY07WK row of the same NENDO, TCD and HCD, so one
        ' JISY07011 row can be read and updated up to nine times, once per WK DIV.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200208 as tb1_J200208"
        strSQL = strSQL & ",tb1.J200209 as tb1_J200209"
        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200308 as tb1_J200308"
        strSQL = strSQL & ",tb1.J200309 as tb1_J200309"
        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J200408 as tb1_J200408"
        strSQL = strSQL & ",tb1.J200409 as tb1_J200409"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234108 as tb1_J234108"
        strSQL = strSQL & ",tb1.J234109 as tb1_J234109"
        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J234508 as tb1_J234508"
        strSQL = strSQL & ",tb1.J234509 as tb1_J234509"
        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264108 as tb1_J264108"
        strSQL = strSQL & ",tb1.J264109 as tb1_J264109"
        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & ",tb1.J264508 as tb1_J264508"
        strSQL = strSQL & ",tb1.J264509 as tb1_J264509"
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & ",tb2.J0341 as tb2_J0341"
        strSQL = strSQL & ",tb2.J0641 as tb2_J0641"
        strSQL = strSQL & " from JISY07011 as tb1"
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is spliced in as a literal, so 0 keeps only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps HCDs whose
        ' 保険者マスタ SEL is 1, and any other value matches nothing; the subquery must find at most one
        ' 保険者マスタ row per TCD and HCD or the database rejects the query.
        strSQL = strSQL & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        strSQL = strSQL & " and  HCD = tb1.HCD)  = 1"
        strSQL = strSQL & " and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO "
        strSQL = strSQL & " and  tb1.TCD = tb2.TCD "
        strSQL = strSQL & " and  tb1.HCD = tb2.HCD "
        ' The 10 to 18 range is what keeps nwcol below between 1 and 9, matching the suffixes 01
        ' to 09 of the target columns.
        strSQL = strSQL & " and  tb2.DIV >= 10 "
        strSQL = strSQL & " and  tb2.DIV <= 18 "
        strSQL = strSQL & " and  tb1.DIV = 13"
        Dim uSQL As String
        Try
            dr = db.ExecuteSql2(strSQL)
            ' With no rows, nothing is updated and the method still returns True.
            If dr.HasRows = True Then
                While dr.Read
                    ' These values are converted implicitly to Decimal, so a null in any of these
                    ' WK columns cannot convert and surfaces as the wrapped exception.
                    Dim J0041 As Decimal = dr("tb2_J0041")
                    ' The value returned by cm.Round with 4 is used both as the stored J2044 value
                    ' and as the multiplier for all three products below.
                    Dim J0044 As Decimal = cm.Round(dr("tb2_J0044"), 4)
                    Dim J0341 As Decimal = dr("tb2_J0341")
                    Dim J0641 As Decimal = dr("tb2_J0641")
                    uSQL = "UPDATE JISY07011 SET "
                    ' The key columns are written back with the values just read, so they stay as
                    ' they are; only the DIV-numbered columns actually change.
                    uSQL = uSQL & " NENDO =  '" & dr("tb1_NENDO") & "'"
                    uSQL = uSQL & ",TCD =  " & dr("tb1_TCD")
                    uSQL = uSQL & ",HCD =  " & dr("tb1_HCD")
                    uSQL = uSQL & ",DIV =  " & dr("tb1_DIV")
                    uSQL = uSQL & ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"

                    ' Worked example: a WK row with DIV 12 gives nwcol 3, which formats as "03",
                    ' so its values land in J200103, J200203, J204103 and the other columns ending
                    ' in 03.
                    Dim nwcol As Integer = dr("tb2_DIV") - 9
                    ' Single quotes in text values are doubled so that each value stays inside its
                    ' SQL string literal.
                    uSQL = uSQL & ",J2001" & nwcol.ToString("d2") & "='" & dr("tb2_J0001").ToString().Replace("'", "''") & "'"
                    uSQL = uSQL & ",J2002" & nwcol.ToString("d2") & "='" & dr("tb2_J0002").ToString().Replace("'", "''") & "'"
                    uSQL = uSQL & ",J2003" & nwcol.ToString("d2") & "='" & dr("tb2_J0003").ToString().Replace("'", "''") & "'"
                    uSQL = uSQL & ",J2004" & nwcol.ToString("d2") & "='" & dr("tb2_J0004").ToString().Replace("'", "''") & "'"
                    uSQL = uSQL & ",J2040" & nwcol.ToString("d2") & "='" & dr("tb2_J0040").ToString().Replace("'", "''") & "'"
                    ' Numeric values go in without quotes, unlike the four text columns above.
                    uSQL = uSQL & ",J2041" & nwcol.ToString("d2") & "=" & J0041

                    uSQL = uSQL & ",J2044" & nwcol.ToString("d2") & "=" & J0044
                    ' Worked example: J0041 of 1200 and J0044 of 0.9 pass 1080 to cm.Round with 0
                    ' and 1, and that result is stored as J2045 with the same suffix.
                    uSQL = uSQL & ",J2045" & nwcol.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)
                    uSQL = uSQL & ",J2341" & nwcol.ToString("d2") & "=" & J0341
                    uSQL = uSQL & ",J2345" & nwcol.ToString("d2") & "=" & cm.Round(J0341 * J0044, 0, 1)
                    uSQL = uSQL & ",J2641" & nwcol.ToString("d2") & "=" & J0641
                    uSQL = uSQL & ",J2645" & nwcol.ToString("d2") & "=" & cm.Round(J0641 * J0044, 0, 1)
                    ' PKSEQ limits each UPDATE to the single JISY07011 row that produced this
                    ' reader row.
                    uSQL = uSQL & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(uSQL)
                End While
            End If
            ' ret becomes True only after every row has been written; any failure leaves this
            ' method through the throw below instead.
            ret = True
        Catch ex As Exception
            ' The original exception stays available as InnerException, and the message is
            ' prefixed so the failing step can be identified.
            Throw New Exception("J060114Z更23 " & ex.Message, ex)
        Finally
            ' The reader is released on both the normal and the error path.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return ret
    End Function

    '***************************************************************************
    '処理概要:  実績様式条収録データ更新（償還払い） 
    '戻り値:　True:正常終了、False:異常終了
    '***************************************************************************
    Public Function J060114Z更24(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim strSQL As String = ""
        ' Reads only the keys needed to count WK rows and to address the row in the UPDATE; the
        ' gikbn1 scope works as in 更23.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.SEL as tb1_SEL"
        strSQL = strSQL & " from JISY07011 as tb1"
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        strSQL = strSQL & " and  HCD = tb1.HCD)  = 1"
        strSQL = strSQL & " and   " & gikbn1.ToString & "= 1)) "
        ' Only rows with HCD from 300 through 887 (both ends included) get a SEL value; SEL on
        ' rows outside that range is left untouched.
        strSQL = strSQL & " and  tb1.HCD between 300 and 887 "
        strSQL = strSQL & " and  tb1.DIV = 13 "
        Dim uSQL As String
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                While dr.Read
                    ' Counts the JISY07WK rows for this row's NENDO, TCD and HCD with one Refer2
                    ' call per JISY07011 row.
                    Dim cnt As Decimal = Refer2("JISY07WK", "count(NENDO) as cnt", "NENDO = '" & dr("tb1_NENDO") & "' And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    uSQL = "UPDATE JISY07011 SET "
                    ' Worked example: 4 WK rows give SEL 1 and 12 give SEL 0; no WK rows at all
                    ' gives a count of 0 and so SEL 1, which marks the row for deletion by 更25.
                    uSQL = uSQL & " SEL =  " & If(cnt < 10, 1, 0)
                    uSQL = uSQL & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(uSQL)
                End While
            End If
            ' As in 更23, finding no rows still counts as success.
            ret = True
        Catch ex As Exception
            Throw New Exception("J060114Z更24 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return ret
    End Function
    '***************************************************************************
    '処理概要:  実績様式条収録データ 削除処理
    '戻り値:　True:正常終了、False:異常終了
    '***************************************************************************
    Public Function J060114Z更25(gikbn1 As Integer) As Boolean
        Dim ret As Boolean = False
        Dim strSQL As String = ""
        ' Deletes across every HCD and DIV for the year and code, removing whatever rows carry SEL
        ' 1 at the time of the call.
        strSQL = "  Delete From JISY07011 as tb1 "
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is concatenated directly here, without the ToString call used in the
        ' other two steps.
        strSQL = strSQL & "  where tb1.NENDO ='" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.SEL = 1"
        Try
            db.ExecuteSql(strSQL)
            ret = True
        Catch ex As Exception
            Throw New Exception("J060114Z更25 " & ex.Message, ex)
        End Try
        Return ret
    End Function
End Class
