' Builds fixed-width output records for one prefecture code, and optionally one insurer code, over
' a range of years. The records go column by column into the shared two-dimensional array JISYFDW,
' and OUTCNT holds the index of the last filled column. Each qualifying DIV 1 row of JISY08F121Z
' drives two further queries for the same NENDO, TCD and HCD: a self-join that fetches the DIV 2
' to 7 rows, and a lookup of J0151 in JISY08F122Z. Together they fill header fields, seven labels,
' 63 signed twelve-digit amounts and one scaled value. Every call resets the array and the counter
' before rebuilding them. DJOY07011DigitCode checks the codes before they are spliced into SQL.
Partial Public Class FPDCLASSjH30

    '制限目的(重要事項②)明細データの取得 
    Public Function DJOY07011FZ01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reads the outer rows through objReader and keeps it open while objReader_K2 runs the two
        ' per-row queries, so there are two readers at a time. Each outer row becomes exactly one
        ' column of JISYFDW, in the order the outer query returns them.
        Dim objReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim objReader_K2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strKENNO As String = ""
        Dim strSQL_K As String = ""

        ' Starts at -1 so the first increment in the loop gives column 0. After the call, OUTCNT +
        ' 1 is the number of records, and an empty result leaves it at -1.
        OUTCNT = -1
        ' Row positions run 0 to 200 in the first dimension and records in the second. ReDim
        ' Preserve can only grow the last dimension, so records must sit there. Any previous
        ' contents are thrown away here.
        ReDim JISYFDW(200, 0)

        ' The outer query takes the DIV 1 label J0001 and the nine amounts J0011 to J0019 for each
        ' year, prefecture and insurer key.
        strKENNO = "Select "
        strKENNO += " tb1.NENDO As tb1_NENDO"
        strKENNO += ", tb1.TCD As tb1_TCD"
        strKENNO += ", tb1.HCD As tb1_HCD"
        strKENNO += ", tb1.J0001 As tb1_J0001"
        strKENNO += ", tb1.J0011 As tb1_J0011"
        strKENNO += ", tb1.J0012 As tb1_J0012"
        strKENNO += ", tb1.J0013 As tb1_J0013"
        strKENNO += ", tb1.J0014 As tb1_J0014"
        strKENNO += ", tb1.J0015 As tb1_J0015"
        strKENNO += ", tb1.J0016 As tb1_J0016"
        strKENNO += ", tb1.J0017 As tb1_J0017"
        strKENNO += ", tb1.J0018 As tb1_J0018"
        strKENNO += ", tb1.J0019 As tb1_J0019"
        strKENNO += ", tb1.HCD  As tb1_HCD "
        strKENNO += " from JISY08F121Z As tb1 "

        ' In Visual Basic, Nothing compares equal to "", so a Nothing insurer code also takes this
        ' branch and selects every insurer in the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the string
            ' literals. The prefecture code must pass DJOY07011DigitCode or an ArgumentException
            ' is thrown before any query runs. A key with no 報告マスタ row makes the scalar subquery
            ' NULL, and NULL = 1 is not true, so that key is dropped.
            strKENNO += " where " &
                         " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                         "  and " &
                         "  tb1.TCD=" & DJOY07011DigitCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                         " and " &
                         "  tb1.DIV=1" & " and " &
                         "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                         " and " &
                         "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                         " and " &
                         " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            ' Same filter as the other branch, with one extra condition on HCD. The insurer code
            ' also goes through the digit check and is placed unquoted, as a bare number.
            strKENNO += " where " &
                      " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                      "  and " &
                      "  tb1.TCD=" & DJOY07011DigitCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                      "  and " &
                      "  tb1.HCD=" & DJOY07011DigitCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                      "  and " &
                     "  tb1.DIV=1" & " and " &
                     "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                     " and " &
                      "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                         " and " &
                         " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The False result is never seen by a caller. Any failure leaves through the rethrow in
        ' the Catch block, and normal completion sets True at the end.
        DJOY07011FZ01 = False
        Try
            ' Holds the row's NENDO as a Date so it can be turned back into a "yyyy/MM/dd" literal
            ' for the two per-row queries.
            Dim NENDO_IN As Date

            ' If the query finds nothing, HasRows is False and the method returns True with OUTCNT
            ' still -1.
            objReader = dbj.ExecuteSql2(strKENNO)

            If objReader.HasRows = True Then

                ' Each pass handles one outer row. A fresh recdata_kenb and a fresh recdata_kenC
                ' are declared per pass, so no values carry over from the previous key.
                Do Until objReader.Read = False

                    NENDO_IN = objReader.Item("tb1_NENDO")

                    strSQL_K = ""
                    strSQL_K += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL_K += " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"
                    ' The key is pinned to the current outer row. NENDO is quoted in "yyyy/MM/dd"
                    ' form, and TCD and HCD are inserted unquoted, exactly as the outer reader
                    ' returned them.
                    strSQL_K += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                        " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                        " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                        " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                        " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                        " AND " &
                        " t1.NENDO='" & NENDO_IN.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objReader.Item("tb1_TCD") & _
                        " AND t1.HCD=" & objReader.Item("tb1_HCD")
                    ' Each alias is pinned to one DIV value: t1 to 2, t2 to 3, and so on up to t6
                    ' at 7. The join on NENDO, TCD and HCD then gives one row that holds DIV 2 to
                    ' 7 side by side. If any one of those six rows is missing for the key, the
                    ' join returns nothing and every recdata_kenb slot keeps its start value.
                    strSQL_K += " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' The reader from the previous iteration's J0151 lookup is disposed before the
                    ' next query is opened. Only the newest objReader_K2 is left for the Finally
                    ' block to dispose.
                    If objReader_K2 IsNot Nothing Then objReader_K2.Dispose()
                    objReader_K2 = dbj.ExecuteSql2(strSQL_K)

                    ' Declares 61 slots, 0 to 60, as ten per DIV for DIV 2 to 7. Slot 60 is never
                    ' written or read.
                    Dim recdata_kenb(60) As String
                    ' The preset list skips every index ending in 0 or 7. Those are the J0001 and
                    ' J0017 slots, and they stay Nothing unless the join row supplies a value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        recdata_kenb(k) = "0"
                    Next
                    ' Only the first joined row is read. If the NENDO, TCD and HCD key matched
                    ' several rows of one DIV, the rest would be ignored.
                    If objReader_K2.HasRows = True AndAlso objReader_K2.Read() Then


                        ' Slot index is (DIV - 2) * 10 plus the column position: J0001 goes to +0
                        ' and J0011 to J0019 go to +1 to +9. For example, t4_J0013 (DIV 5) lands
                        ' in 30 + 3 = 33. A DBNull column leaves its slot at its start value.
                        If IsDBNull(objReader_K2.Item("t1_J0001")) = False Then recdata_kenb(0) = objReader_K2.Item("t1_J0001")
                        If IsDBNull(objReader_K2.Item("t1_J0011")) = False Then recdata_kenb(1) = objReader_K2.Item("t1_J0011")
                        If IsDBNull(objReader_K2.Item("t1_J0012")) = False Then recdata_kenb(2) = objReader_K2.Item("t1_J0012")
                        If IsDBNull(objReader_K2.Item("t1_J0013")) = False Then recdata_kenb(3) = objReader_K2.Item("t1_J0013")
                        If IsDBNull(objReader_K2.Item("t1_J0014")) = False Then recdata_kenb(4) = objReader_K2.Item("t1_J0014")
                        If IsDBNull(objReader_K2.Item("t1_J0015")) = False Then recdata_kenb(5) = objReader_K2.Item("t1_J0015")
                        If IsDBNull(objReader_K2.Item("t1_J0016")) = False Then recdata_kenb(6) = objReader_K2.Item("t1_J0016")
                        If IsDBNull(objReader_K2.Item("t1_J0017")) = False Then recdata_kenb(7) = objReader_K2.Item("t1_J0017")
                        If IsDBNull(objReader_K2.Item("t1_J0018")) = False Then recdata_kenb(8) = objReader_K2.Item("t1_J0018")
                        If IsDBNull(objReader_K2.Item("t1_J0019")) = False Then recdata_kenb(9) = objReader_K2.Item("t1_J0019")

                        If IsDBNull(objReader_K2.Item("t2_J0001")) = False Then recdata_kenb(10) = objReader_K2.Item("t2_J0001")
                        If IsDBNull(objReader_K2.Item("t2_J0011")) = False Then recdata_kenb(11) = objReader_K2.Item("t2_J0011")
                        If IsDBNull(objReader_K2.Item("t2_J0012")) = False Then recdata_kenb(12) = objReader_K2.Item("t2_J0012")
                        If IsDBNull(objReader_K2.Item("t2_J0013")) = False Then recdata_kenb(13) = objReader_K2.Item("t2_J0013")
                        If IsDBNull(objReader_K2.Item("t2_J0014")) = False Then recdata_kenb(14) = objReader_K2.Item("t2_J0014")
                        If IsDBNull(objReader_K2.Item("t2_J0015")) = False Then recdata_kenb(15) = objReader_K2.Item("t2_J0015")
                        If IsDBNull(objReader_K2.Item("t2_J0016")) = False Then recdata_kenb(16) = objReader_K2.Item("t2_J0016")
                        If IsDBNull(objReader_K2.Item("t2_J0017")) = False Then recdata_kenb(17) = objReader_K2.Item("t2_J0017")
                        If IsDBNull(objReader_K2.Item("t2_J0018")) = False Then recdata_kenb(18) = objReader_K2.Item("t2_J0018")
                        If IsDBNull(objReader_K2.Item("t2_J0019")) = False Then recdata_kenb(19) = objReader_K2.Item("t2_J0019")

                        If IsDBNull(objReader_K2.Item("t3_J0001")) = False Then recdata_kenb(20) = objReader_K2.Item("t3_J0001")
                        If IsDBNull(objReader_K2.Item("t3_J0011")) = False Then recdata_kenb(21) = objReader_K2.Item("t3_J0011")
                        If IsDBNull(objReader_K2.Item("t3_J0012")) = False Then recdata_kenb(22) = objReader_K2.Item("t3_J0012")
                        If IsDBNull(objReader_K2.Item("t3_J0013")) = False Then recdata_kenb(23) = objReader_K2.Item("t3_J0013")
                        If IsDBNull(objReader_K2.Item("t3_J0014")) = False Then recdata_kenb(24) = objReader_K2.Item("t3_J0014")
                        If IsDBNull(objReader_K2.Item("t3_J0015")) = False Then recdata_kenb(25) = objReader_K2.Item("t3_J0015")
                        If IsDBNull(objReader_K2.Item("t3_J0016")) = False Then recdata_kenb(26) = objReader_K2.Item("t3_J0016")
                        If IsDBNull(objReader_K2.Item("t3_J0017")) = False Then recdata_kenb(27) = objReader_K2.Item("t3_J0017")
                        If IsDBNull(objReader_K2.Item("t3_J0018")) = False Then recdata_kenb(28) = objReader_K2.Item("t3_J0018")
                        If IsDBNull(objReader_K2.Item("t3_J0019")) = False Then recdata_kenb(29) = objReader_K2.Item("t3_J0019")

                        If IsDBNull(objReader_K2.Item("t4_J0001")) = False Then recdata_kenb(30) = objReader_K2.Item("t4_J0001")
                        If IsDBNull(objReader_K2.Item("t4_J0011")) = False Then recdata_kenb(31) = objReader_K2.Item("t4_J0011")
                        If IsDBNull(objReader_K2.Item("t4_J0012")) = False Then recdata_kenb(32) = objReader_K2.Item("t4_J0012")
                        If IsDBNull(objReader_K2.Item("t4_J0013")) = False Then recdata_kenb(33) = objReader_K2.Item("t4_J0013")
                        If IsDBNull(objReader_K2.Item("t4_J0014")) = False Then recdata_kenb(34) = objReader_K2.Item("t4_J0014")
                        If IsDBNull(objReader_K2.Item("t4_J0015")) = False Then recdata_kenb(35) = objReader_K2.Item("t4_J0015")
                        If IsDBNull(objReader_K2.Item("t4_J0016")) = False Then recdata_kenb(36) = objReader_K2.Item("t4_J0016")
                        If IsDBNull(objReader_K2.Item("t4_J0017")) = False Then recdata_kenb(37) = objReader_K2.Item("t4_J0017")
                        If IsDBNull(objReader_K2.Item("t4_J0018")) = False Then recdata_kenb(38) = objReader_K2.Item("t4_J0018")
                        If IsDBNull(objReader_K2.Item("t4_J0019")) = False Then recdata_kenb(39) = objReader_K2.Item("t4_J0019")

                        If IsDBNull(objReader_K2.Item("t5_J0001")) = False Then recdata_kenb(40) = objReader_K2.Item("t5_J0001")
                        If IsDBNull(objReader_K2.Item("t5_J0011")) = False Then recdata_kenb(41) = objReader_K2.Item("t5_J0011")
                        If IsDBNull(objReader_K2.Item("t5_J0012")) = False Then recdata_kenb(42) = objReader_K2.Item("t5_J0012")
                        If IsDBNull(objReader_K2.Item("t5_J0013")) = False Then recdata_kenb(43) = objReader_K2.Item("t5_J0013")
                        If IsDBNull(objReader_K2.Item("t5_J0014")) = False Then recdata_kenb(44) = objReader_K2.Item("t5_J0014")
                        If IsDBNull(objReader_K2.Item("t5_J0015")) = False Then recdata_kenb(45) = objReader_K2.Item("t5_J0015")
                        If IsDBNull(objReader_K2.Item("t5_J0016")) = False Then recdata_kenb(46) = objReader_K2.Item("t5_J0016")
                        If IsDBNull(objReader_K2.Item("t5_J0017")) = False Then recdata_kenb(47) = objReader_K2.Item("t5_J0017")
                        If IsDBNull(objReader_K2.Item("t5_J0018")) = False Then recdata_kenb(48) = objReader_K2.Item("t5_J0018")
                        If IsDBNull(objReader_K2.Item("t5_J0019")) = False Then recdata_kenb(49) = objReader_K2.Item("t5_J0019")

                        If IsDBNull(objReader_K2.Item("t6_J0001")) = False Then recdata_kenb(50) = objReader_K2.Item("t6_J0001")
                        If IsDBNull(objReader_K2.Item("t6_J0011")) = False Then recdata_kenb(51) = objReader_K2.Item("t6_J0011")
                        If IsDBNull(objReader_K2.Item("t6_J0012")) = False Then recdata_kenb(52) = objReader_K2.Item("t6_J0012")
                        If IsDBNull(objReader_K2.Item("t6_J0013")) = False Then recdata_kenb(53) = objReader_K2.Item("t6_J0013")
                        If IsDBNull(objReader_K2.Item("t6_J0014")) = False Then recdata_kenb(54) = objReader_K2.Item("t6_J0014")
                        If IsDBNull(objReader_K2.Item("t6_J0015")) = False Then recdata_kenb(55) = objReader_K2.Item("t6_J0015")
                        If IsDBNull(objReader_K2.Item("t6_J0016")) = False Then recdata_kenb(56) = objReader_K2.Item("t6_J0016")
                        If IsDBNull(objReader_K2.Item("t6_J0017")) = False Then recdata_kenb(57) = objReader_K2.Item("t6_J0017")
                        If IsDBNull(objReader_K2.Item("t6_J0018")) = False Then recdata_kenb(58) = objReader_K2.Item("t6_J0018")
                        If IsDBNull(objReader_K2.Item("t6_J0019")) = False Then recdata_kenb(59) = objReader_K2.Item("t6_J0019")


                    End If

                    ' A second per-row lookup takes the single value J0151 from JISY08F122Z for
                    ' the same key. It is written later to field 140.
                    strSQL_K = ""
                    strSQL_K += "SELECT t1.J0151 As t1_J0151"
                    strSQL_K += " FROM JISY08F122Z As t1"
                    strSQL_K += " WHERE " &
                                " t1.NENDO='" & NENDO_IN.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objReader.Item("tb1_TCD") & _
                                " AND t1.HCD=" & objReader.Item("tb1_HCD")

                    ' Releases the self-join reader before reusing the variable for the J0151
                    ' lookup.
                    If objReader_K2 IsNot Nothing Then objReader_K2.Dispose()
                    objReader_K2 = dbj.ExecuteSql2(strSQL_K)

                    ' Declares two slots, but only slot 0 is used. It stays Nothing when there is
                    ' no matching row or the column is DBNull.
                    Dim recdata_kenC(1) As String
                    If objReader_K2.HasRows = True AndAlso objReader_K2.Read() Then
                        If IsDBNull(objReader_K2.Item("t1_J0151")) = False Then recdata_kenC(0) = objReader_K2.Item("t1_J0151")
                    End If

                    ' Field 140 uses this value times 10^8, as sign plus twelve digits. For
                    ' example, 0.125 becomes 12,500,000 and is written as "0000012500000", while
                    ' -0.125 gives "-000012500000".
                    Dim lngJ52 As String = recdata_kenC(0)

                    ' Naming rule: lngJ{k}{n} holds J001k of DIV n+1 from slot (n-1)*10 + k, and
                    ' lngJ1 to lngJ6 hold the J0001 labels of DIV 2 to 7. For example, lngJ34 is
                    ' J0013 of DIV 5 in slot 33.
                    Dim lngJ1 As String = recdata_kenb(0)
                    Dim lngJ2 As String = recdata_kenb(10)
                    Dim lngJ3 As String = recdata_kenb(20)
                    Dim lngJ4 As String = recdata_kenb(30)
                    Dim lngJ5 As String = recdata_kenb(40)
                    Dim lngJ6 As String = recdata_kenb(50)
                    Dim lngJ11 As String = recdata_kenb(1)
                    Dim lngJ12 As String = recdata_kenb(11)
                    Dim lngJ13 As String = recdata_kenb(21)
                    Dim lngJ14 As String = recdata_kenb(31)
                    Dim lngJ15 As String = recdata_kenb(41)
                    Dim lngJ16 As String = recdata_kenb(51)
                    Dim lngJ21 As String = recdata_kenb(2)
                    Dim lngJ22 As String = recdata_kenb(12)
                    Dim lngJ23 As String = recdata_kenb(22)
                    Dim lngJ24 As String = recdata_kenb(32)
                    Dim lngJ25 As String = recdata_kenb(42)
                    Dim lngJ26 As String = recdata_kenb(52)
                    Dim lngJ31 As String = recdata_kenb(3)
                    Dim lngJ32 As String = recdata_kenb(13)
                    Dim lngJ33 As String = recdata_kenb(23)
                    Dim lngJ34 As String = recdata_kenb(33)
                    Dim lngJ35 As String = recdata_kenb(43)
                    Dim lngJ36 As String = recdata_kenb(53)
                    Dim lngJ41 As String = recdata_kenb(4)
                    Dim lngJ42 As String = recdata_kenb(14)
                    Dim lngJ43 As String = recdata_kenb(24)
                    Dim lngJ44 As String = recdata_kenb(34)
                    Dim lngJ45 As String = recdata_kenb(44)
                    Dim lngJ46 As String = recdata_kenb(54)
                    Dim lngJ51 As String = recdata_kenb(5)
                    ' Named lngJ52_2 because lngJ52 already holds the J0151 value. This is J0015
                    ' of DIV 3, taken from slot 15.
                    Dim lngJ52_2 As String = recdata_kenb(15)
                    Dim lngJ53 As String = recdata_kenb(25)
                    Dim lngJ54 As String = recdata_kenb(35)
                    Dim lngJ55 As String = recdata_kenb(45)
                    Dim lngJ56 As String = recdata_kenb(55)
                    Dim lngJ61 As String = recdata_kenb(6)
                    Dim lngJ62 As String = recdata_kenb(16)
                    Dim lngJ63 As String = recdata_kenb(26)
                    Dim lngJ64 As String = recdata_kenb(36)
                    Dim lngJ65 As String = recdata_kenb(46)
                    Dim lngJ66 As String = recdata_kenb(56)
                    Dim lngJ71 As String = recdata_kenb(7)
                    Dim lngJ72 As String = recdata_kenb(17)
                    Dim lngJ73 As String = recdata_kenb(27)
                    Dim lngJ74 As String = recdata_kenb(37)
                    Dim lngJ75 As String = recdata_kenb(47)
                    Dim lngJ76 As String = recdata_kenb(57)
                    Dim lngJ81 As String = recdata_kenb(8)
                    Dim lngJ82 As String = recdata_kenb(18)
                    Dim lngJ83 As String = recdata_kenb(28)
                    Dim lngJ84 As String = recdata_kenb(38)
                    Dim lngJ85 As String = recdata_kenb(48)
                    Dim lngJ86 As String = recdata_kenb(58)
                    Dim lngJ91 As String = recdata_kenb(9)
                    Dim lngJ92 As String = recdata_kenb(19)
                    Dim lngJ93 As String = recdata_kenb(29)
                    Dim lngJ94 As String = recdata_kenb(39)
                    Dim lngJ95 As String = recdata_kenb(49)
                    Dim lngJ96 As String = recdata_kenb(59)


                    ' Moves to the next record column. This is done before the ReDim so the new
                    ' column exists when it is written.
                    OUTCNT = OUTCNT + 1

                    ' Grows the second dimension by one, keeping every earlier record. The new
                    ' column starts with every position Nothing until the assignments below fill
                    ' it.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Converts the NENDO value to text and parses it back, then keeps a two-digit
                    ' year. "yy" follows the current culture's calendar.
                    JISYFDW(0, OUTCNT) = Date.Parse(objReader.Item("tb1_NENDO")).ToString("yy") 'データ年度／H20/04/01　→　20
                    ' Val reads the code as a number and "00" pads it to two digits. For example,
                    ' TCD 7 becomes "07", while 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(objReader.Item("tb1_TCD")).ToString("00") '都道府県コード／01～47
                    ' Pads the insurer number to three digits. For example, HCD 5 becomes "005"
                    ' and 123 stays "123".
                    JISYFDW(2, OUTCNT) = Val(objReader.Item("tb1_HCD")).ToString("000") '保険者番号／001～999
                    ' Every record this method writes has record type "01".
                    JISYFDW(3, OUTCNT) = "01" 'レコード区分／01
                    ' Uses the run date, so running the same data on different days gives records
                    ' that differ in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成日／yymmdd
                    ' The insurer's DIV comes from 保険者マスタ through Refer2 for the same HCD and TCD.
                    ' Val returns 0 for text that does not start with a number, so such a value is
                    ' written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader.Item("tb1_HCD") & " and TCD=" & objReader.Item("tb1_TCD"))).ToString("0") '保険者区分／1.政令市/2.県　読込/1～2
                    ' A fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)   'データ区分／全桁スペース84桁

                    '数値データ
                    JISYFDW(140, OUTCNT) = If(CDbl(lngJ52) >= 0, "0" & Math.Abs(Decimal.Parse((CDbl(lngJ52) * ((10 ^ 8))))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((CDbl(lngJ52) * ((10 ^ 8))))).ToString("000000000000")) '（1）件数
                    ' The DIV 1 label is padded with spaces until LenB reports 10. A value that
                    ' already counts 10 or more is written unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objReader.Item("tb1_J0001")) < 10, objReader.Item("tb1_J0001") & New String(" ", 10 - LenB(objReader.Item("tb1_J0001"))), objReader.Item("tb1_J0001"))

                    ' Amount format: "0" for zero or positive and "-" for negative, followed by
                    ' the absolute value padded to twelve digits, thirteen characters in all. For
                    ' example, -345 becomes "-000000000345". The custom format has no decimal
                    ' point, so 12.6 is rounded and written as "0000000000013".
                    JISYFDW(77, OUTCNT) = If(objReader.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0011"))).ToString("000000000000")) '2-1-1
                    JISYFDW(78, OUTCNT) = If(objReader.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0012"))).ToString("000000000000")) '2-1-2
                    JISYFDW(79, OUTCNT) = If(objReader.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0013"))).ToString("000000000000")) '2-1-3
                    JISYFDW(80, OUTCNT) = If(objReader.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0014"))).ToString("000000000000")) '2-1-4
                    JISYFDW(81, OUTCNT) = If(objReader.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0015"))).ToString("000000000000")) '2-1-5
                    JISYFDW(82, OUTCNT) = If(objReader.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0016"))).ToString("000000000000")) '2-1-6
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as whole digits. For example, 1.5 becomes 150000 and is written as
                    ' "0000000150000".
                    JISYFDW(83, OUTCNT) = If(objReader.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0017") * 100000)).ToString("000000000000")) '2-1-7
                    JISYFDW(84, OUTCNT) = If(objReader.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0018"))).ToString("000000000000")) '2-1-8
                    JISYFDW(85, OUTCNT) = If(objReader.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader.Item("tb1_J0019"))).ToString("000000000000")) '2-1-9

                    ' The DIV 2 label goes to field 48, with the same padding rule as the DIV 1
                    ' label. Labels for DIV 1 to 7 take fields 47 to 53 in order.
                    JISYFDW(48, OUTCNT) = If(LenB(lngJ1) < 10, lngJ1 & New String(" ", 10 - LenB(lngJ1)), lngJ1)

                    ' Blocks 86 to 139 hold DIV 2 to 7 in groups of nine. Field = 77 + 9 * (DIV -
                    ' 1) + (k - 1) for J001k, so DIV 4 with J0011 gives 104. An amount from a
                    ' missing DIV row is still "0" here and is written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(lngJ11) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ11)).ToString("000000000000")) '2-2-1
                    JISYFDW(87, OUTCNT) = If(CDbl(lngJ21) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ21)).ToString("000000000000")) '2-2-2
                    JISYFDW(88, OUTCNT) = If(CDbl(lngJ31) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ31)).ToString("000000000000")) '2-2-3
                    JISYFDW(89, OUTCNT) = If(CDbl(lngJ41) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ41)).ToString("000000000000")) '2-2-4
                    JISYFDW(90, OUTCNT) = If(CDbl(lngJ51) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ51)).ToString("000000000000")) '2-2-5
                    JISYFDW(91, OUTCNT) = If(CDbl(lngJ61) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ61)).ToString("000000000000")) '2-2-6
                    ' The string lngJ71 is converted to a number for the multiplication, so "2.25"
                    ' becomes 225000 and is written as "0000000225000".
                    JISYFDW(92, OUTCNT) = If(CDbl(lngJ71) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ71 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ71 * 100000)).ToString("000000000000")) '2-2-7
                    JISYFDW(93, OUTCNT) = If(CDbl(lngJ81) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ81)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ81)).ToString("000000000000")) '2-2-8
                    JISYFDW(94, OUTCNT) = If(CDbl(lngJ91) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ91)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ91)).ToString("000000000000")) '2-2-9

                    ' DIV 3 label. Its nine amounts follow in fields 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(lngJ2) < 10, lngJ2 & New String(" ", 10 - LenB(lngJ2)), lngJ2)

                    JISYFDW(95, OUTCNT) = If(CDbl(lngJ12) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ12)).ToString("000000000000")) '2-3-1
                    JISYFDW(96, OUTCNT) = If(CDbl(lngJ22) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ22)).ToString("000000000000")) '2-3-2
                    JISYFDW(97, OUTCNT) = If(CDbl(lngJ32) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ32)).ToString("000000000000")) '2-3-3
                    JISYFDW(98, OUTCNT) = If(CDbl(lngJ42) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ42)).ToString("000000000000")) '2-3-4
                    ' Field 99 takes lngJ52_2, the DIV 3 J0015 amount, not lngJ52, which holds
                    ' J0151 and feeds field 140.
                    JISYFDW(99, OUTCNT) = If(CDbl(lngJ52_2) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ52_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ52_2)).ToString("000000000000")) '2-3-5
                    JISYFDW(100, OUTCNT) = If(CDbl(lngJ62) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ62)).ToString("000000000000")) '2-3-6
                    JISYFDW(101, OUTCNT) = If(CDbl(lngJ72) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ72 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ72 * 100000)).ToString("000000000000")) '2-3-7
                    JISYFDW(102, OUTCNT) = If(CDbl(lngJ82) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ82)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ82)).ToString("000000000000")) '2-3-8
                    JISYFDW(103, OUTCNT) = If(CDbl(lngJ92) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ92)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ92)).ToString("000000000000")) '2-3-9


                    ' DIV 4 label. Its amounts follow in fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(lngJ3) < 10, lngJ3 & New String(" ", 10 - LenB(lngJ3)), lngJ3)

                    JISYFDW(104, OUTCNT) = If(CDbl(lngJ13) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ13)).ToString("000000000000")) '2-4-1
                    JISYFDW(105, OUTCNT) = If(CDbl(lngJ23) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ23)).ToString("000000000000")) '2-4-2
                    JISYFDW(106, OUTCNT) = If(CDbl(lngJ33) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ33)).ToString("000000000000")) '2-4-3
                    JISYFDW(107, OUTCNT) = If(CDbl(lngJ43) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ43)).ToString("000000000000")) '2-4-4
                    JISYFDW(108, OUTCNT) = If(CDbl(lngJ53) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ53)).ToString("000000000000")) '2-4-5
                    JISYFDW(109, OUTCNT) = If(CDbl(lngJ63) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ63)).ToString("000000000000")) '2-4-6
                    JISYFDW(110, OUTCNT) = If(CDbl(lngJ73) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ73 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ73 * 100000)).ToString("000000000000")) '2-4-7
                    JISYFDW(111, OUTCNT) = If(CDbl(lngJ83) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ83)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ83)).ToString("000000000000")) '2-4-8
                    JISYFDW(112, OUTCNT) = If(CDbl(lngJ93) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ93)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ93)).ToString("000000000000")) '2-4-9

                    ' DIV 5 label. Its amounts follow in fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(lngJ4) < 10, lngJ4 & New String(" ", 10 - LenB(lngJ4)), lngJ4)

                    JISYFDW(113, OUTCNT) = If(CDbl(lngJ14) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ14)).ToString("000000000000")) '2-5-1
                    JISYFDW(114, OUTCNT) = If(CDbl(lngJ24) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ24)).ToString("000000000000")) '2-5-2
                    JISYFDW(115, OUTCNT) = If(CDbl(lngJ34) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ34)).ToString("000000000000")) '2-5-3
                    JISYFDW(116, OUTCNT) = If(CDbl(lngJ44) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ44)).ToString("000000000000")) '2-5-4
                    JISYFDW(117, OUTCNT) = If(CDbl(lngJ54) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ54)).ToString("000000000000")) '2-5-5
                    JISYFDW(118, OUTCNT) = If(CDbl(lngJ64) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ64)).ToString("000000000000")) '2-5-6
                    JISYFDW(119, OUTCNT) = If(CDbl(lngJ74) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ74 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ74 * 100000)).ToString("000000000000")) '2-5-7
                    JISYFDW(120, OUTCNT) = If(CDbl(lngJ84) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ84)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ84)).ToString("000000000000")) '2-5-8
                    JISYFDW(121, OUTCNT) = If(CDbl(lngJ94) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ94)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ94)).ToString("000000000000")) '2-5-9

                    ' DIV 6 label. Its amounts follow in fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(lngJ5) < 10, lngJ5 & New String(" ", 10 - LenB(lngJ5)), lngJ5)

                    JISYFDW(122, OUTCNT) = If(CDbl(lngJ15) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ15)).ToString("000000000000")) '2-6-1
                    JISYFDW(123, OUTCNT) = If(CDbl(lngJ25) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ25)).ToString("000000000000")) '2-6-2
                    JISYFDW(124, OUTCNT) = If(CDbl(lngJ35) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ35)).ToString("000000000000")) '2-6-3
                    JISYFDW(125, OUTCNT) = If(CDbl(lngJ45) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ45)).ToString("000000000000")) '2-6-4
                    JISYFDW(126, OUTCNT) = If(CDbl(lngJ55) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ55)).ToString("000000000000")) '2-6-5
                    JISYFDW(127, OUTCNT) = If(CDbl(lngJ65) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ65)).ToString("000000000000")) '2-6-6
                    JISYFDW(128, OUTCNT) = If(CDbl(lngJ75) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ75 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ75 * 100000)).ToString("000000000000")) '2-6-7
                    JISYFDW(129, OUTCNT) = If(CDbl(lngJ85) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ85)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ85)).ToString("000000000000")) '2-6-8
                    JISYFDW(130, OUTCNT) = If(CDbl(lngJ95) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ95)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ95)).ToString("000000000000")) '2-6-9


                    ' DIV 7 label. Its amounts follow in fields 131 to 139, the last amount block
                    ' before field 140.
                    JISYFDW(53, OUTCNT) = If(LenB(lngJ6) < 10, lngJ6 & New String(" ", 10 - LenB(lngJ6)), lngJ6)

                    JISYFDW(131, OUTCNT) = If(CDbl(lngJ16) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ16)).ToString("000000000000")) '2-7-1
                    JISYFDW(132, OUTCNT) = If(CDbl(lngJ26) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ26)).ToString("000000000000")) '2-7-2
                    JISYFDW(133, OUTCNT) = If(CDbl(lngJ36) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ36)).ToString("000000000000")) '2-7-3
                    JISYFDW(134, OUTCNT) = If(CDbl(lngJ46) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ46)).ToString("000000000000")) '2-7-4
                    JISYFDW(135, OUTCNT) = If(CDbl(lngJ56) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ56)).ToString("000000000000")) '2-7-5
                    JISYFDW(136, OUTCNT) = If(CDbl(lngJ66) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ66)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ66)).ToString("000000000000")) '2-7-6
                    ' As in every DIV block, the seventh amount is scaled by 100000. For DIV 7 it
                    ' lands in field 137.
                    JISYFDW(137, OUTCNT) = If(CDbl(lngJ76) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ76 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ76 * 100000)).ToString("000000000000")) '2-7-7
                    JISYFDW(138, OUTCNT) = If(CDbl(lngJ86) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ86)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ86)).ToString("000000000000")) '2-7-8
                    JISYFDW(139, OUTCNT) = If(CDbl(lngJ96) >= 0, "0" & Math.Abs(Decimal.Parse(lngJ96)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(lngJ96)).ToString("000000000000")) '2-7-9

                Loop

            End If
        Catch ex As System.Exception
            ' Wraps any failure with the method name in front of the message and keeps the
            ' original as InnerException. JISYFDW and OUTCNT keep whatever records were written
            ' before the failure.
            Throw New System.Exception("DJOY07011FZ01 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The secondary reader is released first, then the
            ' outer reader it depended on.
            If objReader_K2 IsNot Nothing Then objReader_K2.Dispose()
            If objReader IsNot Nothing Then objReader.Dispose()
        End Try

        ' Reached only when the Try block finished without an exception.
        DJOY07011FZ01 = True

    End Function

    '数字のみで構成されたコードを返す
    Private Shared Function DJOY07011DigitCode(ByVal value As String) As String
        ' Guards every code that is spliced unquoted into the outer query. A null or empty value
        ' is refused with an ArgumentException instead of producing a malformed WHERE clause.
        If String.IsNullOrEmpty(value) Then Throw New System.ArgumentException("コードが指定されていません。")
        For Each c As Char In value
            ' Compares character codes against ASCII '0' to '9', so "13" passes while "1a", " 13"
            ' and full-width digits such as "１３" all throw.
            If c < "0"c OrElse c > "9"c Then Throw New System.ArgumentException("コードは数字で指定してください。")
        Next
        ' Returns the input unchanged, so leading zeros survive. For example, "013" is inserted
        ' into the SQL as 013.
        Return value
    End Function

End Class
