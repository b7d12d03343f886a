' Builds one fixed-layout output record for each matching row of table JISY08KF731 for the 事務提供
' A票⑤ report, and appends each record to the shared array JISYFDW. DJOY070311F05 first selects the
' DIV=19 header rows for a year range, a prefecture, an optional insurer and a report class. For
' each of those rows it runs a second query that joins the same table to itself six times, to
' fetch the DIV 20 to 25 rows that share the header row's year, prefecture, insurer and class. The
' header row's values and the six joined rows are then written into fixed slots of the new record,
' as padded text or as signed 13-character numbers. ToSqlNumber3 normalises the numeric prefecture
' and insurer inputs before they go into the SQL text, and OUTCNT grows by one for each record
' written.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports System.Globalization

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' 事務提供　A票⑤　ヘッダーレコード
    ''' </summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <param name="gKBN">報告区分</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    Public Function DJOY070311F05(ByVal g開始年度 As String, _
                                  ByVal g終了年度 As String, _
                                  ByVal gKBN As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' preReader walks the header rows, and InpReader holds the detail result for the current
        ' header row and is replaced on each pass. Both are declared outside the Try so that the
        ' Finally block can dispose them.
        Dim preReader As OdbcDataReader = Nothing
        Dim InpReader As OdbcDataReader = Nothing
        ' strSQL holds the header query, built once; strSQL1 holds the detail query, rebuilt for
        ' every header row.
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

#Region "  01:介護給付費 "
        ' The select list names each J column the output uses: J0001 is written as padded text,
        ' J0011 to J0015, J0018 and J0019 as signed numbers, and J0017 as a signed number scaled
        ' by 100000.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"

        ' KBN is read back here so that the detail query can match on the header row's own class
        ' value.
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= ", tb1.KBN  As tb1_KBN "

        ' Only the DIV=19 rows are read here; the DIV 20 to 25 rows for the same key are fetched
        ' one header row at a time inside the loop.
        strSQL &= " from JISY08KF731 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; in Visual Basic,
        ' Nothing also compares equal to "". This branch keeps the empty value away from
        ' ToSqlNumber3, whose Decimal.Parse would throw on it.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds and the class are quoted text with single quotes doubled. TCD goes
            ' through ToSqlNumber3, so an empty or non-numeric prefecture number throws
            ' FormatException here; that happens before the Try, so the message lacks the
            ' DJOY070311F05 prefix. A row is kept only if its insurer exists in 保険者マスタ for the
            ' same TCD and its 報告マスタ row has J_FPD=1; with no matching row the subquery gives
            ' NULL, which fails the test. HCD must also not be one of the fourteen string codes
            ' 901 to 914.
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & ToSqlNumber3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" & _
                        "  and   tb1.DIV=19" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                        "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filters as the branch above with one more: HCD must equal the normalised
            ' insurer number, so an input of "012" is written as HCD=12.
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & ToSqlNumber3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" & _
                       "   and   tb1.HCD=" & ToSqlNumber3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "" & _
                       "   and   tb1.DIV=19" & _
                               " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                               " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                                  " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                       "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' Any failure while reading or formatting below is rethrown by the Catch, and both readers
        ' are disposed in every case.
        Try
            ' dbj.ExecuteSql2 returns a result that is cast to OdbcDataReader, and the loop reads
            ' it forward only.
            preReader = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            ' With no header rows nothing is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If preReader.HasRows = True Then
                ' Do Until Read <> True runs the body once for each row Read reports and stops at
                ' the first False.
                Do Until preReader.Read <> True
                    ' NENDO is converted implicitly to DateTime, so a text column is parsed under
                    ' the current culture. It is later written into the detail query in yyyy/MM/dd
                    ' form, where the '/' in the format is the current culture's date separator.
                    Dim wTaishoDate As DateTime = preReader("tb1_NENDO")

                    '２ページ目以降が存在する
                    Dim wJ0001a As String = ""
                    ' The wJ....a to f locals receive the detail columns of aliases t1 to t6 (DIV
                    ' 20 to 25); the output is built from T, which gets the same values.
                    Dim wJ0011a As String = ""
                    Dim wJ0012a As String = ""
                    Dim wJ0013a As String = ""
                    Dim wJ0014a As String = ""
                    Dim wJ0015a As String = ""
                    Dim wJ0017a As String = ""
                    Dim wJ0018a As String = ""
                    Dim wJ0019a As String = ""
                    Dim wJ0001b As String = ""
                    Dim wJ0011b As String = ""
                    Dim wJ0012b As String = ""
                    Dim wJ0013b As String = ""
                    Dim wJ0014b As String = ""
                    Dim wJ0015b As String = ""
                    Dim wJ0017b As String = ""
                    Dim wJ0018b As String = ""
                    Dim wJ0019b As String = ""
                    Dim wJ0001c As String = ""
                    Dim wJ0011c As String = ""
                    Dim wJ0012c As String = ""
                    Dim wJ0013c As String = ""
                    Dim wJ0014c As String = ""
                    Dim wJ0015c As String = ""
                    Dim wJ0017c As String = ""
                    Dim wJ0018c As String = ""
                    Dim wJ0019c As String = ""
                    Dim wJ0001d As String = ""
                    Dim wJ0011d As String = ""
                    Dim wJ0012d As String = ""
                    Dim wJ0013d As String = ""
                    Dim wJ0014d As String = ""
                    Dim wJ0015d As String = ""
                    Dim wJ0017d As String = ""
                    Dim wJ0018d As String = ""
                    Dim wJ0019d As String = ""
                    Dim wJ0001e As String = ""
                    Dim wJ0011e As String = ""
                    Dim wJ0012e As String = ""
                    Dim wJ0013e As String = ""
                    Dim wJ0014e As String = ""
                    Dim wJ0015e As String = ""
                    Dim wJ0017e As String = ""
                    Dim wJ0018e As String = ""
                    Dim wJ0019e As String = ""
                    Dim wJ0001f As String = ""
                    Dim wJ0011f As String = ""
                    Dim wJ0012f As String = ""
                    Dim wJ0013f As String = ""
                    Dim wJ0014f As String = ""
                    Dim wJ0015f As String = ""
                    Dim wJ0017f As String = ""
                    Dim wJ0018f As String = ""
                    Dim wJ0019f As String = ""

                    ' Cleared on every pass so that each header row gets a detail query of its
                    ' own.
                    strSQL1 = ""
                    ' Columns come in alias order t1 to t6 and, within each alias, in the order
                    ' J0001, J0011 to J0015, J0017, J0018, J0019; the T indices below follow the
                    ' same order.
                    strSQL1 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Listing the table six times without a JOIN keyword makes a cross product,
                    ' which the WHERE conditions below cut down to the rows that share one key.
                    strSQL1 &= " FROM JISY08KF731 As t1,JISY08KF731 As t2,JISY08KF731 As t3,JISY08KF731 As t4,JISY08KF731 As t5,JISY08KF731 As t6"
                    ' All six aliases must share NENDO, TCD, HCD and KBN. If any one of the six
                    ' DIV rows is missing for that key, the join returns no row at all and every T
                    ' slot below keeps its start value.
                    strSQL1 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN" & _
                              " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN" & _
                              " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN" & _
                              " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN" & _
                              " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN"
                    ' t1 is tied to the current header row: NENDO as a formatted date string, TCD
                    ' and HCD as the reader's values without quotes, and KBN quoted with single
                    ' quotes doubled.
                    strSQL1 &= " AND  t1.NENDO='" & wTaishoDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & preReader("tb1_TCD") & " AND t1.HCD=" & preReader("tb1_HCD") & " AND t1.KBN   = '" & Replace(preReader("tb1_KBN").ToString(), "'", "''") & "'"
                    ' 01+19 to 06+19 evaluate to DIV 20 to 25, so t1 to t6 are six different DIV
                    ' rows of one key, all separate from the DIV=19 header row.
                    strSQL1 &= " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    'SQL作成(主キー)
                    If InpReader IsNot Nothing Then InpReader.Dispose()
                    ' The previous header row's detail reader is disposed just above, before this
                    ' new one takes its place.
                    InpReader = dbj.ExecuteSql2(strSQL1)

                    'データ有
                    Dim T() As String = New String(54) {}
                    ' T has 55 slots, 0 to 54, and slot 9*alias+column holds one value, with alias
                    ' 0 to 5 for t1 to t6 and column 0 to 8 in select order; t3_J0014 therefore
                    ' lands in 9*2+4 = 22. The preset list leaves out slots 0, 9, 18, 27, 36, 45,
                    ' 6, 15, 24, 33, 42 and 51, and slot 54 is never filled from any column.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ' Presetting to "0" means a NULL count or amount, or a missing detail row,
                        ' comes out as thirteen zeros in its output slot.
                        T(k) = "0"
                    Next
                    ' Only the first joined row is read; if one key matched more than one row per
                    ' DIV, the later rows are not used.
                    If InpReader.HasRows = True AndAlso InpReader.Read() Then
                        ' A NULL column leaves the wJ....a to f local at "" and its T slot at its
                        ' start value ("0" for an amount, Nothing for J0001 and J0017). Only the T
                        ' values reach the output below.
                        If IsDBNull(InpReader("t1_J0001")) = False Then
                            ' t1 is the DIV=20 row and fills slots 0 to 8. Assigning the column to
                            ' a String uses Visual Basic's implicit conversion, so a numeric
                            ' column arrives as current-culture text, and Decimal.Parse later
                            ' reads it back under that same culture.
                            wJ0001a = InpReader("t1_J0001")
                            T(0) = wJ0001a
                        End If
                        If IsDBNull(InpReader("t1_J0011")) = False Then
                            wJ0011a = InpReader("t1_J0011")
                            T(1) = wJ0011a
                        End If
                        If IsDBNull(InpReader("t1_J0012")) = False Then
                            wJ0012a = InpReader("t1_J0012")
                            T(2) = wJ0012a
                        End If
                        If IsDBNull(InpReader("t1_J0013")) = False Then
                            wJ0013a = InpReader("t1_J0013")
                            T(3) = wJ0013a
                        End If
                        If IsDBNull(InpReader("t1_J0014")) = False Then
                            wJ0014a = InpReader("t1_J0014")
                            T(4) = wJ0014a
                        End If
                        If IsDBNull(InpReader("t1_J0015")) = False Then
                            wJ0015a = InpReader("t1_J0015")
                            T(5) = wJ0015a
                        End If
                        If IsDBNull(InpReader("t1_J0017")) = False Then
                            wJ0017a = InpReader("t1_J0017")
                            T(6) = wJ0017a
                        End If
                        If IsDBNull(InpReader("t1_J0018")) = False Then
                            wJ0018a = InpReader("t1_J0018")
                            T(7) = wJ0018a
                        End If
                        If IsDBNull(InpReader("t1_J0019")) = False Then
                            wJ0019a = InpReader("t1_J0019")
                            T(8) = wJ0019a
                        End If
                        ' t2, the DIV=21 row, fills slots 9 to 17.
                        If IsDBNull(InpReader("t2_J0001")) = False Then
                            wJ0001b = InpReader("t2_J0001")
                            T(9) = wJ0001b
                        End If
                        If IsDBNull(InpReader("t2_J0011")) = False Then
                            wJ0011b = InpReader("t2_J0011")
                            T(10) = wJ0011b
                        End If
                        If IsDBNull(InpReader("t2_J0012")) = False Then
                            wJ0012b = InpReader("t2_J0012")
                            T(11) = wJ0012b
                        End If
                        If IsDBNull(InpReader("t2_J0013")) = False Then
                            wJ0013b = InpReader("t2_J0013")
                            T(12) = wJ0013b
                        End If
                        If IsDBNull(InpReader("t2_J0014")) = False Then
                            wJ0014b = InpReader("t2_J0014")
                            T(13) = wJ0014b
                        End If
                        If IsDBNull(InpReader("t2_J0015")) = False Then
                            wJ0015b = InpReader("t2_J0015")
                            T(14) = wJ0015b
                        End If
                        If IsDBNull(InpReader("t2_J0017")) = False Then
                            wJ0017b = InpReader("t2_J0017")
                            T(15) = wJ0017b
                        End If
                        If IsDBNull(InpReader("t2_J0018")) = False Then
                            wJ0018b = InpReader("t2_J0018")
                            T(16) = wJ0018b
                        End If
                        If IsDBNull(InpReader("t2_J0019")) = False Then
                            wJ0019b = InpReader("t2_J0019")
                            T(17) = wJ0019b
                        End If
                        ' t3, the DIV=22 row, fills slots 18 to 26.
                        If IsDBNull(InpReader("t3_J0001")) = False Then
                            wJ0001c = InpReader("t3_J0001")
                            T(18) = wJ0001c
                        End If
                        If IsDBNull(InpReader("t3_J0011")) = False Then
                            wJ0011c = InpReader("t3_J0011")
                            T(19) = wJ0011c
                        End If
                        If IsDBNull(InpReader("t3_J0012")) = False Then
                            wJ0012c = InpReader("t3_J0012")
                            T(20) = wJ0012c
                        End If
                        If IsDBNull(InpReader("t3_J0013")) = False Then
                            wJ0013c = InpReader("t3_J0013")
                            T(21) = wJ0013c
                        End If
                        If IsDBNull(InpReader("t3_J0014")) = False Then
                            wJ0014c = InpReader("t3_J0014")
                            T(22) = wJ0014c
                        End If
                        If IsDBNull(InpReader("t3_J0015")) = False Then
                            wJ0015c = InpReader("t3_J0015")
                            T(23) = wJ0015c
                        End If
                        If IsDBNull(InpReader("t3_J0017")) = False Then
                            wJ0017c = InpReader("t3_J0017")
                            T(24) = wJ0017c
                        End If
                        If IsDBNull(InpReader("t3_J0018")) = False Then
                            wJ0018c = InpReader("t3_J0018")
                            T(25) = wJ0018c
                        End If
                        If IsDBNull(InpReader("t3_J0019")) = False Then
                            wJ0019c = InpReader("t3_J0019")
                            T(26) = wJ0019c
                        End If
                        ' t4, the DIV=23 row, fills slots 27 to 35.
                        If IsDBNull(InpReader("t4_J0001")) = False Then
                            wJ0001d = InpReader("t4_J0001")
                            T(27) = wJ0001d
                        End If
                        If IsDBNull(InpReader("t4_J0011")) = False Then
                            wJ0011d = InpReader("t4_J0011")
                            T(28) = wJ0011d
                        End If
                        If IsDBNull(InpReader("t4_J0012")) = False Then
                            wJ0012d = InpReader("t4_J0012")
                            T(29) = wJ0012d
                        End If
                        If IsDBNull(InpReader("t4_J0013")) = False Then
                            wJ0013d = InpReader("t4_J0013")
                            T(30) = wJ0013d
                        End If
                        If IsDBNull(InpReader("t4_J0014")) = False Then
                            wJ0014d = InpReader("t4_J0014")
                            T(31) = wJ0014d
                        End If
                        If IsDBNull(InpReader("t4_J0015")) = False Then
                            wJ0015d = InpReader("t4_J0015")
                            T(32) = wJ0015d
                        End If
                        If IsDBNull(InpReader("t4_J0017")) = False Then
                            wJ0017d = InpReader("t4_J0017")
                            T(33) = wJ0017d
                        End If
                        If IsDBNull(InpReader("t4_J0018")) = False Then
                            wJ0018d = InpReader("t4_J0018")
                            T(34) = wJ0018d
                        End If
                        If IsDBNull(InpReader("t4_J0019")) = False Then
                            wJ0019d = InpReader("t4_J0019")
                            T(35) = wJ0019d
                        End If
                        ' t5, the DIV=24 row, fills slots 36 to 44.
                        If IsDBNull(InpReader("t5_J0001")) = False Then
                            wJ0001e = InpReader("t5_J0001")
                            T(36) = wJ0001e
                        End If
                        If IsDBNull(InpReader("t5_J0011")) = False Then
                            wJ0011e = InpReader("t5_J0011")
                            T(37) = wJ0011e
                        End If
                        If IsDBNull(InpReader("t5_J0012")) = False Then
                            wJ0012e = InpReader("t5_J0012")
                            T(38) = wJ0012e
                        End If
                        If IsDBNull(InpReader("t5_J0013")) = False Then
                            wJ0013e = InpReader("t5_J0013")
                            T(39) = wJ0013e
                        End If
                        If IsDBNull(InpReader("t5_J0014")) = False Then
                            wJ0014e = InpReader("t5_J0014")
                            T(40) = wJ0014e
                        End If
                        If IsDBNull(InpReader("t5_J0015")) = False Then
                            wJ0015e = InpReader("t5_J0015")
                            T(41) = wJ0015e
                        End If
                        If IsDBNull(InpReader("t5_J0017")) = False Then
                            wJ0017e = InpReader("t5_J0017")
                            T(42) = wJ0017e
                        End If
                        If IsDBNull(InpReader("t5_J0018")) = False Then
                            wJ0018e = InpReader("t5_J0018")
                            T(43) = wJ0018e
                        End If
                        If IsDBNull(InpReader("t5_J0019")) = False Then
                            wJ0019e = InpReader("t5_J0019")
                            T(44) = wJ0019e
                        End If
                        ' t6, the DIV=25 row, fills slots 45 to 53.
                        If IsDBNull(InpReader("t6_J0001")) = False Then
                            wJ0001f = InpReader("t6_J0001")
                            T(45) = wJ0001f
                        End If
                        If IsDBNull(InpReader("t6_J0011")) = False Then
                            wJ0011f = InpReader("t6_J0011")
                            T(46) = wJ0011f
                        End If
                        If IsDBNull(InpReader("t6_J0012")) = False Then
                            wJ0012f = InpReader("t6_J0012")
                            T(47) = wJ0012f
                        End If
                        If IsDBNull(InpReader("t6_J0013")) = False Then
                            wJ0013f = InpReader("t6_J0013")
                            T(48) = wJ0013f
                        End If
                        If IsDBNull(InpReader("t6_J0014")) = False Then
                            wJ0014f = InpReader("t6_J0014")
                            T(49) = wJ0014f
                        End If
                        If IsDBNull(InpReader("t6_J0015")) = False Then
                            wJ0015f = InpReader("t6_J0015")
                            T(50) = wJ0015f
                        End If
                        If IsDBNull(InpReader("t6_J0017")) = False Then
                            wJ0017f = InpReader("t6_J0017")
                            T(51) = wJ0017f
                        End If
                        If IsDBNull(InpReader("t6_J0018")) = False Then
                            wJ0018f = InpReader("t6_J0018")
                            T(52) = wJ0018f
                        End If
                        If IsDBNull(InpReader("t6_J0019")) = False Then
                            wJ0019f = InpReader("t6_J0019")
                            T(53) = wJ0019f
                        End If
                    End If

                    ' The plain names wJ0001 to wJ0019 take the t1 (DIV=20) slots, and the
                    ' suffixes a2 to a6 take t2 to t6; for example, wJ0011a4 is T(28), the J0011
                    ' of t4.
                    Dim wJ0001 As String = T(0)
                    Dim wJ0001a2 As String = T(9)
                    Dim wJ0001a3 As String = T(18)
                    Dim wJ0001a4 As String = T(27)
                    Dim wJ0001a5 As String = T(36)
                    Dim wJ0001a6 As String = T(45)
                    Dim wJ0011 As String = T(1)
                    Dim wJ0011a2 As String = T(10)
                    Dim wJ0011a3 As String = T(19)
                    Dim wJ0011a4 As String = T(28)
                    Dim wJ0011a5 As String = T(37)
                    Dim wJ0011a6 As String = T(46)
                    Dim wJ0012 As String = T(2)
                    Dim wJ0012a2 As String = T(11)
                    Dim wJ0012a3 As String = T(20)
                    Dim wJ0012a4 As String = T(29)
                    Dim wJ0012a5 As String = T(38)
                    Dim wJ0012a6 As String = T(47)
                    Dim wJ0013 As String = T(3)
                    Dim wJ0013a2 As String = T(12)
                    Dim wJ0013a3 As String = T(21)
                    Dim wJ0013a4 As String = T(30)
                    Dim wJ0013a5 As String = T(39)
                    Dim wJ0013a6 As String = T(48)
                    Dim wJ0014 As String = T(4)
                    Dim wJ0014a2 As String = T(13)
                    Dim wJ0014a3 As String = T(22)
                    Dim wJ0014a4 As String = T(31)
                    Dim wJ0014a5 As String = T(40)
                    Dim wJ0014a6 As String = T(49)
                    Dim wJ0015 As String = T(5)
                    Dim wJ0015a2 As String = T(14)
                    Dim wJ0015a3 As String = T(23)
                    Dim wJ0015a4 As String = T(32)
                    Dim wJ0015a5 As String = T(41)
                    Dim wJ0015a6 As String = T(50)
                    Dim wJ0017 As String = T(6)
                    Dim wJ0017a2 As String = T(15)
                    Dim wJ0017a3 As String = T(24)
                    Dim wJ0017a4 As String = T(33)
                    Dim wJ0017a5 As String = T(42)
                    Dim wJ0017a6 As String = T(51)
                    Dim wJ0018 As String = T(7)
                    Dim wJ0018a2 As String = T(16)
                    Dim wJ0018a3 As String = T(25)
                    Dim wJ0018a4 As String = T(34)
                    Dim wJ0018a5 As String = T(43)
                    Dim wJ0018a6 As String = T(52)
                    Dim wJ0019 As String = T(8)
                    Dim wJ0019a2 As String = T(17)
                    Dim wJ0019a3 As String = T(26)
                    Dim wJ0019a4 As String = T(35)
                    Dim wJ0019a5 As String = T(44)
                    Dim wJ0019a6 As String = T(53)

                    ' OUTCNT is advanced before use, so this header row's record goes to column
                    ' OUTCNT after the increment. ReDim Preserve may resize only the last
                    ' dimension, so the slot range 0 to 200 must stay the same on every call while
                    ' the record count grows. Slot 0 is the last two digits of the year, taken by
                    ' parsing the header row's NENDO again.
                    OUTCNT += 1

                    '配列拡張   ：  動的配列を変更せずに要素数を拡張します
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'ヘッダーレコード
                    JISYFDW(0, OUTCNT) = DateTime.Parse(preReader("tb1_NENDO")).ToString("yy") 'データ年度(テーブル内項目)
                    ' Val reads the leading numeric part of the code, so a non-numeric code
                    ' becomes 0. The result is zero-padded, so TCD 7 gives "07" and HCD 12 gives
                    ' "012".
                    JISYFDW(1, OUTCNT) = Val(preReader("tb1_TCD")).ToString("00")                'DATA1=都道府県コード
                    JISYFDW(2, OUTCNT) = Val(preReader("tb1_HCD")).ToString("000")               'DATA2=保険者コード
                    ' Slot 3 holds the same constant on every record this method writes.
                    JISYFDW(3, OUTCNT) = "05"                                                    'DATA3=票種別
                    ' Slot 4 is the local clock's current date as six digits, yyMMdd, read again
                    ' for each record.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer master is looked up by HCD and TCD. Val turns a non-numeric result
                    ' into 0, which is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & preReader("tb1_HCD") & " and TCD=" & preReader("tb1_TCD"))).ToString("0")   'DATA4=地域区分
                    'データレコード
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Text slots 47 to 53 hold the J0001 values of the header row and then of t1
                    ' to t6. A value whose LenB is under 10 gets 10 - LenB spaces appended, so a
                    ' LenB of 6 gets four spaces; a value at 10 or more is kept whole and never
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(preReader("tb1_J0001")) < 10, preReader("tb1_J0001") & New String(" ", 10 - LenB(preReader("tb1_J0001"))), preReader("tb1_J0001"))    'DATA9=請求年月(介護給付費:当月分-請求年月)

                    ' Each count or amount becomes a 13-character field: "0" or "-" for the sign,
                    ' then the absolute value padded to 12 digits, so 1234 gives "0000000001234"
                    ' and -56 gives "-000000000056". The 12-digit format rounds a fraction, so
                    ' 12.5 gives "0000000000013". Slots 77 to 84 hold the header row's J0011 to
                    ' J0015, J0017, J0018 and J0019; each later group of eight keeps that order
                    ' and starts at 77 + 8*g.
                    JISYFDW(77, OUTCNT) = If(preReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0011"))).ToString("000000000000"))    'DATA133=件数( 4)介護給付金件数
                    JISYFDW(78, OUTCNT) = If(preReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0012"))).ToString("000000000000"))    'DATA134=件数（28）特定入所者介護サービス費
                    JISYFDW(79, OUTCNT) = If(preReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0013"))).ToString("000000000000"))    'DATA135=件数(28の内数)補足給付
                    JISYFDW(80, OUTCNT) = If(preReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0014"))).ToString("000000000000"))    'DATA136=件数(28の内数)食費
                    JISYFDW(81, OUTCNT) = If(preReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0015"))).ToString("000000000000"))    'DATA137=件数(28の内数)居住費
                    ' J0017 is multiplied by 100000 before the sign and padding are applied, so
                    ' 1.23456 becomes 123456 and is written "0000000123456". The sign test uses
                    ' the unscaled value, which has the same sign.
                    JISYFDW(82, OUTCNT) = If(preReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0017") * 100000)).ToString("000000000000"))    'DATA138=費用額( 4)介護給付金
                    JISYFDW(83, OUTCNT) = If(preReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0018"))).ToString("000000000000"))    'DATA139=費用額（28）特定入所者介護サービス費
                    JISYFDW(84, OUTCNT) = If(preReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(preReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(preReader("tb1_J0019"))).ToString("000000000000"))    'DATA140=費用額(28の内数)補足給付

                    ' From here on, each block reads the locals derived from T instead of
                    ' preReader; the t1 (DIV=20) block writes slot 48 and slots 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(wJ0001) < 10, wJ0001 & New String(" ", 10 - LenB(wJ0001)), wJ0001)           'DATA10=請求年月(介護給付費:当月分-請求年月)
                    ' wJ0011 >= 0 compares a String with an Integer, so Visual Basic converts the
                    ' text to a number for the test, while the digits themselves come from
                    ' Decimal.Parse.
                    JISYFDW(85, OUTCNT) = If(wJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"))            'DATA141=件数(通常)
                    JISYFDW(86, OUTCNT) = If(wJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"))            'DATA142=件数(居宅)
                    JISYFDW(87, OUTCNT) = If(wJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"))            'DATA143=件数(特定-給付)
                    JISYFDW(88, OUTCNT) = If(wJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"))            'DATA144=件数(特定-食費)
                    JISYFDW(89, OUTCNT) = If(wJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"))            'DATA145=件数(特定-居住費)
                    ' Multiplying the String wJ0017 first converts it to a number, and the product
                    ' is turned back into text when it is passed to Decimal.Parse.
                    JISYFDW(90, OUTCNT) = If(wJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"))      'DATA146=費用額(通常)
                    JISYFDW(91, OUTCNT) = If(wJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"))            'DATA147=費用額(居宅)
                    ' Slot 92 closes the t1 group, and the next group starts at 77 + 8*2 = 93.
                    JISYFDW(92, OUTCNT) = If(wJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"))            'DATA148=費用額(特定-給付)

                    ' The t2 (DIV=21) block writes slot 49 and slots 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(wJ0001a2) < 10, wJ0001a2 & New String(" ", 10 - LenB(wJ0001a2)), wJ0001a2)    'DATA11=請求年月(介護給付費:当月分-請求年月)
                    JISYFDW(93, OUTCNT) = If(wJ0011a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011a2)).ToString("000000000000"))    'DATA149=件数(通常)
                    JISYFDW(94, OUTCNT) = If(wJ0012a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012a2)).ToString("000000000000"))    'DATA150=件数(居宅)
                    JISYFDW(95, OUTCNT) = If(wJ0013a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013a2)).ToString("000000000000"))    'DATA151=件数(特定-給付)
                    JISYFDW(96, OUTCNT) = If(wJ0014a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014a2)).ToString("000000000000"))    'DATA152=件数(特定-食費)
                    JISYFDW(97, OUTCNT) = If(wJ0015a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015a2)).ToString("000000000000"))    'DATA153=件数(特定-居住費)
                    JISYFDW(98, OUTCNT) = If(wJ0017a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017a2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017a2 * 100000)).ToString("000000000000"))  'DATA154=費用額(通常)
                    JISYFDW(99, OUTCNT) = If(wJ0018a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018a2)).ToString("000000000000"))    'DATA155=費用額(居宅)
                    JISYFDW(100, OUTCNT) = If(wJ0019a2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019a2)).ToString("000000000000"))   'DATA156=費用額(特定-給付)

                    ' The t3 (DIV=22) block writes slot 50 and slots 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(wJ0001a3) < 10, wJ0001a3 & New String(" ", 10 - LenB(wJ0001a3)), wJ0001a3)    'DATA12=請求年月(介護給付費:当月分-請求年月)
                    JISYFDW(101, OUTCNT) = If(wJ0011a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011a3)).ToString("000000000000"))   'DATA157=件数(通常)
                    JISYFDW(102, OUTCNT) = If(wJ0012a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012a3)).ToString("000000000000"))   'DATA158=件数(居宅)
                    JISYFDW(103, OUTCNT) = If(wJ0013a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013a3)).ToString("000000000000"))   'DATA159=件数(特定-給付)
                    JISYFDW(104, OUTCNT) = If(wJ0014a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014a3)).ToString("000000000000"))   'DATA160=件数(特定-食費)
                    JISYFDW(105, OUTCNT) = If(wJ0015a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015a3)).ToString("000000000000"))   'DATA161=件数(特定-居住費)
                    JISYFDW(106, OUTCNT) = If(wJ0017a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017a3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017a3 * 100000)).ToString("000000000000"))  'DATA162=費用額(通常)
                    JISYFDW(107, OUTCNT) = If(wJ0018a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018a3)).ToString("000000000000"))   'DATA163=費用額(居宅)
                    JISYFDW(108, OUTCNT) = If(wJ0019a3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019a3)).ToString("000000000000"))   'DATA164=費用額(特定-給付)

                    ' The t4 (DIV=23) block writes slot 51 and slots 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(wJ0001a4) < 10, wJ0001a4 & New String(" ", 10 - LenB(wJ0001a4)), wJ0001a4)    'DATA13=請求年月(介護給付費:当月分-請求年月)
                    JISYFDW(109, OUTCNT) = If(wJ0011a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011a4)).ToString("000000000000"))   'DATA165=件数(通常)
                    JISYFDW(110, OUTCNT) = If(wJ0012a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012a4)).ToString("000000000000"))   'DATA166=件数(居宅)
                    JISYFDW(111, OUTCNT) = If(wJ0013a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013a4)).ToString("000000000000"))   'DATA167=件数(特定-給付)
                    JISYFDW(112, OUTCNT) = If(wJ0014a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014a4)).ToString("000000000000"))   'DATA168=件数(特定-食費)
                    JISYFDW(113, OUTCNT) = If(wJ0015a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015a4)).ToString("000000000000"))   'DATA169=件数(特定-居住費)
                    JISYFDW(114, OUTCNT) = If(wJ0017a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017a4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017a4 * 100000)).ToString("000000000000")) 'DATA170=費用額(通常)
                    JISYFDW(115, OUTCNT) = If(wJ0018a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018a4)).ToString("000000000000"))   'DATA171=費用額(居宅)
                    JISYFDW(116, OUTCNT) = If(wJ0019a4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019a4)).ToString("000000000000"))   'DATA172=費用額(特定-給付)

                    ' The t5 (DIV=24) block writes slot 52 and slots 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(wJ0001a5) < 10, wJ0001a5 & New String(" ", 10 - LenB(wJ0001a5)), wJ0001a5)    'DATA14=請求年月(介護給付費:当月分-請求年月)
                    JISYFDW(117, OUTCNT) = If(wJ0011a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011a5)).ToString("000000000000"))   'DATA173=件数(通常)
                    JISYFDW(118, OUTCNT) = If(wJ0012a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012a5)).ToString("000000000000"))   'DATA174=件数(居宅)
                    JISYFDW(119, OUTCNT) = If(wJ0013a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013a5)).ToString("000000000000"))   'DATA175=件数(特定-給付)
                    JISYFDW(120, OUTCNT) = If(wJ0014a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014a5)).ToString("000000000000"))   'DATA176=件数(特定-食費)
                    JISYFDW(121, OUTCNT) = If(wJ0015a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015a5)).ToString("000000000000"))   'DATA177=件数(特定-居住費)
                    JISYFDW(122, OUTCNT) = If(wJ0017a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017a5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017a5 * 100000)).ToString("000000000000")) 'DATA178=費用額(通常)
                    JISYFDW(123, OUTCNT) = If(wJ0018a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018a5)).ToString("000000000000"))   'DATA179=費用額(居宅)
                    JISYFDW(124, OUTCNT) = If(wJ0019a5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019a5)).ToString("000000000000"))   'DATA180=費用額(特定-給付)

                    ' The t6 (DIV=25) block writes slot 53 and slots 125 to 132, the highest slot
                    ' this method sets. Slots 7 to 46, 54 to 76 and 133 to 200 are not set here.
                    JISYFDW(53, OUTCNT) = If(LenB(wJ0001a6) < 10, wJ0001a6 & New String(" ", 10 - LenB(wJ0001a6)), wJ0001a6)    'DATA15=請求年月(介護給付費:当月分-請求年月)
                    JISYFDW(125, OUTCNT) = If(wJ0011a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011a6)).ToString("000000000000"))   'DATA181=件数(通常)
                    JISYFDW(126, OUTCNT) = If(wJ0012a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012a6)).ToString("000000000000"))   'DATA182=件数(居宅)
                    JISYFDW(127, OUTCNT) = If(wJ0013a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013a6)).ToString("000000000000"))   'DATA183=件数(特定-給付)
                    JISYFDW(128, OUTCNT) = If(wJ0014a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014a6)).ToString("000000000000"))   'DATA184=件数(特定-食費)
                    JISYFDW(129, OUTCNT) = If(wJ0015a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015a6)).ToString("000000000000"))   'DATA185=件数(特定-居住費)
                    JISYFDW(130, OUTCNT) = If(wJ0017a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017a6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017a6 * 100000)).ToString("000000000000")) 'DATA186=費用額(通常)
                    JISYFDW(131, OUTCNT) = If(wJ0018a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018a6)).ToString("000000000000"))   'DATA187=費用額(居宅)
                    ' After this slot the loop moves to the next header row. If a later row fails,
                    ' the records and OUTCNT increments made before the failure stay in place,
                    ' because nothing here rolls them back.
                    JISYFDW(132, OUTCNT) = If(wJ0019a6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019a6)).ToString("000000000000"))   'DATA188=費用額(特定-給付)

                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message, and ex is kept as InnerException so that
            ' the original exception and its stack trace can still be reached.
            Throw New Exception("DJOY070311F05 " & ex.Message, ex)
        Finally
            ' The detail reader is disposed before the header reader, and each only if it was ever
            ' created.
            If InpReader IsNot Nothing Then InpReader.Dispose()
            If preReader IsNot Nothing Then
                preReader.Dispose()
            End If
        End Try
#End Region
        ' True is returned whenever the method finishes; every failure inside the Try ends as an
        ' exception instead of a False result.
        Return True
    End Function

    ''' <summary>
    ''' Normalises numeric text for the SQL. It parses with NumberStyles.Float under the invariant
    ''' culture, which accepts leading or trailing white space, a sign, a '.' decimal point and an
    ''' exponent but no thousands separator, then writes the value back invariantly. So " 013 "
    ''' gives "13", "1e2" gives "100" and "-4" gives "-4", while empty or non-numeric input throws
    ''' FormatException; the text returned is always a plain decimal number without exponent.
    ''' </summary>
    Private Shared Function ToSqlNumber3(ByVal value As String) As String
        Return Decimal.Parse(value, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
