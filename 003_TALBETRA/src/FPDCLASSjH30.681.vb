' Turns rows of table JISY08F41 into fixed-layout output records held in the shared array JISYFDW.
' DJOY07041F05 first selects DIV 19 rows for a NENDO range and one TCD (and, if given, one HCD)
' that also pass two master-table checks. For each such row it runs a second query that self-joins
' the same table to fetch the six rows with DIV 20 to 25 for the same NENDO, TCD and HCD. The
' values of the DIV 19 row and of the six companion rows are then padded, or sign-and-zero
' formatted, into numbered slots of one new record. Records are appended after the current OUTCNT,
' so repeated calls add to the same array rather than replacing it.
Imports TALBETRA.UserFunctionList
Imports TALBETRA.CalenderList

Imports System.Linq
Imports System.Web


Partial Public Class FPDCLASSjH30


#Region "FI－FPD（事業状況報告データの作成 ）"
    ''' <summary>
    ''' FI－FPD（事業状況報告データの作成 ）
    ''' </summary>
    Public Function DJOY07041F05(ByVal g開始年度 As String, _
                                  ByVal g終了年度 As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Outer reader over the DIV 19 rows; it stays open for the whole loop and is disposed only
        ' in Finally.
        Dim objrd1 As Odbc.OdbcDataReader = Nothing
        ' Inner reader for the six-way join; it is replaced once per outer row, and the previous
        ' one is disposed before the next query is run.
        Dim objrd2 As Odbc.OdbcDataReader = Nothing

        ' Text of the outer query, built piece by piece below and before the Try block, so an
        ' error while building it is not wrapped by the Catch.
        Dim strSQL As String = ""

        ' Text of the per-row detail query; it is reset to empty at the start of each loop pass
        ' and then rebuilt.
        Dim strSQL2 As String = ""


        strSQL = "Select "

        ' The tb1_ aliases are what the loop reads values by, e.g. objrd1("tb1_J0011"); the nine J
        ' columns selected here feed output slots 47 and 77 to 84.
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"

        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "


        ' Only this one table is read in the outer query; the master tables are consulted through
        ' sub-queries in the WHERE clause.
        strSQL += " from JISY08F41 As tb1 "


        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD under the given TCD, and any other value narrows
        ' the query to that one HCD. Apart from that HCD test, the two branches build the same
        ' conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted as text with each single quote doubled, so a bound such
            ' as O'X becomes 'O''X' inside the SQL; BETWEEN includes both bounds.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' TCD is inserted unquoted after a round trip through Long.Parse, so text such as "07"
            ' is written as 7. Text that is not a whole number throws here, outside the Try and
            ' before any query runs.
            strSQL += "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
            strSQL += "  and   tb1.DIV=19 "
            ' A row is kept only if a 保険者マスタ entry exists for the same HCD and TCD, and only if
            ' the 報告マスタ entry for that pair has J_FPD equal to 1.
            strSQL += "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' HCD values 901 through 914 are left out by a fixed list of fourteen exclusions,
            ' compared as quoted text.
            strSQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            strSQL += "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
            ' The same Long.Parse round trip is applied to the HCD, so a value like "012" is
            ' compared as 12, and a non-numeric value throws.
            strSQL += "   and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
            strSQL += "   and   tb1.DIV=19 "
            strSQL += "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            strSQL += " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' The result is set to False first, but the Catch block rethrows every exception, so a
        ' call either returns True at the end or ends with an exception.
        DJOY07041F05 = False

        Try


            ' The outer query runs inside the Try, so a database error here is wrapped by the
            ' Catch like any other failure.
            objrd1 = dbj.ExecuteSql2(strSQL)

            ' No matching rows is not an error: nothing is added, OUTCNT is unchanged, and the
            ' function still returns True.
            If objrd1.HasRows Then

                ' Each outer row yields exactly one new record, whether or not its six companion
                ' rows are found.
                While objrd1.Read() = True

                    ' NENDO is converted to Date so it can be re-rendered in a fixed yyyy/MM/dd
                    ' form for the detail query. The BETWEEN filter above keeps null NENDO rows
                    ' out, so this conversion never sees DBNull.
                    Dim 年度 As Date = objrd1("tb1_NENDO")

                    strSQL2 = ""

                    strSQL2 += "SELECT "

                    ' Each of the six joined copies contributes the same nine J columns under its
                    ' own t1_ to t6_ prefix, 54 values in all, read back below by alias.
                    strSQL2 += "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' Six copies of the same table are joined on NENDO, TCD and HCD, one per
                    ' category. If any one of the six category rows is absent, the join yields no
                    ' row at all, and every J slot keeps its start value.
                    strSQL2 += " FROM JISY08F41 As t1,JISY08F41 As t2,JISY08F41 As t3,JISY08F41 As t4,JISY08F41 As t5,JISY08F41 As t6"

                    ' Every copy t2 to t6 is tied to t1 on NENDO, TCD and HCD, so all six rows
                    ' must share the key of the current outer row.
                    strSQL2 += " WHERE t1.NENDO = t2.NENDO AND "
                    strSQL2 += "t1.TCD   = t2.TCD AND "
                    strSQL2 += "t1.HCD   = t2.HCD AND "
                    strSQL2 += "t1.NENDO = t3.NENDO AND "
                    strSQL2 += "t1.TCD   = t3.TCD AND "
                    strSQL2 += "t1.HCD   = t3.HCD AND "
                    strSQL2 += "t1.NENDO = t4.NENDO AND "
                    strSQL2 += "t1.TCD   = t4.TCD AND "
                    strSQL2 += "t1.HCD   = t4.HCD AND "
                    strSQL2 += "t1.NENDO = t5.NENDO AND "
                    strSQL2 += "t1.TCD   = t5.TCD AND "
                    strSQL2 += "t1.HCD   = t5.HCD AND "
                    strSQL2 += "t1.NENDO = t6.NENDO AND "
                    strSQL2 += "t1.TCD   = t6.TCD AND "
                    strSQL2 += "t1.HCD   = t6.HCD AND "
                    ' In .NET the slash in the custom pattern yyyy/MM/dd is replaced by the
                    ' current culture's date separator, so the literal built here depends on the
                    ' culture the code runs under.
                    strSQL2 += " " & "t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'" & " AND "
                    ' TCD and HCD are taken from the current outer row and inserted unquoted, as
                    ' the raw reader values.
                    strSQL2 += "t1.TCD=" & objrd1("tb1_TCD") & " AND "
                    strSQL2 += "t1.HCD=" & objrd1("tb1_HCD") & ""

                    ' The database computes the DIV targets: 01+19 is 20 for t1, and so on up to
                    ' 06+19 = 25 for t6, so the six copies are the DIV 20 to 25 rows, one each.
                    strSQL2 += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    '--------------------------------------------------------------------------------------------------------------


                    If objrd2 IsNot Nothing Then objrd2.Dispose()
                    ' Each pass runs its own query for the key of the current outer row.
                    objrd2 = dbj.ExecuteSql2(strSQL2)

                    ' J has 55 slots, 0 to 54, because 6 * 9 is the upper bound, not the count.
                    ' Slots 0 to 53 hold six groups of nine: the group for copy tN starts at
                    ' 9*(N-1), and its offsets 0 to 8 are J0001, J0011 to J0015, J0017, J0018 and
                    ' J0019. Slot 54 is not used.
                    Dim J(6 * 9) As String
                    ' The list gives "0" to offsets 1 to 5, 7 and 8 of each group, e.g. 10 to 14,
                    ' 16 and 17 for t2. Offsets 0 and 6, the J0001 and J0017 slots such as 9 and
                    ' 15, are left as Nothing. A fresh J is made on every pass, so no value
                    ' carries over between records.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        J(k) = "0"
                    Next


                    ' When the detail query returns no rows, the J slots keep their start value
                    ' ("0" for the amounts), and the formatting below still runs for this record.
                    If objrd2.HasRows AndAlso objrd2.Read() Then

                        ' Only the first joined row is read; any further rows are ignored. Each
                        ' column is copied only when it is not DBNull, so a null leaves the slot's
                        ' start value in place.
                        If IsDBNull(objrd2("t1_J0001")) = False Then
                            J(0) = objrd2("t1_J0001")
                        End If

                        If IsDBNull(objrd2("t1_J0011")) = False Then
                            J(1) = objrd2("t1_J0011")
                        End If

                        If IsDBNull(objrd2("t1_J0012")) = False Then
                            J(2) = objrd2("t1_J0012")
                        End If

                        If IsDBNull(objrd2("t1_J0013")) = False Then
                            J(3) = objrd2("t1_J0013")
                        End If

                        If IsDBNull(objrd2("t1_J0014")) = False Then
                            J(4) = objrd2("t1_J0014")
                        End If

                        If IsDBNull(objrd2("t1_J0015")) = False Then
                            J(5) = objrd2("t1_J0015")
                        End If

                        If IsDBNull(objrd2("t1_J0017")) = False Then
                            J(6) = objrd2("t1_J0017")
                        End If

                        If IsDBNull(objrd2("t1_J0018")) = False Then
                            J(7) = objrd2("t1_J0018")
                        End If

                        If IsDBNull(objrd2("t1_J0019")) = False Then
                            J(8) = objrd2("t1_J0019")
                        End If

                        '-------------------------------------------------------
                        If IsDBNull(objrd2("t2_J0001")) = False Then
                            ' t2 values fill slots 9 to 17 in the same offset order as t1; t3 to
                            ' t6 continue at 18, 27, 36 and 45.
                            J(9) = objrd2("t2_J0001")
                        End If

                        If IsDBNull(objrd2("t2_J0011")) = False Then
                            J(10) = objrd2("t2_J0011")
                        End If

                        If IsDBNull(objrd2("t2_J0012")) = False Then
                            J(11) = objrd2("t2_J0012")
                        End If

                        If IsDBNull(objrd2("t2_J0013")) = False Then
                            J(12) = objrd2("t2_J0013")
                        End If

                        If IsDBNull(objrd2("t2_J0014")) = False Then
                            J(13) = objrd2("t2_J0014")
                        End If

                        If IsDBNull(objrd2("t2_J0015")) = False Then
                            J(14) = objrd2("t2_J0015")
                        End If

                        If IsDBNull(objrd2("t2_J0017")) = False Then
                            J(15) = objrd2("t2_J0017")
                        End If

                        If IsDBNull(objrd2("t2_J0018")) = False Then
                            J(16) = objrd2("t2_J0018")
                        End If

                        If IsDBNull(objrd2("t2_J0019")) = False Then
                            J(17) = objrd2("t2_J0019")
                        End If


                        '-------------------------------------------------------

                        If IsDBNull(objrd2("t3_J0001")) = False Then
                            J(18) = objrd2("t3_J0001")
                        End If

                        If IsDBNull(objrd2("t3_J0011")) = False Then
                            J(19) = objrd2("t3_J0011")
                        End If

                        If IsDBNull(objrd2("t3_J0012")) = False Then
                            J(20) = objrd2("t3_J0012")
                        End If

                        If IsDBNull(objrd2("t3_J0013")) = False Then
                            J(21) = objrd2("t3_J0013")
                        End If

                        If IsDBNull(objrd2("t3_J0014")) = False Then
                            J(22) = objrd2("t3_J0014")
                        End If

                        If IsDBNull(objrd2("t3_J0015")) = False Then
                            J(23) = objrd2("t3_J0015")
                        End If

                        If IsDBNull(objrd2("t3_J0017")) = False Then
                            J(24) = objrd2("t3_J0017")
                        End If

                        If IsDBNull(objrd2("t3_J0018")) = False Then
                            J(25) = objrd2("t3_J0018")
                        End If

                        If IsDBNull(objrd2("t3_J0019")) = False Then
                            J(26) = objrd2("t3_J0019")
                        End If

                        '-------------------------------------------------------
                        If IsDBNull(objrd2("t4_J0001")) = False Then
                            J(27) = objrd2("t4_J0001")
                        End If

                        If IsDBNull(objrd2("t4_J0011")) = False Then
                            J(28) = objrd2("t4_J0011")
                        End If

                        If IsDBNull(objrd2("t4_J0012")) = False Then
                            J(29) = objrd2("t4_J0012")
                        End If

                        If IsDBNull(objrd2("t4_J0013")) = False Then
                            J(30) = objrd2("t4_J0013")
                        End If

                        If IsDBNull(objrd2("t4_J0014")) = False Then
                            J(31) = objrd2("t4_J0014")
                        End If

                        If IsDBNull(objrd2("t4_J0015")) = False Then
                            J(32) = objrd2("t4_J0015")
                        End If

                        If IsDBNull(objrd2("t4_J0017")) = False Then
                            J(33) = objrd2("t4_J0017")
                        End If

                        If IsDBNull(objrd2("t4_J0018")) = False Then
                            J(34) = objrd2("t4_J0018")
                        End If

                        If IsDBNull(objrd2("t4_J0019")) = False Then
                            J(35) = objrd2("t4_J0019")
                        End If

                        '-------------------------------------------------------
                        If IsDBNull(objrd2("t5_J0001")) = False Then
                            J(36) = objrd2("t5_J0001")
                        End If

                        If IsDBNull(objrd2("t5_J0011")) = False Then
                            J(37) = objrd2("t5_J0011")
                        End If

                        If IsDBNull(objrd2("t5_J0012")) = False Then
                            J(38) = objrd2("t5_J0012")
                        End If

                        If IsDBNull(objrd2("t5_J0013")) = False Then
                            J(39) = objrd2("t5_J0013")
                        End If

                        If IsDBNull(objrd2("t5_J0014")) = False Then
                            J(40) = objrd2("t5_J0014")
                        End If

                        If IsDBNull(objrd2("t5_J0015")) = False Then
                            J(41) = objrd2("t5_J0015")
                        End If

                        If IsDBNull(objrd2("t5_J0017")) = False Then
                            J(42) = objrd2("t5_J0017")
                        End If

                        If IsDBNull(objrd2("t5_J0018")) = False Then
                            J(43) = objrd2("t5_J0018")
                        End If

                        If IsDBNull(objrd2("t5_J0019")) = False Then
                            J(44) = objrd2("t5_J0019")
                        End If

                        '-------------------------------------------------------
                        If IsDBNull(objrd2("t6_J0001")) = False Then
                            J(45) = objrd2("t6_J0001")
                        End If

                        If IsDBNull(objrd2("t6_J0011")) = False Then
                            J(46) = objrd2("t6_J0011")
                        End If

                        If IsDBNull(objrd2("t6_J0012")) = False Then
                            J(47) = objrd2("t6_J0012")
                        End If

                        If IsDBNull(objrd2("t6_J0013")) = False Then
                            J(48) = objrd2("t6_J0013")
                        End If

                        If IsDBNull(objrd2("t6_J0014")) = False Then
                            J(49) = objrd2("t6_J0014")
                        End If

                        If IsDBNull(objrd2("t6_J0015")) = False Then
                            J(50) = objrd2("t6_J0015")
                        End If

                        If IsDBNull(objrd2("t6_J0017")) = False Then
                            J(51) = objrd2("t6_J0017")
                        End If

                        If IsDBNull(objrd2("t6_J0018")) = False Then
                            J(52) = objrd2("t6_J0018")
                        End If

                        If IsDBNull(objrd2("t6_J0019")) = False Then
                            J(53) = objrd2("t6_J0019")
                        End If

                        '======================================================================================================


                    End If


                    ' The letter A to F names the copy t1 to t6, and the digits name the column
                    ' offset: 0281 is J0001, 0311 to 0351 are J0011 to J0015, 0371 is J0017, 0381
                    ' is J0018 and 0391 is J0019. For example, D0331 is J(30), which is 27 + 3,
                    ' the J0013 of t4.
                    Dim A0281 As String = J(0)
                    Dim B0281 As String = J(9)
                    Dim C0281 As String = J(18)
                    Dim D0281 As String = J(27)
                    Dim E0281 As String = J(36)
                    Dim F0281 As String = J(45)

                    ' Within each column the index steps by 9 from one copy to the next, as here
                    ' with 1, 10, 19, 28, 37 and 46.
                    Dim A0311 As String = J(1)
                    Dim B0311 As String = J(10)
                    Dim C0311 As String = J(19)
                    Dim D0311 As String = J(28)
                    Dim E0311 As String = J(37)
                    Dim F0311 As String = J(46)

                    Dim A0321 As String = J(2)
                    Dim B0321 As String = J(11)
                    Dim C0321 As String = J(20)
                    Dim D0321 As String = J(29)
                    Dim E0321 As String = J(38)
                    Dim F0321 As String = J(47)

                    Dim A0331 As String = J(3)
                    Dim B0331 As String = J(12)
                    Dim C0331 As String = J(21)
                    Dim D0331 As String = J(30)
                    Dim E0331 As String = J(39)
                    Dim F0331 As String = J(48)

                    Dim A0341 As String = J(4)
                    Dim B0341 As String = J(13)
                    Dim C0341 As String = J(22)
                    Dim D0341 As String = J(31)
                    Dim E0341 As String = J(40)
                    Dim F0341 As String = J(49)

                    Dim A0351 As String = J(5)
                    Dim B0351 As String = J(14)
                    Dim C0351 As String = J(23)
                    Dim D0351 As String = J(32)
                    Dim E0351 As String = J(41)
                    Dim F0351 As String = J(50)

                    Dim A0371 As String = J(6)
                    Dim B0371 As String = J(15)
                    Dim C0371 As String = J(24)
                    Dim D0371 As String = J(33)
                    Dim E0371 As String = J(42)
                    Dim F0371 As String = J(51)

                    Dim A0381 As String = J(7)
                    Dim B0381 As String = J(16)
                    Dim C0381 As String = J(25)
                    Dim D0381 As String = J(34)
                    Dim E0381 As String = J(43)
                    Dim F0381 As String = J(52)

                    Dim A0391 As String = J(8)
                    Dim B0391 As String = J(17)
                    Dim C0391 As String = J(26)
                    Dim D0391 As String = J(35)
                    Dim E0391 As String = J(44)
                    Dim F0391 As String = J(53)


                    ' OUTCNT is raised before the array is resized, so the new record sits at the
                    ' new OUTCNT. The position OUTCNT pointed to when the method started is not
                    ' written by it.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, which is why records run
                    ' along the second index and the 201 field slots, 0 to 200, along the first.
                    ' Earlier records, including those from previous calls, are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Slot 0 holds the two-digit year of NENDO: the reader value is parsed back to
                    ' a date with Date.Parse and formatted as yy, so a year ending in 19 gives
                    ' "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(objrd1("tb1_NENDO")).ToString("yy")   '年度

                    ' Val turns the TCD into a number and the format pads it to at least two
                    ' digits, so 7 becomes "07"; a value of 100 or more stays three digits long.
                    JISYFDW(1, OUTCNT) = Val(objrd1("tb1_TCD")).ToString("00")

                    ' HCD is padded the same way to at least three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(objrd1("tb1_HCD")).ToString("000")

                    ' Slot 3 is the constant "05" for every record written by this method.
                    JISYFDW(3, OUTCNT) = "05"

                    ' Slot 4 is the run date, not the data year: today's date as six digits, two
                    ' each for year, month and day.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    ' Slot 5 looks up DIV in 保険者マスタ for the record's HCD and TCD through Refer2.
                    ' Val keeps only a leading number from the result, so text without one becomes
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objrd1("tb1_HCD") & " and TCD=" & objrd1("tb1_TCD"))).ToString("0")

                    ' Slot 6 is a run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) 'データは84まで

                    ' Slot 47 is the J0001 of the DIV 19 row, padded with 10 minus its LenB
                    ' spaces; e.g. a value with LenB 6 gets 4 spaces. A value whose LenB is 10 or
                    ' more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objrd1("tb1_J0001")) < 10, objrd1("tb1_J0001") & New String(" "c, 10 - LenB(objrd1("tb1_J0001"))), objrd1("tb1_J0001")) '名前漢字

                    ' Slots 77 to 84 are the eight amounts of the DIV 19 row. Each is a sign
                    ' character, "0" for zero or positive and "-" for negative, followed by the
                    ' absolute value zero-padded to 12 digits: 1234 gives "0000000001234" and
                    ' -1234 gives "-000000001234". The zeros set only a minimum, so a value of 13
                    ' or more digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(objrd1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(objrd1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objrd1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objrd1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objrd1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, which turns up to
                    ' five decimal places into whole digits: 0.5 becomes 50000 and is written
                    ' "0000000050000".
                    JISYFDW(82, OUTCNT) = If(objrd1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(objrd1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objrd1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objrd1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objrd1("tb1_J0019"))).ToString("000000000000"))

                    ' Slots 48 to 53 take the J0001 of t1 to t6 in order, each padded by LenB to
                    ' 10 in the same way as slot 47.
                    JISYFDW(48, OUTCNT) = If(LenB(A0281) < 10, A0281 + New String(" "c, 10 - LenB(A0281)), A0281) '名前漢字

                    ' A category amount left unset above is "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(A0311 >= 0, "0" & Math.Abs(Decimal.Parse(A0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0311)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(A0321 >= 0, "0" & Math.Abs(Decimal.Parse(A0321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0321)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(A0331 >= 0, "0" & Math.Abs(Decimal.Parse(A0331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0331)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(A0341 >= 0, "0" & Math.Abs(Decimal.Parse(A0341)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0341)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(A0351 >= 0, "0" & Math.Abs(Decimal.Parse(A0351)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0351)).ToString("000000000000"))
                    ' As in slot 82, the J0017 of each copy is scaled by 100000; it is the sixth
                    ' slot of each group of eight, here 90, then 98, 106, 114, 122 and 130.
                    JISYFDW(90, OUTCNT) = If(A0371 >= 0, "0" & Math.Abs(Decimal.Parse(A0371 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0371 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(A0381 >= 0, "0" & Math.Abs(Decimal.Parse(A0381)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0381)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(A0391 >= 0, "0" & Math.Abs(Decimal.Parse(A0391)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(A0391)).ToString("000000000000"))

                    ' Each copy gets a block of eight amount slots starting at 77 + 8 times its
                    ' copy number, so t2, the DIV 21 row, fills 93 to 100 in the order J0011 to
                    ' J0015, J0017, J0018, J0019. The DIV 19 row counts as copy 0 at 77, and t1 as
                    ' copy 1 at 85.
                    JISYFDW(49, OUTCNT) = If(LenB(B0281) < 10, B0281 + New String(" "c, 10 - LenB(B0281)), B0281) '名前漢字

                    JISYFDW(93, OUTCNT) = If(B0311 >= 0, "0" & Math.Abs(Decimal.Parse(B0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0311)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(B0321 >= 0, "0" & Math.Abs(Decimal.Parse(B0321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0321)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(B0331 >= 0, "0" & Math.Abs(Decimal.Parse(B0331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0331)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(B0341 >= 0, "0" & Math.Abs(Decimal.Parse(B0341)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0341)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(B0351 >= 0, "0" & Math.Abs(Decimal.Parse(B0351)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0351)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(B0371 >= 0, "0" & Math.Abs(Decimal.Parse(B0371 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0371 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(B0381 >= 0, "0" & Math.Abs(Decimal.Parse(B0381)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0381)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(B0391 >= 0, "0" & Math.Abs(Decimal.Parse(B0391)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(B0391)).ToString("000000000000"))

                    ' t3, the DIV 22 row, fills name slot 50 and amount slots 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(C0281) < 10, C0281 + New String(" "c, 10 - LenB(C0281)), C0281) '名前漢字

                    JISYFDW(101, OUTCNT) = If(C0311 >= 0, "0" & Math.Abs(Decimal.Parse(C0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0311)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(C0321 >= 0, "0" & Math.Abs(Decimal.Parse(C0321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0321)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(C0331 >= 0, "0" & Math.Abs(Decimal.Parse(C0331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0331)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(C0341 >= 0, "0" & Math.Abs(Decimal.Parse(C0341)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0341)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(C0351 >= 0, "0" & Math.Abs(Decimal.Parse(C0351)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0351)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(C0371 >= 0, "0" & Math.Abs(Decimal.Parse(C0371 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0371 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(C0381 >= 0, "0" & Math.Abs(Decimal.Parse(C0381)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0381)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(C0391 >= 0, "0" & Math.Abs(Decimal.Parse(C0391)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(C0391)).ToString("000000000000"))

                    ' t4, the DIV 23 row, fills name slot 51 and amount slots 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(D0281) < 10, D0281 + New String(" "c, 10 - LenB(D0281)), D0281) '名前漢字

                    JISYFDW(109, OUTCNT) = If(D0311 >= 0, "0" & Math.Abs(Decimal.Parse(D0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0311)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(D0321 >= 0, "0" & Math.Abs(Decimal.Parse(D0321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0321)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(D0331 >= 0, "0" & Math.Abs(Decimal.Parse(D0331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0331)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(D0341 >= 0, "0" & Math.Abs(Decimal.Parse(D0341)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0341)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(D0351 >= 0, "0" & Math.Abs(Decimal.Parse(D0351)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0351)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(D0371 >= 0, "0" & Math.Abs(Decimal.Parse(D0371 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0371 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(D0381 >= 0, "0" & Math.Abs(Decimal.Parse(D0381)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0381)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(D0391 >= 0, "0" & Math.Abs(Decimal.Parse(D0391)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D0391)).ToString("000000000000"))

                    ' t5, the DIV 24 row, fills name slot 52 and amount slots 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(E0281) < 10, E0281 + New String(" "c, 10 - LenB(E0281)), E0281) '名前漢字
                    JISYFDW(117, OUTCNT) = If(E0311 >= 0, "0" & Math.Abs(Decimal.Parse(E0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0311)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(E0321 >= 0, "0" & Math.Abs(Decimal.Parse(E0321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0321)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(E0331 >= 0, "0" & Math.Abs(Decimal.Parse(E0331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0331)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(E0341 >= 0, "0" & Math.Abs(Decimal.Parse(E0341)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0341)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(E0351 >= 0, "0" & Math.Abs(Decimal.Parse(E0351)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0351)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(E0371 >= 0, "0" & Math.Abs(Decimal.Parse(E0371 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0371 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(E0381 >= 0, "0" & Math.Abs(Decimal.Parse(E0381)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0381)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(E0391 >= 0, "0" & Math.Abs(Decimal.Parse(E0391)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(E0391)).ToString("000000000000"))


                    ' t6, the DIV 25 row, fills name slot 53 and the last amount block, 125 to
                    ' 132. Slots 7 to 46, 54 to 76 and 133 to 200 of the record are not set by
                    ' this method.
                    JISYFDW(53, OUTCNT) = If(LenB(F0281) < 10, F0281 + New String(" "c, 10 - LenB(F0281)), F0281) '名前漢字


                    '数値データ

                    JISYFDW(125, OUTCNT) = If(F0311 >= 0, "0" & Math.Abs(Decimal.Parse(F0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0311)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(F0321 >= 0, "0" & Math.Abs(Decimal.Parse(F0321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0321)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(F0331 >= 0, "0" & Math.Abs(Decimal.Parse(F0331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0331)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(F0341 >= 0, "0" & Math.Abs(Decimal.Parse(F0341)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0341)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(F0351 >= 0, "0" & Math.Abs(Decimal.Parse(F0351)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0351)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(F0371 >= 0, "0" & Math.Abs(Decimal.Parse(F0371 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0371 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(F0381 >= 0, "0" & Math.Abs(Decimal.Parse(F0381)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0381)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(F0391 >= 0, "0" & Math.Abs(Decimal.Parse(F0391)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(F0391)).ToString("000000000000"))


                End While

            End If

        Catch ex As Exception
            ' Any failure inside the Try, from a query, a conversion or a parse, is rethrown with
            ' the function name in front of the message and the original kept as the inner
            ' exception, so the caller can tell where it came from.
            Dim strErrorMes As String = "DJOY07041F05 " & ex.Message
            Throw New Exception(strErrorMes, ex)

        Finally
            ' Both readers are disposed whether the loop finished or threw; the Nothing checks
            ' cover the cases where a query was never run.
            If objrd2 IsNot Nothing Then objrd2.Dispose()
            If Not objrd1 Is Nothing Then
                objrd1.Dispose()
            End If

        End Try


        ' Reached only when no exception escaped, including when no rows matched.
        DJOY07041F05 = True


    End Function

#End Region


End Class
