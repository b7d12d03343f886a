' Builds fixed-width output rows for report number "03" from table JISY08KF721 and appends them to
' the two-dimensional array JISYFDW, using OUTCNT as the row counter. A first query picks the
' division-10 rows for a year range, a prefecture and, optionally, one insurer; it keeps only
' insurers listed in 保険者マスタ whose 報告マスタ J_FPD flag is 1. For each of those rows, a second query
' joins the same table to itself six times to fetch the division 11 to 16 rows that share its
' year, prefecture, insurer and KBN. The main row and the six detail rows are then written into
' fixed column slots: 10-character name fields and 13-character signed, zero-padded number fields.
' JISYFDW and OUTCNT are not declared in this method, so each call appends after whatever rows
' they already hold.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Web


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the start and end year as strings for a BETWEEN on NENDO, KBN as a text value, and
    ''' prefecture and insurer numbers inserted into the SQL as bare numbers. An empty insurer
    ''' number means every insurer of the prefecture. Returns True once every matching row has been
    ''' appended to JISYFDW. Any error is rethrown with the method name prefixed, so callers see
    ''' either True or an exception.
    ''' </summary>
    Function DJOY070221F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers are declared outside the Try so that the Finally block can dispose them
        ' whether the loop finishes or throws. dbReader walks the division-10 rows, and dbReader2
        ' holds the detail query of the current row.
        Dim dbReader As OdbcDataReader = Nothing
        Dim dbReader2 As OdbcDataReader = Nothing

        ' strsql is the outer query, built once. strsql2 is rebuilt for every outer row.
        Dim strsql As String = ""
        Dim strsql2 As String = ""

        ' Reads the report-insurer name J0001 and the nine amounts J0011 to J0019 of the
        ' division-10 row; these fill output slots 47 and 77 to 85.
        strsql = "Select "
        strsql &= " tb1.NENDO As tb1_NENDO"          '年度
        strsql &= ", tb1.TCD As tb1_TCD"          '都道府県番号
        strsql &= ", tb1.HCD As tb1_HCD"          '保険者番号
        strsql &= ", tb1.J0001 As tb1_J0001"          '報告保険者
        strsql &= ", tb1.J0011 As tb1_J0011"          '1A)発生時
        strsql &= ", tb1.J0012 As tb1_J0012"          '1B)発生時
        strsql &= ", tb1.J0013 As tb1_J0013"          '2A)発生時
        strsql &= ", tb1.J0014 As tb1_J0014"          '2B)発生時
        strsql &= ", tb1.J0015 As tb1_J0015"          '3A)発生時
        strsql &= ", tb1.J0016 As tb1_J0016"          '3B)発生時
        strsql &= ", tb1.J0017 As tb1_J0017"          '④資格者証
        strsql &= ", tb1.J0018 As tb1_J0018"          '5A)発生時
        strsql &= ", tb1.J0019 As tb1_J0019"          '5B)発生時

        ' The key columns are selected again together with KBN. The detail query needs tb1_KBN to
        ' match the same KBN as the outer row.
        strsql &= ", tb1.NENDO  As tb1_NENDO "
        strsql &= ", tb1.TCD  As tb1_TCD "
        strsql &= ", tb1.HCD  As tb1_HCD "
        strsql &= ", tb1.KBN  As tb1_KBN "

        ' Both the outer and the detail query read this single table and tell its row kinds apart
        ' by DIV.
        strsql &= " from JISY08KF721 As tb1 "


        ' An empty insurer number selects all insurers of the prefecture; otherwise one extra HCD
        ' condition is added. Apart from that condition, the two WHERE clauses are identical, so
        ' any change to the filter must be made in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled to stay inside the SQL literals, and
            ' TCD is compared as a number. Only DIV 10 rows are kept, and only for insurers that
            ' exist in 保険者マスタ for the same prefecture and whose 報告マスタ J_FPD is 1. HCD values '901'
            ' through '914' are excluded, and KBN must equal the argument.
            strsql &= " where " &
                " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " &
                "  and " &
                "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                " and  " &
                " tb1.DIV=10 and " &
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and  " &
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                " and  " &
                " HCD=tb1.HCD)=1 and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                "  and " &
                "  tb1.KBN='" & gKBN & "'"
        Else
        ' Same filter as the branch above, plus tb1.HCD equal to the given insurer number, so at
        ' most the rows of that one insurer over the year range are returned.
        strsql &= " where " &
            " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " &
            "  and " &
            "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
            "  and  " &
            " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " &
            "  and  " &
            " tb1.DIV=10 and " &
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and  " &
            " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
            " and  " &
            " HCD=tb1.HCD)=1 and " &
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
            "  and " &
            "  tb1.KBN='" & gKBN & "'"


        End If

        ' Preset to False, but failures leave through the rethrow in the Catch block. The value is
        ' only observed as True after a complete run.
        DJOY070221F03 = False

        Try

            ' クエリー実行 
            dbReader = dbj.ExecuteSql2(strsql)

            ' If no row matches, nothing is appended and the method still returns True.
            If dbReader.HasRows = True Then
                ' Each outer row produces exactly one new JISYFDW row. Whether the detail query
                ' finds a match only changes the values written.
                While (dbReader.Read())

                    ' NENDO is read as a Date so that it can be written back into the detail query
                    ' in a fixed yyyy/MM/dd form.
                    Dim ﾈﾝﾄﾞ As Date = dbReader("tb1_NENDO")

                    ' Builds the detail query for this outer row. It selects the same ten columns
                    ' from six aliases of the table, one alias per division 11 to 16, giving t1_
                    ' through t6_ column names.
                    strsql2 = ""
                    strsql2 &= "SELECT " &
    "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," &
    "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," &
    "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," &
    "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," &
    "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," &
    "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' The six aliases are joined through the WHERE clause below rather than with
                    ' JOIN syntax.
                    strsql2 &= " FROM JISY08KF721 As t1," &
                                "JISY08KF721 As t2," &
                                "JISY08KF721 As t3," &
                                "JISY08KF721 As t4," &
                                "JISY08KF721 As t5," &
                                "JISY08KF721 As t6"

                    ' Every alias must match t1 on NENDO, TCD, HCD and KBN, and t1 is pinned to
                    ' the outer row. For example, an outer NENDO of 1 April 2018 becomes
                    ' '2018/04/01'. TCD and HCD go in as bare values and KBN as a quoted literal.
                    strsql2 &= " WHERE " &
                "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " &
           " t1.NENDO='" & ﾈﾝﾄﾞ.ToString("yyyy/MM/dd") & "' AND " &
                                "t1.TCD=" & dbReader("tb1_TCD") & " AND " &
                                "t1.HCD=" & dbReader("tb1_HCD") & " AND " &
                                "t1.KBN   = '" & dbReader("tb1_KBN") & "'"


                    ' The database evaluates these sums, so t1 to t6 must have DIV 11, 12, 13, 14,
                    ' 15 and 16. Because this is an inner join, the query returns a row only if
                    ' all six divisions exist for the key. If any one is absent, no detail row
                    ' comes back and the defaults below are used.
                    strsql2 &= " AND " &
                "t1.DIV=01+10 AND " &
                "t2.DIV=02+10 AND " &
                "t3.DIV=03+10 AND " &
                "t4.DIV=04+10 AND " &
                "t5.DIV=05+10 AND t6.DIV=06+10"

                    ' クエリー実行()
                    If dbReader2 IsNot Nothing Then
                        ' The reader from the previous outer row is disposed before a new one is
                        ' opened, so at most one detail reader is open at a time.
                        dbReader2.Dispose()
                    End If
                    ' Runs the detail query while the outer reader is still open and positioned on
                    ' its current row.
                    dbReader2 = dbj.ExecuteSql2(strsql2)

                    ' strary has 61 slots (0 to 60), and slots 0 to 59 hold the detail values.
                    ' Each division uses a block of ten: slot = 10 × (division − 1) + offset.
                    ' Offset 0 is J0001, offsets 1 to 6 are J0011 to J0016, offset 7 is J0017, and
                    ' offsets 8 and 9 are J0018 and J0019. For example, t3_J0015 lands in 20 + 5 =
                    ' 25.
                    Dim strary(60) As String
                    ' Presets every amount slot to "0" except offsets 0 (J0001) and 7 (J0017) of
                    ' each block. Those twelve slots start as Nothing until a non-null value is
                    ' read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        strary(k) = "0"
                    Next
                    ' Only the first detail row is used. With no row, every slot keeps its preset
                    ' from the loop above.
                    If dbReader2.Read() Then

                        ' Each column is copied only when it is not DBNull, so a null amount keeps
                        ' its "0" preset and is written as a zero field.
                        If IsDBNull(dbReader2("t1_J0001")) = False Then '報告保険者 
                            strary(0) = dbReader2("t1_J0001")
                        End If
                        If IsDBNull(dbReader2("t1_J0011")) = False Then '1A 発生時 
                            strary(1) = dbReader2("t1_J0011")
                        End If
                        If IsDBNull(dbReader2("t1_J0012")) = False Then '1B 発生時 
                            strary(2) = dbReader2("t1_J0012")
                        End If
                        If IsDBNull(dbReader2("t1_J0013")) = False Then '2A 発生時 
                            strary(3) = dbReader2("t1_J0013")
                        End If
                        If IsDBNull(dbReader2("t1_J0014")) = False Then '2B 発生時 
                            strary(4) = dbReader2("t1_J0014")
                        End If
                        If IsDBNull(dbReader2("t1_J0015")) = False Then '3A 発生時 
                            strary(5) = dbReader2("t1_J0015")
                        End If
                        If IsDBNull(dbReader2("t1_J0016")) = False Then '3B 発生時 
                            strary(6) = dbReader2("t1_J0016")
                        End If
                        If IsDBNull(dbReader2("t1_J0017")) = False Then '④資格者証交付台帳（※１） 
                            strary(7) = dbReader2("t1_J0017")
                        End If
                        If IsDBNull(dbReader2("t1_J0018")) = False Then '5A 発生時 
                            strary(8) = dbReader2("t1_J0018")
                        End If
                        If IsDBNull(dbReader2("t1_J0019")) = False Then '5B 発生時 
                            strary(9) = dbReader2("t1_J0019")
                        End If
                        ' Same ten columns for alias t2 (DIV 12), stored in slots 10 to 19.
                        If IsDBNull(dbReader2("t2_J0001")) = False Then '報告保険者 
                            strary(10) = dbReader2("t2_J0001")
                        End If
                        If IsDBNull(dbReader2("t2_J0011")) = False Then '1A 発生時 
                            strary(11) = dbReader2("t2_J0011")
                        End If
                        If IsDBNull(dbReader2("t2_J0012")) = False Then '1B 発生時 
                            strary(12) = dbReader2("t2_J0012")
                        End If
                        If IsDBNull(dbReader2("t2_J0013")) = False Then '2A 発生時 
                            strary(13) = dbReader2("t2_J0013")
                        End If
                        If IsDBNull(dbReader2("t2_J0014")) = False Then '2B 発生時 
                            strary(14) = dbReader2("t2_J0014")
                        End If
                        If IsDBNull(dbReader2("t2_J0015")) = False Then '3A 発生時 
                            strary(15) = dbReader2("t2_J0015")
                        End If
                        If IsDBNull(dbReader2("t2_J0016")) = False Then '3B 発生時 
                            strary(16) = dbReader2("t2_J0016")
                        End If
                        If IsDBNull(dbReader2("t2_J0017")) = False Then '④資格者証交付台帳（※１） 
                            strary(17) = dbReader2("t2_J0017")
                        End If
                        If IsDBNull(dbReader2("t2_J0018")) = False Then '5A 発生時 
                            strary(18) = dbReader2("t2_J0018")
                        End If
                        If IsDBNull(dbReader2("t2_J0019")) = False Then '5B 発生時 
                            strary(19) = dbReader2("t2_J0019")
                        End If
                        ' Alias t3 (DIV 13), stored in slots 20 to 29.
                        If IsDBNull(dbReader2("t3_J0001")) = False Then '報告保険者 
                            strary(20) = dbReader2("t3_J0001")
                        End If
                        If IsDBNull(dbReader2("t3_J0011")) = False Then '1A 発生時 
                            strary(21) = dbReader2("t3_J0011")
                        End If
                        If IsDBNull(dbReader2("t3_J0012")) = False Then '1B 発生時 
                            strary(22) = dbReader2("t3_J0012")
                        End If
                        If IsDBNull(dbReader2("t3_J0013")) = False Then '2A 発生時 
                            strary(23) = dbReader2("t3_J0013")
                        End If
                        If IsDBNull(dbReader2("t3_J0014")) = False Then '2B 発生時 
                            strary(24) = dbReader2("t3_J0014")
                        End If
                        If IsDBNull(dbReader2("t3_J0015")) = False Then '3A 発生時 
                            strary(25) = dbReader2("t3_J0015")
                        End If
                        If IsDBNull(dbReader2("t3_J0016")) = False Then '3B 発生時 
                            strary(26) = dbReader2("t3_J0016")
                        End If
                        If IsDBNull(dbReader2("t3_J0017")) = False Then '④資格者証交付台帳（※１） 
                            strary(27) = dbReader2("t3_J0017")
                        End If
                        If IsDBNull(dbReader2("t3_J0018")) = False Then '5A 発生時 
                            strary(28) = dbReader2("t3_J0018")
                        End If
                        If IsDBNull(dbReader2("t3_J0019")) = False Then '5B 発生時 
                            strary(29) = dbReader2("t3_J0019")
                        End If
                        ' Alias t4 (DIV 14), stored in slots 30 to 39.
                        If IsDBNull(dbReader2("t4_J0001")) = False Then '報告保険者 
                            strary(30) = dbReader2("t4_J0001")
                        End If
                        If IsDBNull(dbReader2("t4_J0011")) = False Then '1A 発生時 
                            strary(31) = dbReader2("t4_J0011")
                        End If
                        If IsDBNull(dbReader2("t4_J0012")) = False Then '1B 発生時 
                            strary(32) = dbReader2("t4_J0012")
                        End If
                        If IsDBNull(dbReader2("t4_J0013")) = False Then '2A 発生時 
                            strary(33) = dbReader2("t4_J0013")
                        End If
                        If IsDBNull(dbReader2("t4_J0014")) = False Then '2B 発生時 
                            strary(34) = dbReader2("t4_J0014")
                        End If
                        If IsDBNull(dbReader2("t4_J0015")) = False Then '3A 発生時 
                            strary(35) = dbReader2("t4_J0015")
                        End If
                        If IsDBNull(dbReader2("t4_J0016")) = False Then '3B 発生時 
                            strary(36) = dbReader2("t4_J0016")
                        End If
                        If IsDBNull(dbReader2("t4_J0017")) = False Then '④資格者証交付台帳（※１） 
                            strary(37) = dbReader2("t4_J0017")
                        End If
                        If IsDBNull(dbReader2("t4_J0018")) = False Then '5A 発生時 
                            strary(38) = dbReader2("t4_J0018")
                        End If
                        If IsDBNull(dbReader2("t4_J0019")) = False Then '5B 発生時 
                            strary(39) = dbReader2("t4_J0019")
                        End If
                        ' Alias t5 (DIV 15), stored in slots 40 to 49.
                        If IsDBNull(dbReader2("t5_J0001")) = False Then '報告保険者 
                            strary(40) = dbReader2("t5_J0001")
                        End If
                        If IsDBNull(dbReader2("t5_J0011")) = False Then '1A 発生時 
                            strary(41) = dbReader2("t5_J0011")
                        End If
                        If IsDBNull(dbReader2("t5_J0012")) = False Then '1B 発生時 
                            strary(42) = dbReader2("t5_J0012")
                        End If
                        If IsDBNull(dbReader2("t5_J0013")) = False Then '2A 発生時 
                            strary(43) = dbReader2("t5_J0013")
                        End If
                        If IsDBNull(dbReader2("t5_J0014")) = False Then '2B 発生時 
                            strary(44) = dbReader2("t5_J0014")
                        End If
                        If IsDBNull(dbReader2("t5_J0015")) = False Then '3A 発生時 
                            strary(45) = dbReader2("t5_J0015")
                        End If
                        If IsDBNull(dbReader2("t5_J0016")) = False Then '3B 発生時 
                            strary(46) = dbReader2("t5_J0016")
                        End If
                        If IsDBNull(dbReader2("t5_J0017")) = False Then '④資格者証交付台帳（※１） 
                            strary(47) = dbReader2("t5_J0017")
                        End If
                        If IsDBNull(dbReader2("t5_J0018")) = False Then '5A 発生時 
                            strary(48) = dbReader2("t5_J0018")
                        End If
                        If IsDBNull(dbReader2("t5_J0019")) = False Then '5B 発生時 
                            strary(49) = dbReader2("t5_J0019")
                        End If
                        ' Alias t6 (DIV 16), stored in slots 50 to 59.
                        If IsDBNull(dbReader2("t6_J0001")) = False Then '報告保険者 
                            strary(50) = dbReader2("t6_J0001")
                        End If
                        If IsDBNull(dbReader2("t6_J0011")) = False Then '1A 発生時 
                            strary(51) = dbReader2("t6_J0011")
                        End If
                        If IsDBNull(dbReader2("t6_J0012")) = False Then '1B 発生時 
                            strary(52) = dbReader2("t6_J0012")
                        End If
                        If IsDBNull(dbReader2("t6_J0013")) = False Then '2A 発生時 
                            strary(53) = dbReader2("t6_J0013")
                        End If
                        If IsDBNull(dbReader2("t6_J0014")) = False Then '2B 発生時 
                            strary(54) = dbReader2("t6_J0014")
                        End If
                        If IsDBNull(dbReader2("t6_J0015")) = False Then '3A 発生時 
                            strary(55) = dbReader2("t6_J0015")
                        End If
                        If IsDBNull(dbReader2("t6_J0016")) = False Then '3B 発生時 
                            strary(56) = dbReader2("t6_J0016")
                        End If
                        If IsDBNull(dbReader2("t6_J0017")) = False Then '④資格者証交付台帳（※１） 
                            strary(57) = dbReader2("t6_J0017")
                        End If
                        If IsDBNull(dbReader2("t6_J0018")) = False Then '5A 発生時 
                            strary(58) = dbReader2("t6_J0018")
                        End If
                        If IsDBNull(dbReader2("t6_J0019")) = False Then '5B 発生時 
                            strary(59) = dbReader2("t6_J0019")
                        End If
                    End If

                    ' Copies the slots into locals named sJ<alias number>_<column number>. For
                    ' example, sJ04_0013 is t4's J0013, taken from slot 33.
                    Dim sJ01_0001 As String = strary(0)
                    Dim sJ02_0001 As String = strary(10)
                    Dim sJ03_0001 As String = strary(20)
                    Dim sJ04_0001 As String = strary(30)
                    Dim sJ05_0001 As String = strary(40)
                    Dim sJ06_0001 As String = strary(50)

                    Dim sJ01_0011 As String = strary(1)
                    Dim sJ02_0011 As String = strary(11)
                    Dim sJ03_0011 As String = strary(21)
                    Dim sJ04_0011 As String = strary(31)
                    Dim sJ05_0011 As String = strary(41)
                    Dim sJ06_0011 As String = strary(51)
                    Dim sJ01_0012 As String = strary(2)
                    Dim sJ02_0012 As String = strary(12)
                    Dim sJ03_0012 As String = strary(22)
                    Dim sJ04_0012 As String = strary(32)
                    Dim sJ05_0012 As String = strary(42)
                    Dim sJ06_0012 As String = strary(52)
                    Dim sJ01_0013 As String = strary(3)
                    Dim sJ02_0013 As String = strary(13)
                    Dim sJ03_0013 As String = strary(23)
                    Dim sJ04_0013 As String = strary(33)
                    Dim sJ05_0013 As String = strary(43)
                    Dim sJ06_0013 As String = strary(53)
                    Dim sJ01_0014 As String = strary(4)
                    Dim sJ02_0014 As String = strary(14)
                    Dim sJ03_0014 As String = strary(24)
                    Dim sJ04_0014 As String = strary(34)
                    Dim sJ05_0014 As String = strary(44)
                    Dim sJ06_0014 As String = strary(54)
                    Dim sJ01_0015 As String = strary(5)
                    Dim sJ02_0015 As String = strary(15)
                    Dim sJ03_0015 As String = strary(25)
                    Dim sJ04_0015 As String = strary(35)
                    Dim sJ05_0015 As String = strary(45)
                    Dim sJ06_0015 As String = strary(55)
                    Dim sJ01_0016 As String = strary(6)
                    Dim sJ02_0016 As String = strary(16)
                    Dim sJ03_0016 As String = strary(26)
                    Dim sJ04_0016 As String = strary(36)
                    Dim sJ05_0016 As String = strary(46)
                    Dim sJ06_0016 As String = strary(56)
                    Dim sJ01_0017 As String = strary(7)
                    Dim sJ02_0017 As String = strary(17)
                    Dim sJ03_0017 As String = strary(27)
                    Dim sJ04_0017 As String = strary(37)
                    Dim sJ05_0017 As String = strary(47)
                    Dim sJ06_0017 As String = strary(57)
                    Dim sJ01_0018 As String = strary(8)
                    Dim sJ02_0018 As String = strary(18)
                    Dim sJ03_0018 As String = strary(28)
                    Dim sJ04_0018 As String = strary(38)
                    Dim sJ05_0018 As String = strary(48)
                    Dim sJ06_0018 As String = strary(58)
                    Dim sJ01_0019 As String = strary(9)
                    Dim sJ02_0019 As String = strary(19)
                    Dim sJ03_0019 As String = strary(29)
                    Dim sJ04_0019 As String = strary(39)
                    Dim sJ05_0019 As String = strary(49)
                    Dim sJ06_0019 As String = strary(59)

                    ' OUTCNT is incremented before use, so this row goes to index OUTCNT + 1 of
                    ' its value on entry.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so the column count stays
                    ' at 201 (indices 0 to 200) and rows are added along the second index.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of the outer NENDO; for example, 1 April 2018 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy") '年度 
                    ' Val turns the prefecture number into a number, which is then zero-padded to
                    ' two digits; for example, 7 gives "07".
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00") '都道府県番号 
                    ' Insurer number padded to three digits; for example, 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000") '保険者番号 
                    ' Constant report number written into every row from this method.
                    JISYFDW(3, OUTCNT) = "03" '帳票番号 
                    ' Creation date is the server's current date as yyMMdd, not a value from the
                    ' data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成日 
                    ' Looks up DIV in 保険者マスタ for this insurer and prefecture through Refer2 and
                    ' writes it as a plain integer. Val yields 0 for a result that does not start
                    ' with a number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0") 'NC DIV 
                    ' Slot 6 is 84 spaces of filler. Slots 7 to 46 and 54 to 76 are not set here.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Name fields are padded with spaces to 10 units as counted by LenB; a value
                    ' of 6 units gets 4 spaces. Longer values are kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & New String(" ", 10 - LenB(dbReader("tb1_J0001"))), dbReader("tb1_J0001")) '報告保険者 
                    ' Each amount becomes a sign character plus 12 zero-padded digits of its
                    ' absolute value, 13 characters in all. For example, 1234 gives
                    ' "0000000001234", -345 gives "-000000000345", and 0 counts as non-negative.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000")) '1A)発生時 
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000")) '1B)発生時 
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000")) '2A)発生時 
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000")) '2B)発生時 
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000")) '3A)発生時 
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000")) '3B)発生時 
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become integer digits. For example, 1.23456 is written as "0000000123456".
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000")) '④資格者証交付台帳（※１） 
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000")) '5A)発生時 
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000")) '5B)発生時 
                    ' Detail block for t1 (DIV 11): name in slot 48 and amounts in slots 86 to 94,
                    ' in the same order as slots 77 to 85. The string is compared with 0 through
                    ' VB's numeric conversion of the string.
                    JISYFDW(48, OUTCNT) = If(LenB(sJ01_0001) < 10, sJ01_0001 & New String(" ", 10 - LenB(sJ01_0001)), sJ01_0001) '報告保険者 
                    JISYFDW(86, OUTCNT) = If(sJ01_0011 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0011)).ToString("000000000000")) '1A)発生時 
                    JISYFDW(87, OUTCNT) = If(sJ01_0012 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0012)).ToString("000000000000")) '1B)発生時 
                    JISYFDW(88, OUTCNT) = If(sJ01_0013 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0013)).ToString("000000000000")) '2A)発生時 
                    JISYFDW(89, OUTCNT) = If(sJ01_0014 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0014)).ToString("000000000000")) '2B)発生時 
                    JISYFDW(90, OUTCNT) = If(sJ01_0015 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0015)).ToString("000000000000")) '3A)発生時 
                    JISYFDW(91, OUTCNT) = If(sJ01_0016 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0016)).ToString("000000000000")) '3B)発生時 
                    ' The string is converted to a number for the multiplication, and the product
                    ' is parsed back as a Decimal. For example, "0.5" becomes 50000 and is written
                    ' as "0000000050000".
                    JISYFDW(92, OUTCNT) = If(sJ01_0017 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0017 * 100000)).ToString("000000000000")) '④資格者証交付台帳（※１） 
                    JISYFDW(93, OUTCNT) = If(sJ01_0018 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0018)).ToString("000000000000")) '5A)発生時 
                    JISYFDW(94, OUTCNT) = If(sJ01_0019 >= 0, "0" & Math.Abs(Decimal.Parse(sJ01_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ01_0019)).ToString("000000000000")) '5B)発生時 
                    ' Detail block for t2 (DIV 12): name in slot 49, amounts in slots 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(sJ02_0001) < 10, sJ02_0001 & New String(" ", 10 - LenB(sJ02_0001)), sJ02_0001) '報告保険者 
                    JISYFDW(95, OUTCNT) = If(sJ02_0011 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0011)).ToString("000000000000")) '1A)発生時 
                    JISYFDW(96, OUTCNT) = If(sJ02_0012 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0012)).ToString("000000000000")) '1B)発生時 
                    JISYFDW(97, OUTCNT) = If(sJ02_0013 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0013)).ToString("000000000000")) '2A)発生時 
                    JISYFDW(98, OUTCNT) = If(sJ02_0014 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0014)).ToString("000000000000")) '2B)発生時 
                    JISYFDW(99, OUTCNT) = If(sJ02_0015 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0015)).ToString("000000000000")) '3A)発生時 
                    JISYFDW(100, OUTCNT) = If(sJ02_0016 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0016)).ToString("000000000000")) '3B)発生時 
                    JISYFDW(101, OUTCNT) = If(sJ02_0017 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0017 * 100000)).ToString("000000000000")) '④資格者証交付台帳（※１） 
                    JISYFDW(102, OUTCNT) = If(sJ02_0018 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0018)).ToString("000000000000")) '5A)発生時 
                    JISYFDW(103, OUTCNT) = If(sJ02_0019 >= 0, "0" & Math.Abs(Decimal.Parse(sJ02_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ02_0019)).ToString("000000000000")) '5B)発生時 
                    ' Detail block for t3 (DIV 13): name in slot 50, amounts in slots 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(sJ03_0001) < 10, sJ03_0001 & New String(" ", 10 - LenB(sJ03_0001)), sJ03_0001) '報告保険者 
                    JISYFDW(104, OUTCNT) = If(sJ03_0011 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0011)).ToString("000000000000")) '1A)発生時 
                    JISYFDW(105, OUTCNT) = If(sJ03_0012 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0012)).ToString("000000000000")) '1B)発生時 
                    JISYFDW(106, OUTCNT) = If(sJ03_0013 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0013)).ToString("000000000000")) '2A)発生時 
                    JISYFDW(107, OUTCNT) = If(sJ03_0014 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0014)).ToString("000000000000")) '2B)発生時 
                    JISYFDW(108, OUTCNT) = If(sJ03_0015 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0015)).ToString("000000000000")) '3A)発生時 
                    JISYFDW(109, OUTCNT) = If(sJ03_0016 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0016)).ToString("000000000000")) '3B)発生時 
                    JISYFDW(110, OUTCNT) = If(sJ03_0017 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0017 * 100000)).ToString("000000000000")) '④資格者証交付台帳（※１） 
                    JISYFDW(111, OUTCNT) = If(sJ03_0018 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0018)).ToString("000000000000")) '5A)発生時 
                    JISYFDW(112, OUTCNT) = If(sJ03_0019 >= 0, "0" & Math.Abs(Decimal.Parse(sJ03_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ03_0019)).ToString("000000000000")) '5B)発生時 
                    ' Detail block for t4 (DIV 14): name in slot 51, amounts in slots 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(sJ04_0001) < 10, sJ04_0001 & New String(" ", 10 - LenB(sJ04_0001)), sJ04_0001) '報告保険者 
                    JISYFDW(113, OUTCNT) = If(sJ04_0011 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0011)).ToString("000000000000")) '1A)発生時 
                    JISYFDW(114, OUTCNT) = If(sJ04_0012 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0012)).ToString("000000000000")) '1B)発生時 
                    JISYFDW(115, OUTCNT) = If(sJ04_0013 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0013)).ToString("000000000000")) '2A)発生時 
                    JISYFDW(116, OUTCNT) = If(sJ04_0014 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0014)).ToString("000000000000")) '2B)発生時 
                    JISYFDW(117, OUTCNT) = If(sJ04_0015 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0015)).ToString("000000000000")) '3A)発生時 
                    JISYFDW(118, OUTCNT) = If(sJ04_0016 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0016)).ToString("000000000000")) '3B)発生時 
                    JISYFDW(119, OUTCNT) = If(sJ04_0017 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0017 * 100000)).ToString("000000000000")) '④資格者証交付台帳（※１） 
                    JISYFDW(120, OUTCNT) = If(sJ04_0018 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0018)).ToString("000000000000")) '5A)発生時 
                    JISYFDW(121, OUTCNT) = If(sJ04_0019 >= 0, "0" & Math.Abs(Decimal.Parse(sJ04_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ04_0019)).ToString("000000000000")) '5B)発生時 
                    ' Detail block for t5 (DIV 15): name in slot 52, amounts in slots 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(sJ05_0001) < 10, sJ05_0001 & New String(" ", 10 - LenB(sJ05_0001)), sJ05_0001) '報告保険者 
                    JISYFDW(122, OUTCNT) = If(sJ05_0011 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0011)).ToString("000000000000")) '1A)発生時 
                    JISYFDW(123, OUTCNT) = If(sJ05_0012 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0012)).ToString("000000000000")) '1B)発生時 
                    JISYFDW(124, OUTCNT) = If(sJ05_0013 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0013)).ToString("000000000000")) '2A)発生時 
                    JISYFDW(125, OUTCNT) = If(sJ05_0014 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0014)).ToString("000000000000")) '2B)発生時 
                    JISYFDW(126, OUTCNT) = If(sJ05_0015 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0015)).ToString("000000000000")) '3A)発生時 
                    JISYFDW(127, OUTCNT) = If(sJ05_0016 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0016)).ToString("000000000000")) '3B)発生時 
                    JISYFDW(128, OUTCNT) = If(sJ05_0017 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0017 * 100000)).ToString("000000000000")) '④資格者証交付台帳（※１） 
                    JISYFDW(129, OUTCNT) = If(sJ05_0018 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0018)).ToString("000000000000")) '5A)発生時 
                    JISYFDW(130, OUTCNT) = If(sJ05_0019 >= 0, "0" & Math.Abs(Decimal.Parse(sJ05_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ05_0019)).ToString("000000000000")) '5B)発生時 
                    ' Detail block for t6 (DIV 16): name in slot 53, amounts in slots 131 to 139.
                    ' Each block starts nine slots after the previous one.
                    JISYFDW(53, OUTCNT) = If(LenB(sJ06_0001) < 10, sJ06_0001 & New String(" ", 10 - LenB(sJ06_0001)), sJ06_0001) '報告保険者 
                    JISYFDW(131, OUTCNT) = If(sJ06_0011 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0011)).ToString("000000000000")) '1A)発生時 
                    JISYFDW(132, OUTCNT) = If(sJ06_0012 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0012)).ToString("000000000000")) '1B)発生時 
                    JISYFDW(133, OUTCNT) = If(sJ06_0013 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0013)).ToString("000000000000")) '2A)発生時 
                    JISYFDW(134, OUTCNT) = If(sJ06_0014 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0014)).ToString("000000000000")) '2B)発生時 
                    JISYFDW(135, OUTCNT) = If(sJ06_0015 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0015)).ToString("000000000000")) '3A)発生時 
                    JISYFDW(136, OUTCNT) = If(sJ06_0016 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0016)).ToString("000000000000")) '3B)発生時 
                    JISYFDW(137, OUTCNT) = If(sJ06_0017 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0017 * 100000)).ToString("000000000000")) '④資格者証交付台帳（※１） 
                    JISYFDW(138, OUTCNT) = If(sJ06_0018 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0018)).ToString("000000000000")) '5A)発生時 
                    JISYFDW(139, OUTCNT) = If(sJ06_0019 >= 0, "0" & Math.Abs(Decimal.Parse(sJ06_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ06_0019)).ToString("000000000000")) '5B)発生時 

                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception. Rows already appended to JISYFDW before the failure stay in place.
            Throw New Exception("DJOY070221F03 " & ex.Message, ex)

        Finally

            ' Runs on both success and failure, closing the outer reader and the last detail
            ' reader.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
            If dbReader2 IsNot Nothing Then
                dbReader2.Dispose()
            End If

        End Try

        ' Reached only when the loop ends without an exception.
        DJOY070221F03 = True

    End Function
End Class
