' Copies values between Japanese-named database tables through an ODBC reader and SQL text built
' by string concatenation. J060114更31 empties the work table JISY07WK and refills it from
' JISY08F31 and JISY08KF731. J060114更23 joins that work table to JISY07011 and writes each work
' row into the JISY07011 row whose DIV is 12, choosing the target columns by the work row's DIV.
' Because 更23 reads what 更31 writes, 更31 must run first for 更23 to see current data. Option Strict
' Off matters here: reader values are late-bound Objects that are converted implicitly to Decimal
' and Integer and used directly in arithmetic.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '2019/01/29 介護伝送対応 ここから
    '2019/01/29 介護伝送対応 ここまで

    Private Function EscapeQuote(ByVal value As Object) As String
        ' Concatenating with an empty string turns Nothing into "" and any other value into its
        ' string form before quotes are doubled.
        Dim s As String = value & ""
        ' Doubling each single quote lets the result sit inside a '...' SQL literal. For example,
        ' O'Neil becomes O''Neil.
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills the per-DIV column groups of the DIV 12 rows in JISY07011 from JISY07WK, sending one
    ''' UPDATE per joined row. The gikbn1 argument chooses the insurer scope in the same way as
    ''' J060114更31.
    ''' </summary>
    Public Function J060114更23(ByVal gikbn1 As Integer) As Boolean

        Dim RS As OdbcDataReader = Nothing

        ' Starts as False, but on any error the Catch rethrows, so callers only ever receive True.
        J060114更23 = False
        Dim SQLtxt As String = "select "
        ' The tb1 column groups listed below use the suffixes 01 to 09, which matches the tb2.DIV
        ' <= 9 filter in the WHERE clause.
        SQLtxt = SQLtxt & " tb1.PKSEQ as tb1_PKSEQ"
        SQLtxt = SQLtxt & ",tb1.NENDO as tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TUKI as tb1_TUKI"
        SQLtxt = SQLtxt & ",tb1.TCD as tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.HCD as tb1_HCD"
        SQLtxt = SQLtxt & ",tb1.DIV as tb1_DIV"
        SQLtxt = SQLtxt & ",tb1.CHKKEY as tb1_CHKKEY"
        SQLtxt = SQLtxt & ",tb1.J200101 as tb1_J200101"
        SQLtxt = SQLtxt & ",tb1.J200102 as tb1_J200102"
        SQLtxt = SQLtxt & ",tb1.J200103 as tb1_J200103"
        SQLtxt = SQLtxt & ",tb1.J200104 as tb1_J200104"
        SQLtxt = SQLtxt & ",tb1.J200105 as tb1_J200105"
        SQLtxt = SQLtxt & ",tb1.J200106 as tb1_J200106"
        SQLtxt = SQLtxt & ",tb1.J200107 as tb1_J200107"
        SQLtxt = SQLtxt & ",tb1.J200108 as tb1_J200108"
        SQLtxt = SQLtxt & ",tb1.J200109 as tb1_J200109"
        SQLtxt = SQLtxt & ",tb1.J200201 as tb1_J200201"
        SQLtxt = SQLtxt & ",tb1.J200202 as tb1_J200202"
        SQLtxt = SQLtxt & ",tb1.J200203 as tb1_J200203"
        SQLtxt = SQLtxt & ",tb1.J200204 as tb1_J200204"
        SQLtxt = SQLtxt & ",tb1.J200205 as tb1_J200205"
        SQLtxt = SQLtxt & ",tb1.J200206 as tb1_J200206"
        SQLtxt = SQLtxt & ",tb1.J200207 as tb1_J200207"
        SQLtxt = SQLtxt & ",tb1.J200208 as tb1_J200208"
        SQLtxt = SQLtxt & ",tb1.J200209 as tb1_J200209"
        SQLtxt = SQLtxt & ",tb1.J200301 as tb1_J200301"
        SQLtxt = SQLtxt & ",tb1.J200302 as tb1_J200302"
        SQLtxt = SQLtxt & ",tb1.J200303 as tb1_J200303"
        SQLtxt = SQLtxt & ",tb1.J200304 as tb1_J200304"
        SQLtxt = SQLtxt & ",tb1.J200305 as tb1_J200305"
        SQLtxt = SQLtxt & ",tb1.J200306 as tb1_J200306"
        SQLtxt = SQLtxt & ",tb1.J200307 as tb1_J200307"
        SQLtxt = SQLtxt & ",tb1.J200308 as tb1_J200308"
        SQLtxt = SQLtxt & ",tb1.J200309 as tb1_J200309"
        SQLtxt = SQLtxt & ",tb1.J200401 as tb1_J200401"
        SQLtxt = SQLtxt & ",tb1.J200402 as tb1_J200402"
        SQLtxt = SQLtxt & ",tb1.J200403 as tb1_J200403"
        SQLtxt = SQLtxt & ",tb1.J200404 as tb1_J200404"
        SQLtxt = SQLtxt & ",tb1.J200405 as tb1_J200405"
        SQLtxt = SQLtxt & ",tb1.J200406 as tb1_J200406"
        SQLtxt = SQLtxt & ",tb1.J200407 as tb1_J200407"
        SQLtxt = SQLtxt & ",tb1.J200408 as tb1_J200408"
        SQLtxt = SQLtxt & ",tb1.J200409 as tb1_J200409"
        SQLtxt = SQLtxt & ",tb1.J204001 as tb1_J204001"
        SQLtxt = SQLtxt & ",tb1.J204002 as tb1_J204002"
        SQLtxt = SQLtxt & ",tb1.J204003 as tb1_J204003"
        SQLtxt = SQLtxt & ",tb1.J204004 as tb1_J204004"
        SQLtxt = SQLtxt & ",tb1.J204005 as tb1_J204005"
        SQLtxt = SQLtxt & ",tb1.J204006 as tb1_J204006"
        SQLtxt = SQLtxt & ",tb1.J204007 as tb1_J204007"
        SQLtxt = SQLtxt & ",tb1.J204008 as tb1_J204008"
        SQLtxt = SQLtxt & ",tb1.J204009 as tb1_J204009"
        SQLtxt = SQLtxt & ",tb1.J204101 as tb1_J204101"
        SQLtxt = SQLtxt & ",tb1.J204102 as tb1_J204102"
        SQLtxt = SQLtxt & ",tb1.J204103 as tb1_J204103"
        SQLtxt = SQLtxt & ",tb1.J204104 as tb1_J204104"
        SQLtxt = SQLtxt & ",tb1.J204105 as tb1_J204105"
        SQLtxt = SQLtxt & ",tb1.J204106 as tb1_J204106"
        SQLtxt = SQLtxt & ",tb1.J204107 as tb1_J204107"
        SQLtxt = SQLtxt & ",tb1.J204108 as tb1_J204108"
        SQLtxt = SQLtxt & ",tb1.J204109 as tb1_J204109"
        SQLtxt = SQLtxt & ",tb1.J204401 as tb1_J204401"
        SQLtxt = SQLtxt & ",tb1.J204402 as tb1_J204402"
        SQLtxt = SQLtxt & ",tb1.J204403 as tb1_J204403"
        SQLtxt = SQLtxt & ",tb1.J204404 as tb1_J204404"
        SQLtxt = SQLtxt & ",tb1.J204405 as tb1_J204405"
        SQLtxt = SQLtxt & ",tb1.J204406 as tb1_J204406"
        SQLtxt = SQLtxt & ",tb1.J204407 as tb1_J204407"
        SQLtxt = SQLtxt & ",tb1.J204408 as tb1_J204408"
        SQLtxt = SQLtxt & ",tb1.J204409 as tb1_J204409"
        SQLtxt = SQLtxt & ",tb1.J204501 as tb1_J204501"
        SQLtxt = SQLtxt & ",tb1.J204502 as tb1_J204502"
        SQLtxt = SQLtxt & ",tb1.J204503 as tb1_J204503"
        SQLtxt = SQLtxt & ",tb1.J204504 as tb1_J204504"
        SQLtxt = SQLtxt & ",tb1.J204505 as tb1_J204505"
        SQLtxt = SQLtxt & ",tb1.J204506 as tb1_J204506"
        SQLtxt = SQLtxt & ",tb1.J204507 as tb1_J204507"
        SQLtxt = SQLtxt & ",tb1.J204508 as tb1_J204508"
        SQLtxt = SQLtxt & ",tb1.J204509 as tb1_J204509"
        SQLtxt = SQLtxt & ",tb1.J234101 as tb1_J234101"
        SQLtxt = SQLtxt & ",tb1.J234102 as tb1_J234102"
        SQLtxt = SQLtxt & ",tb1.J234103 as tb1_J234103"
        SQLtxt = SQLtxt & ",tb1.J234104 as tb1_J234104"
        SQLtxt = SQLtxt & ",tb1.J234105 as tb1_J234105"
        SQLtxt = SQLtxt & ",tb1.J234106 as tb1_J234106"
        SQLtxt = SQLtxt & ",tb1.J234107 as tb1_J234107"
        SQLtxt = SQLtxt & ",tb1.J234108 as tb1_J234108"
        SQLtxt = SQLtxt & ",tb1.J234109 as tb1_J234109"
        SQLtxt = SQLtxt & ",tb1.J234501 as tb1_J234501"
        SQLtxt = SQLtxt & ",tb1.J234502 as tb1_J234502"
        SQLtxt = SQLtxt & ",tb1.J234503 as tb1_J234503"
        SQLtxt = SQLtxt & ",tb1.J234504 as tb1_J234504"
        SQLtxt = SQLtxt & ",tb1.J234505 as tb1_J234505"
        SQLtxt = SQLtxt & ",tb1.J234506 as tb1_J234506"
        SQLtxt = SQLtxt & ",tb1.J234507 as tb1_J234507"
        SQLtxt = SQLtxt & ",tb1.J234508 as tb1_J234508"
        SQLtxt = SQLtxt & ",tb1.J234509 as tb1_J234509"
        SQLtxt = SQLtxt & ",tb1.J264101 as tb1_J264101"
        SQLtxt = SQLtxt & ",tb1.J264102 as tb1_J264102"
        SQLtxt = SQLtxt & ",tb1.J264103 as tb1_J264103"
        SQLtxt = SQLtxt & ",tb1.J264104 as tb1_J264104"
        SQLtxt = SQLtxt & ",tb1.J264105 as tb1_J264105"
        SQLtxt = SQLtxt & ",tb1.J264106 as tb1_J264106"
        SQLtxt = SQLtxt & ",tb1.J264107 as tb1_J264107"
        SQLtxt = SQLtxt & ",tb1.J264108 as tb1_J264108"
        SQLtxt = SQLtxt & ",tb1.J264109 as tb1_J264109"
        SQLtxt = SQLtxt & ",tb1.J264501 as tb1_J264501"
        SQLtxt = SQLtxt & ",tb1.J264502 as tb1_J264502"
        SQLtxt = SQLtxt & ",tb1.J264503 as tb1_J264503"
        SQLtxt = SQLtxt & ",tb1.J264504 as tb1_J264504"
        SQLtxt = SQLtxt & ",tb1.J264505 as tb1_J264505"
        SQLtxt = SQLtxt & ",tb1.J264506 as tb1_J264506"
        SQLtxt = SQLtxt & ",tb1.J264507 as tb1_J264507"
        SQLtxt = SQLtxt & ",tb1.J264508 as tb1_J264508"
        SQLtxt = SQLtxt & ",tb1.J264509 as tb1_J264509"

        ' These tb2 columns hold the source values for one DIV. The loop copies each of them into
        ' the matching J2xxxx column of the tb1 row.
        SQLtxt = SQLtxt & ",tb2.DIV as tb2_DIV"
        SQLtxt = SQLtxt & ",tb2.J0001 as tb2_J0001"
        SQLtxt = SQLtxt & ",tb2.J0002 as tb2_J0002"
        SQLtxt = SQLtxt & ",tb2.J0003 as tb2_J0003"
        SQLtxt = SQLtxt & ",tb2.J0004 as tb2_J0004"
        SQLtxt = SQLtxt & ",tb2.J0040 as tb2_J0040"
        SQLtxt = SQLtxt & ",tb2.J0041 as tb2_J0041"
        SQLtxt = SQLtxt & ",tb2.J0044 as tb2_J0044"
        SQLtxt = SQLtxt & ",tb2.J0341 as tb2_J0341"
        '2021/11/25 iryohokenjp対応
        SQLtxt = SQLtxt & ",tb2.J0641 as tb2_J0641"

        SQLtxt = SQLtxt & " from JISY07011 as tb1"
        ' The join uses NENDO, TCD and HCD but not TUKI or DIV. Each JISY07011 row is therefore
        ' paired with every JISY07WK row of the same year, TCD and HCD.
        SQLtxt = SQLtxt & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is compared as a literal inside the SQL. With 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches;
        ' with 1, every HCD whose 保険者マスタ SEL is 1 matches; any other value matches no row. NENDO
        ' is compared as quoted text, while TCD and HCD are compared as bare numbers.
        SQLtxt = SQLtxt & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & " and  " & "tb1.NENDO = tb2.NENDO " & " and  " & "tb1.TCD = tb2.TCD " & " and  " & "tb1.HCD = tb2.HCD " & " and  " & "tb2.DIV <= 9  " & " and  " & "tb1.DIV = 12"
        Try
            RS = db.ExecuteSql2(SQLtxt)
            Dim i As Integer
            Dim SQLtxt2 As String
            ' When no rows match, the loop is skipped and the method still returns True.
            If (RS.HasRows = True) Then
                While RS.Read = True
                    ' The implicit conversion to Decimal throws if the column is DBNull, and that
                    ' exception is wrapped by the Catch below.
                    Dim J0041 As Decimal = RS("tb2_J0041")
                    ' J0044 is rounded here, and this rounded value is the one used in all three
                    ' products further down.
                    Dim J0044 As Decimal = cm.Round(RS("tb2_J0044"), 4, 0)
                    Dim J0341 As Decimal = RS("tb2_J0341")
                    '2021/11/25 iryohokenjp対応
                    Dim J0641 As Decimal = RS("tb2_J0641")
                    SQLtxt2 = "UPDATE JISY07011 SET "
                    ' The key columns are set back to the values just read for this row, so only
                    ' the suffixed columns below actually change.
                    SQLtxt2 += " NENDO =  " & "'" & EscapeQuote(RS("tb1_NENDO")) & "'"
                    SQLtxt2 += "," & "TCD =  " & RS("tb1_TCD")
                    SQLtxt2 += "," & "HCD =  " & RS("tb1_HCD")
                    SQLtxt2 += "," & "DIV =  " & RS("tb1_DIV")
                    SQLtxt2 += "," & "CHKKEY =  " & "'" & EscapeQuote(RS("tb1_CHKKEY")) & "'"

                    ' tb2.DIV picks the target column suffix. For example, DIV 3 gives "03", so
                    ' J0001 is written to J200103 and J0041 to J204103.
                    i = RS("tb2_DIV")
                    SQLtxt2 += ",J2001" & i.ToString("d2") & "=" & "'" & EscapeQuote(RS("tb2_J0001")) & "'"
                    SQLtxt2 += ",J2002" & i.ToString("d2") & "=" & "'" & EscapeQuote(RS("tb2_J0002")) & "'"
                    SQLtxt2 += ",J2003" & i.ToString("d2") & "=" & "'" & EscapeQuote(RS("tb2_J0003")) & "'"
                    SQLtxt2 += ",J2004" & i.ToString("d2") & "=" & "'" & EscapeQuote(RS("tb2_J0004")) & "'"
                    SQLtxt2 += ",J2040" & i.ToString("d2") & "=" & "'" & EscapeQuote(RS("tb2_J0040")) & "'"
                    ' The Decimal values are appended unquoted as numeric SQL literals.
                    SQLtxt2 &= ",J2041" & i.ToString("d2") & "=" & J0041
                    SQLtxt2 &= ",J2044" & i.ToString("d2") & "=" & J0044
                    ' Each product multiplies a source amount by the rounded J0044, and the result
                    ' goes to the matching 45 column. For example, J0041 1000 and J0044 0.1234
                    ' pass 123.4 to cm.Round.
                    SQLtxt2 &= ",J2045" & i.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)
                    SQLtxt2 &= ",J2341" & i.ToString("d2") & "=" & J0341
                    SQLtxt2 &= ",J2345" & i.ToString("d2") & "=" & cm.Round(J0341 * J0044, 0, 1)
                    SQLtxt2 &= ",J2641" & i.ToString("d2") & "=" & J0641
                    SQLtxt2 &= ",J2645" & i.ToString("d2") & "=" & cm.Round(J0641 * J0044, 0, 1)

                    ' PKSEQ targets exactly one JISY07011 row. When several tb2 DIVs join to that
                    ' row, each one sends its own UPDATE, and each UPDATE touches a different
                    ' suffix group.
                    SQLtxt2 += " where PKSEQ = " & RS("tb1_PKSEQ") & ";"
                    ' Each UPDATE runs at once, while the reader is still open on the SELECT.
                    db.ExecuteSql(SQLtxt2)
                End While
            End If
            J060114更23 = True
        Catch ex As Exception
            ' Prefixing the method name tells callers which step failed, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("J060114更23 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        Return J060114更23
    End Function

    ''' <summary>
    ''' Rebuilds JISY07WK from scratch, inserting one row per qualifying JISY08F31 row. The gikbn1
    ''' scope rule is the same one J060114更23 uses.
    ''' </summary>
    Public Function J060114更31(ByVal gikbn1 As Integer) As Boolean

        Dim RS As OdbcDataReader = Nothing
        J060114更31 = False
        ' The work table is emptied before the Try. If the SELECT or an insert then fails, the
        ' table is left empty or only partly filled.
        db.ExecuteSql("Delete From JISY07WK")
        Dim SQLtxt As String = "select "
        SQLtxt = SQLtxt & " tb1.NENDO as tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TUKI as tb1_TUKI"
        SQLtxt = SQLtxt & ",tb1.TCD as tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.HCD as tb1_HCD"
        SQLtxt = SQLtxt & ",tb1.DIV as tb1_DIV"
        SQLtxt = SQLtxt & ",tb1.CHKKEY as tb1_CHKKEY"

        SQLtxt = SQLtxt & ",tb1.J0001 as tb1_J0001"
        SQLtxt = SQLtxt & ",tb1.J0002 as tb1_J0002"
        SQLtxt = SQLtxt & ",tb1.J0003 as tb1_J0003"
        SQLtxt = SQLtxt & ",tb1.J0004 as tb1_J0004"
        SQLtxt = SQLtxt & ",tb1.J0010 as tb1_J0010"
        SQLtxt = SQLtxt & ",tb1.J0017 as tb1_J0017"
        SQLtxt = SQLtxt & ",tb1.J0011 as tb1_J0011"
        SQLtxt = SQLtxt & ",tb1.J0014 as tb1_J0014"
        SQLtxt = SQLtxt & " from JISY08F31 as tb1"
        ' Rows must have a non-empty J0010, an HCD from 300 to 887 and a DIV from 1 to 18. They
        ' must also have a nonzero J0011 either on themselves or on the row of the same key whose
        ' DIV is 18 higher. For example, a DIV 4 row with J0011 = 0 still qualifies if the DIV 22
        ' row has a nonzero J0011.
        SQLtxt = SQLtxt & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " & " and  " & "tb1.J0010<>'' " & " and  " & "tb1.HCD between 300 and 887 " & " and  " & "tb1.DIV between 01 and 18 " & " and  (" & "tb1.J0011<>0 " & " or  ( (select J0011 from JISY08F31 where  NENDO = tb1.NENDO " & " and  TCD = tb1.TCD " & " and  HCD = tb1.HCD " & " and  DIV = tb1.DIV+18) <>0)) "
        Try
            RS = db.ExecuteSql2(SQLtxt)
            If (RS.HasRows = True) Then
                While RS.Read = True
                    ' The column list and the values list below must stay in the same order: there
                    ' are twenty columns and twenty values.
                    Dim SQLtxt2 As String = "insert into JISY07WK("
                    SQLtxt2 &= "  NENDO"
                    SQLtxt2 &= " ,TUKI"
                    SQLtxt2 &= " ,TCD"
                    SQLtxt2 &= " ,HCD"
                    SQLtxt2 &= " ,DIV"
                    SQLtxt2 &= " ,CHKKEY"
                    SQLtxt2 &= " ,J0001"
                    SQLtxt2 &= " ,J0002"
                    SQLtxt2 &= " ,J0003"
                    SQLtxt2 &= " ,J0004"
                    SQLtxt2 &= " ,J0040"
                    SQLtxt2 &= " ,J0041"
                    SQLtxt2 &= " ,J0042"

                    SQLtxt2 &= " ,J0044"
                    SQLtxt2 &= " ,J0045"
                    SQLtxt2 &= " ,J0341"
                    SQLtxt2 &= " ,J0345"
                    '2021/11/25 iryohokenjp対応
                    SQLtxt2 &= " ,J0641"
                    SQLtxt2 &= " ,J0645"

                    SQLtxt2 &= " ,J0041SORT"
                    SQLtxt2 &= ")"
                    SQLtxt2 &= " values("
                    SQLtxt2 += " '" & EscapeQuote(RS("tb1_NENDO")) & "'"
                    ' A DBNull TUKI is written as SQL null; any other TUKI is written as a quoted
                    ' literal.
                    SQLtxt2 += "," & IIf(IsDBNull(RS("tb1_TUKI")), "null", "'" & EscapeQuote(RS("tb1_TUKI")) & "'")
                    SQLtxt2 &= "," & RS("tb1_TCD").ToString
                    SQLtxt2 &= "," & RS("tb1_HCD").ToString
                    ' DIV is written as a quoted literal here even though TCD and HCD are written
                    ' unquoted.
                    SQLtxt2 += ",'" & EscapeQuote(RS("tb1_DIV")) & "'"
                    SQLtxt2 += ",'" & EscapeQuote(RS("tb1_CHKKEY")) & "'"
                    SQLtxt2 += ",'" & EscapeQuote(RS("tb1_J0001")) & "'"
                    SQLtxt2 += ",'" & EscapeQuote(RS("tb1_J0002")) & "'"
                    SQLtxt2 += ",'" & EscapeQuote(RS("tb1_J0003")) & "'"
                    SQLtxt2 += ",'" & EscapeQuote(RS("tb1_J0004")) & "'"
                    ' J0010 from the source row becomes J0040 in the work table.
                    SQLtxt2 += ",'" & EscapeQuote(RS("tb1_J0010")) & "'"
                    ' J0041 adds two Refer2 lookups of J0011-J0014 on JISY08KF731 with KBN '731A'.
                    ' One uses this row's DIV and the other uses DIV + 18. For example, DIV 5
                    ' reads DIV 5 and DIV 23. The trailing + 0 is applied to their sum.
                    SQLtxt2 &= "," & ((Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & EscapeQuote(RS("tb1_NENDO")) & "' And TCD = " & RS("tb1_TCD") & " And HCD = " & RS("tb1_HCD") & " And DIV = " & RS("tb1_DIV") & " And KBN = '731A'", "")) + (Refer2("JISY08KF731", "J0011-J0014", "NENDO = '" & EscapeQuote(RS("tb1_NENDO")) & "' And TCD = " & RS("tb1_TCD") & " And HCD = " & RS("tb1_HCD") & " And DIV = " & (RS("tb1_DIV") + 18) & " And KBN = '731A'", "")) + 0) 'J0041
                    ' J0042 is always inserted as 0.
                    SQLtxt2 &= ",0"
                    ' J0017 has 0 added and is stored in J0044 as a quoted literal. J060114更23
                    ' later rounds this value and multiplies by it.
                    SQLtxt2 += ",'" & (RS("tb1_J0017") + 0) & "'"

                    ' J0045, J0341, J0345, J0641 and J0645 start at 0. J060114更23 copies J0341 and
                    ' J0641 from this table as they stand.
                    SQLtxt2 &= ",0"
                    SQLtxt2 &= ",0"
                    SQLtxt2 &= ",0"
                    '2021/11/25 iryohokenjp対応
                    SQLtxt2 &= ",0"
                    SQLtxt2 &= ",0"

                    ' J0041SORT is this row's J0011 minus J0014, plus the Refer2 lookup of
                    ' J0011-J0014 from the JISY08F31 row whose DIV is 18 higher.
                    SQLtxt2 += "," & ((RS("tb1_J0011") - RS("tb1_J0014") + Refer2("JISY08F31", "J0011-J0014", "NENDO = '" & EscapeQuote(RS("tb1_NENDO")) & "' And TCD = " & RS("tb1_TCD") & " And HCD = " & RS("tb1_HCD") & " And DIV = " & (RS("tb1_DIV") + 18), "")) + 0) 'J0041SORT
                    SQLtxt2 &= ");"
                    ' Each insert runs at once, while the reader is still open.
                    db.ExecuteSql(SQLtxt2)
                End While
            End If
            ' The result is returned through the function name, since there is no Return
            ' statement; as in J060114更23, callers only see True or an exception.
            J060114更31 = True
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J060114更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether or not an insert failed.
            If RS IsNot Nothing Then RS.Dispose()
        End Try

    End Function
End Class
