' Builds fixed-layout records for report form 07 from table JISY08KF721. The first query reads the
' DIV 31 summary rows for one prefecture code, a year range and one KBN, either for all insurers
' or for one. For each summary row, a second query joins the six section rows, DIV 32 to 37, that
' have the same year, prefecture, insurer and KBN. The summary values and the section values are
' written as padded text fields into a new column of the shared JISYFDW array, at the index OUTCNT
' has after it is incremented, so each call appends after the records already there. Database
' access goes through dbj.ExecuteSql2 and the insurer-type field comes from Refer2, so callers
' must have set up dbj and sized JISYFDW before the first call.
Partial Public Class FPDCLASSjH30

    '    '
    '    '   【事業年報データ】
    '    '
    '    '   １行目：ヘッダーレコード
    '    '   ２行目〜：データレコード × 7個(※勘定科目内訳明細書のテーブルは枝番構造から勘定科目（SEQ）単位のデータ構造に変わるため１品一行に変更)
    '    '
    Public Function DJOY070211F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' uc is the reader over the summary query. It stays open for the whole While loop, and
        ' each detail query below runs while uc is still on its current row, because that row's
        ' TCD, HCD and KBN are read from it both before and after the detail reader is opened.
        Dim uc As System.Data.Odbc.OdbcDataReader = Nothing

        ' depwsdr holds the detail reader of the current summary row only. The loop disposes the
        ' previous reader before it opens the next, and Finally disposes the last one, so at most
        ' one detail reader is open beside uc at any time.
        Dim depwsdr As System.Data.Odbc.OdbcDataReader = Nothing

        ' strSQL is the summary query text, built by appending fragments. Each fragment starts
        ' with a space or a comma, so neighbouring pieces stay separated when they are joined.
        Dim strSQL As String = ""
        ' Despite its name, WW_Array holds SQL text. It is reset to empty and rebuilt for every
        ' summary row, because the date, prefecture, insurer and KBN in its WHERE clause come from
        ' that row.
        Dim WW_Array As String = ""
        ' WW_Date keeps the current row's NENDO as a Date so that it can be written back into the
        ' detail query in the fixed yyyy/MM/dd form.
        Dim WW_Date As Date

        ' The tb1_ aliases are the names read through uc(...) below. Renaming a column or alias
        ' means changing both places.
        strSQL = "Select "
        ' The reads go by alias, so the order of this list does not matter to them. J0001 feeds
        ' field 47, and J0011 to J0015 and J0017 to J0019 feed fields 77 to 84 in that order.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        ' J0017 is the one summary amount that is multiplied by 100000 before it is formatted into
        ' its field.
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' KBN is selected only so that the detail query can be tied to the same KBN as this
        ' summary row. It is not written to any output field.
        strSQL = strSQL & ", tb1.KBN  As tb1_KBN "
        ' The same table holds both the summary rows and the section rows, and DIV tells them
        ' apart. The filters below limit this query to the summary rows, and the detail query
        ' fetches the section rows by key.
        strSQL = strSQL & " from JISY08KF721 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture; otherwise only that one
        ' insurer. Both branches use the same remaining filters. Only DIV 31 summary rows are
        ' read. The insurer must exist in 保険者マスタ, its 報告マスタ J_FPD must be 1, and HCD 901 to 914
        ' are excluded. Any change to a filter has to be made in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Every condition appended after this one begins with "and", so the where keyword must
            ' come first and the NENDO condition must stay the first condition after it.
            strSQL = strSQL & " where "
            ' BETWEEN includes both ends, so rows for the start year and the end year are both
            ' selected. Quotes are doubled so each value stays inside its SQL literal.
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'"
            ' Apart from the doubled quotes, the year bounds go into the SQL unchanged, so they
            ' must already be in the form the NENDO column is compared against. No date parsing
            ' happens at this point.
            strSQL = strSQL & " and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val turns the prefecture code into a plain number before it goes into the SQL text,
            ' so nothing but digits reaches the statement. A blank or non-numeric code becomes 0.
            strSQL = strSQL & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            ' Without this filter the section rows, DIV 32 to 37, would match as well, and each of
            ' them would become an output record of its own.
            strSQL = strSQL & "  and   tb1.DIV=31"
            ' The EXISTS test matches HCD and TCD together, so an insurer passes only if 保険者マスタ
            ' lists it under the same prefecture code as the row.
            strSQL = strSQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            ' This scalar subquery needs exactly one 報告マスタ row per TCD and HCD. With no row it
            ' yields NULL, the comparison is not true, and the insurer is dropped.
            strSQL = strSQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and   HCD=tb1.HCD)=1"
            ' The fourteen codes are compared as quoted text. Any code other than these fourteen
            ' passes this test.
            strSQL = strSQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            ' KBN has to match exactly, with no wildcard. Each summary row therefore carries one
            ' KBN, and the detail join below filters on that same value.
            strSQL = strSQL & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Because tb1.HCD is fixed below, this branch reads only one insurer's rows for the
            ' year range. Every other filter has the same text as in the first branch.
            strSQL = strSQL & " where "
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'"
            strSQL = strSQL & " and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL = strSQL & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            ' The insurer number is inserted the same way, through Val, so leading zeros are lost:
            ' "007" becomes 7.
            strSQL = strSQL & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString()
            strSQL = strSQL & "   and   tb1.DIV=31"
            strSQL = strSQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            strSQL = strSQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and   HCD=tb1.HCD)=1"
            strSQL = strSQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            strSQL = strSQL & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Any exception is rethrown in the Catch, so the method either returns True at the end or
        ' throws. False is only the value while the Try is running.
        DJOY070211F07 = False

        ' Every database call and value conversion is inside this Try, so a failure on any row
        ' ends the whole call. Records already appended for earlier rows stay in JISYFDW, and
        ' OUTCNT keeps the value it was raised to.
        Try

            ' The summary reader is read forward once. The current row's columns are read several
            ' times below, both before and after the detail query.
            uc = dbj.ExecuteSql2(strSQL)

            ' With no matching summary rows, nothing is appended, OUTCNT stays unchanged and the
            ' method still returns True.
            If uc.HasRows Then
                ' Each summary row (one insurer, year and KBN) becomes exactly one output record.
                While uc.Read()
                    ' NENDO is converted implicitly to Date. A value that cannot be converted
                    ' throws here, and the whole export stops through the Catch.
                    WW_Date = uc("tb1_NENDO")

                    '要求済み項目データ情報の取得
                    WW_Array = ""
                    ' Six copies of the same table, one per detail section. The t1_ to t6_ aliases
                    ' are the names read from depwsdr below.
                    WW_Array = WW_Array & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases form a cross join, and the WHERE clause narrows it to one
                    ' key and six DIV values. If a key had two rows with the same DIV, the join
                    ' would return every combination of them, and the Read below would take only
                    ' the first.
                    WW_Array = WW_Array & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"
                    ' Every copy is tied to the same NENDO, TCD, HCD and KBN, so all six detail
                    ' rows belong to the current summary row.
                    WW_Array = WW_Array & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND "
                    ' In a custom format, "/" is the culture's date separator. This literal
                    ' matches the stored NENDO only when that separator is "/".
                    WW_Array = WW_Array & " t1.NENDO='" & WW_Date.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & uc("tb1_TCD") & " AND t1.HCD=" & uc("tb1_HCD") & " AND t1.KBN   = '" & uc("tb1_KBN") & "'"
                    ' The sums are evaluated by SQL: 01+31 = 32 up to 06+31 = 37. Together with
                    ' the summary's DIV 31, that gives seven DIV values. If any one of the six
                    ' section rows is missing, the join returns no row at all.
                    WW_Array = WW_Array & " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"

                    ' A new reader is opened for every summary row.
                    If depwsdr IsNot Nothing Then depwsdr.Dispose()
                    ' The detail key comes straight from the summary row: TCD and HCD are inserted
                    ' without quotes and KBN inside quotes. This keeps the section rows matched to
                    ' the row the outer loop is on.
                    depwsdr = dbj.ExecuteSql2(WW_Array)

                    ' J001(54) gives 55 slots, 0 to 54, and the reads below fill 0 to 53. A slot
                    ' keeps its start value when the join returns no row or the column is NULL.
                    Dim J001(54) As String
                    ' In each section, offsets 1 to 5, 7 and 8 start as "0", so a missing amount
                    ' is written as zero. Offsets 0 and 6, which hold the J0001 count and the
                    ' J0017 amount, are not in the list, so they stay Nothing when the join finds
                    ' no row or the column is NULL. Example: slot 51 is 5*9+6, section 6's J0017,
                    ' and it is not preset.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        J001(k0) = "0"
                    Next

                    ' Only the first joined row is used, even if several come back.
                    If depwsdr.HasRows AndAlso depwsdr.Read() Then

                        ' Section k (t1 to t6) fills slots (k-1)*9 to (k-1)*9+8, in the column
                        ' order J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019.
                        ' Example: t3_J0013 goes to 2*9+3 = 21.
                        If Not (IsDBNull(depwsdr("t1_J0001"))) Then
                            ' Each non-NULL column is converted implicitly to String when it is
                            ' stored. The section text is parsed again further down by CDbl and
                            ' Decimal.Parse, so any amount must read as a number in the current
                            ' culture, or the whole call fails.
                            J001(0) = depwsdr("t1_J0001")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0011"))) Then
                            ' Slot 1 is one of the preset slots, so a NULL t1_J0011 ends up
                            ' written as a zero amount in field 85.
                            J001(1) = depwsdr("t1_J0011")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0012"))) Then
                            J001(2) = depwsdr("t1_J0012")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0013"))) Then
                            J001(3) = depwsdr("t1_J0013")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0014"))) Then
                            J001(4) = depwsdr("t1_J0014")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0015"))) Then
                            J001(5) = depwsdr("t1_J0015")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0017"))) Then
                            ' Slot 6 is not preset, so a NULL t1_J0017 leaves it Nothing when it
                            ' reaches the formatting below.
                            J001(6) = depwsdr("t1_J0017")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0018"))) Then
                            J001(7) = depwsdr("t1_J0018")
                        End If
                        If Not (IsDBNull(depwsdr("t1_J0019"))) Then
                            J001(8) = depwsdr("t1_J0019")
                        End If
                        ' t2 starts the second block at slot 9.
                        If Not (IsDBNull(depwsdr("t2_J0001"))) Then
                            J001(9) = depwsdr("t2_J0001")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0011"))) Then
                            J001(10) = depwsdr("t2_J0011")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0012"))) Then
                            J001(11) = depwsdr("t2_J0012")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0013"))) Then
                            J001(12) = depwsdr("t2_J0013")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0014"))) Then
                            J001(13) = depwsdr("t2_J0014")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0015"))) Then
                            J001(14) = depwsdr("t2_J0015")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0017"))) Then
                            J001(15) = depwsdr("t2_J0017")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0018"))) Then
                            J001(16) = depwsdr("t2_J0018")
                        End If
                        If Not (IsDBNull(depwsdr("t2_J0019"))) Then
                            J001(17) = depwsdr("t2_J0019")
                        End If
                        ' t3 starts the third block at slot 18, so t3_J0011 lands in slot 19.
                        If Not (IsDBNull(depwsdr("t3_J0001"))) Then
                            J001(18) = depwsdr("t3_J0001")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0011"))) Then
                            J001(19) = depwsdr("t3_J0011")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0012"))) Then
                            J001(20) = depwsdr("t3_J0012")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0013"))) Then
                            J001(21) = depwsdr("t3_J0013")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0014"))) Then
                            J001(22) = depwsdr("t3_J0014")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0015"))) Then
                            J001(23) = depwsdr("t3_J0015")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0017"))) Then
                            J001(24) = depwsdr("t3_J0017")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0018"))) Then
                            J001(25) = depwsdr("t3_J0018")
                        End If
                        If Not (IsDBNull(depwsdr("t3_J0019"))) Then
                            J001(26) = depwsdr("t3_J0019")
                        End If
                        ' t4 starts the fourth block at slot 27.
                        If Not (IsDBNull(depwsdr("t4_J0001"))) Then
                            J001(27) = depwsdr("t4_J0001")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0011"))) Then
                            J001(28) = depwsdr("t4_J0011")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0012"))) Then
                            J001(29) = depwsdr("t4_J0012")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0013"))) Then
                            J001(30) = depwsdr("t4_J0013")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0014"))) Then
                            J001(31) = depwsdr("t4_J0014")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0015"))) Then
                            J001(32) = depwsdr("t4_J0015")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0017"))) Then
                            J001(33) = depwsdr("t4_J0017")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0018"))) Then
                            J001(34) = depwsdr("t4_J0018")
                        End If
                        If Not (IsDBNull(depwsdr("t4_J0019"))) Then
                            J001(35) = depwsdr("t4_J0019")
                        End If
                        ' t5 starts the fifth block at slot 36.
                        If Not (IsDBNull(depwsdr("t5_J0001"))) Then
                            J001(36) = depwsdr("t5_J0001")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0011"))) Then
                            J001(37) = depwsdr("t5_J0011")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0012"))) Then
                            J001(38) = depwsdr("t5_J0012")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0013"))) Then
                            J001(39) = depwsdr("t5_J0013")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0014"))) Then
                            J001(40) = depwsdr("t5_J0014")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0015"))) Then
                            J001(41) = depwsdr("t5_J0015")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0017"))) Then
                            J001(42) = depwsdr("t5_J0017")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0018"))) Then
                            J001(43) = depwsdr("t5_J0018")
                        End If
                        If Not (IsDBNull(depwsdr("t5_J0019"))) Then
                            J001(44) = depwsdr("t5_J0019")
                        End If
                        ' t6 starts the sixth block at slot 45. Its last column, t6_J0019, fills
                        ' slot 53, which is the highest slot written.
                        If Not (IsDBNull(depwsdr("t6_J0001"))) Then
                            J001(45) = depwsdr("t6_J0001")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0011"))) Then
                            J001(46) = depwsdr("t6_J0011")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0012"))) Then
                            J001(47) = depwsdr("t6_J0012")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0013"))) Then
                            J001(48) = depwsdr("t6_J0013")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0014"))) Then
                            J001(49) = depwsdr("t6_J0014")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0015"))) Then
                            J001(50) = depwsdr("t6_J0015")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0017"))) Then
                            J001(51) = depwsdr("t6_J0017")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0018"))) Then
                            J001(52) = depwsdr("t6_J0018")
                        End If
                        If Not (IsDBNull(depwsdr("t6_J0019"))) Then
                            J001(53) = depwsdr("t6_J0019")
                        End If
                    End If

                    ' These locals depend on the slot layout above. J0011_3 is J001(19), which is
                    ' 2*9+1. Section k's count goes to field 47+k and its eight amounts go to
                    ' fields 85+8*(k-1) to 92+8*(k-1). Example: section 6 fills field 53 and
                    ' fields 125 to 132. The summary row itself fills field 47 and fields 77 to
                    ' 84.
                    Dim J0001_1 As String = J001(0)
                    ' The J0001 values of sections 1 to 6 are written as fields 48 to 53. Each is
                    ' padded on the right with spaces, 10 minus its LenB of them, and a value
                    ' whose LenB is 10 or more is written unchanged, not cut. Example: a value
                    ' with LenB 3 gets 7 spaces.
                    Dim J0001_2 As String = J001(9)
                    Dim J0001_3 As String = J001(18)
                    Dim J0001_4 As String = J001(27)
                    Dim J0001_5 As String = J001(36)
                    Dim J0001_6 As String = J001(45)

                    ' Every amount field is a sign character followed by the magnitude in at least
                    ' 12 digits: "0" for zero or positive, "-" for negative. Example: 1234 becomes
                    ' "0000000001234" and -1234 becomes "-000000001234". A magnitude of 10^12 or
                    ' more gives more than 13 characters, because the format pads but never cuts.
                    Dim J0011_1 As String = J001(1)
                    Dim J0011_2 As String = J001(10)
                    Dim J0011_3 As String = J001(19)
                    Dim J0011_4 As String = J001(28)
                    Dim J0011_5 As String = J001(37)
                    Dim J0011_6 As String = J001(46)

                    ' For the sections, the sign comes from CDbl and the magnitude from
                    ' Decimal.Parse of the same text, in that order. The format has no decimal
                    ' places, so a fraction is rounded away: -0.4 takes the "-" branch and is
                    ' written "-000000000000".
                    Dim J0012_1 As String = J001(2)
                    Dim J0012_2 As String = J001(11)
                    Dim J0012_3 As String = J001(20)
                    Dim J0012_4 As String = J001(29)
                    Dim J0012_5 As String = J001(38)
                    Dim J0012_6 As String = J001(47)

                    ' J0013_k goes to field 87+8*(k-1). For section 4 that is 87+24 = 111.
                    Dim J0013_1 As String = J001(3)
                    Dim J0013_2 As String = J001(12)
                    Dim J0013_3 As String = J001(21)
                    Dim J0013_4 As String = J001(30)
                    Dim J0013_5 As String = J001(39)
                    Dim J0013_6 As String = J001(48)

                    ' J0014_k goes to field 88+8*(k-1). For section 2 that is 88+8 = 96.
                    Dim J0014_1 As String = J001(4)
                    Dim J0014_2 As String = J001(13)
                    Dim J0014_3 As String = J001(22)
                    Dim J0014_4 As String = J001(31)
                    Dim J0014_5 As String = J001(40)
                    Dim J0014_6 As String = J001(49)

                    ' J0015_k goes to field 89+8*(k-1). For section 5 that is 89+32 = 121.
                    Dim J0015_1 As String = J001(5)
                    Dim J0015_2 As String = J001(14)
                    Dim J0015_3 As String = J001(23)
                    Dim J0015_4 As String = J001(32)
                    Dim J0015_5 As String = J001(41)
                    Dim J0015_6 As String = J001(50)

                    ' For the sections, CDbl multiplies the J0017 value by 100000, and the product
                    ' is turned back into text for Decimal.Parse. Example: 1.5 becomes 150000 and
                    ' is written "0000000150000".
                    Dim J0017_1 As String = J001(6)
                    Dim J0017_2 As String = J001(15)
                    Dim J0017_3 As String = J001(24)
                    Dim J0017_4 As String = J001(33)
                    Dim J0017_5 As String = J001(42)
                    Dim J0017_6 As String = J001(51)

                    ' J0018_k goes to field 91+8*(k-1). For section 1 that is field 91 itself.
                    Dim J0018_1 As String = J001(7)
                    Dim J0018_2 As String = J001(16)
                    Dim J0018_3 As String = J001(25)
                    Dim J0018_4 As String = J001(34)
                    Dim J0018_5 As String = J001(43)
                    Dim J0018_6 As String = J001(52)

                    ' J0019_k closes each block at field 92+8*(k-1). Section 6 ends at field 132,
                    ' the highest field this method writes.
                    Dim J0019_1 As String = J001(8)
                    Dim J0019_2 As String = J001(17)
                    Dim J0019_3 As String = J001(26)
                    Dim J0019_4 As String = J001(35)
                    Dim J0019_5 As String = J001(44)
                    ' This method writes only fields 0 to 6, 47 to 53 and 77 to 132. Fields 7 to
                    ' 46, 54 to 76 and 133 to 200 keep whatever ReDim Preserve gives a new column,
                    ' which is the default value of the element type.
                    Dim J0019_6 As String = J001(53)

                    ' OUTCNT is raised before the row is written, so this record lands one index
                    ' past the last one already in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension. The 200 must match the
                    ' first bound the array already has, or the call throws. Fields therefore
                    ' range from 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '帳票ID（西暦２桁）
                    JISYFDW(0, OUTCNT) = Date.Parse(uc("tb1_NENDO")).ToString("yy")
                    ' Val drops any text, and "00" pads on the left without cutting: 1 gives "01",
                    ' 13 gives "13". On the next line, "000" turns HCD 7 into "007".
                    JISYFDW(1, OUTCNT) = Val(uc("tb1_TCD")).ToString("00")
                    ' Val followed by ToString("000") pads the insurer number to three digits but
                    ' never cuts it, so 1234 stays "1234". In the fields that follow, field 4
                    ' takes today's date, so two runs on different days give different records for
                    ' the same data. Field 5 passes the Refer2 result through Val and the format
                    ' "0", so non-numeric text is written as "0" and a value of 10 or more keeps
                    ' all its digits.
                    JISYFDW(2, OUTCNT) = Val(uc("tb1_HCD")).ToString("000")
                    '帳票番号（固定:07）
                    JISYFDW(3, OUTCNT) = "07"
                    '作成年月日（西暦下２桁と月日）
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & uc("tb1_HCD") & " and TCD=" & uc("tb1_TCD"))).ToString("0")
                    'ダミー（半角スペース）
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    '60歳以上の加入者数
                    JISYFDW(47, OUTCNT) = If(LenB(uc("tb1_J0001")) < 10, uc("tb1_J0001") & New String(" "c, 10 - LenB(uc("tb1_J0001"))), uc("tb1_J0001"))
                    '（１）事業収入（2-4）
                    JISYFDW(77, OUTCNT) = If(uc("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0011"))).ToString("000000000000"))
                    '（２）一般会計等（2-4）
                    JISYFDW(78, OUTCNT) = If(uc("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0012"))).ToString("000000000000"))
                    '（３）事業勘定会計（決算書－２）(0-0)
                    JISYFDW(79, OUTCNT) = If(uc("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0013"))).ToString("000000000000"))
                    '（４）資格喪失後の給付（2-3）
                    JISYFDW(80, OUTCNT) = If(uc("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0014"))).ToString("000000000000"))
                    '（５）その他の給付（2-3）
                    JISYFDW(81, OUTCNT) = If(uc("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0015"))).ToString("000000000000"))
                    '（６）標準報酬月額（２－４）
                    JISYFDW(82, OUTCNT) = If(uc("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0017") * 100000)).ToString("000000000000"))
                    '（８）
                    JISYFDW(83, OUTCNT) = If(uc("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0018"))).ToString("000000000000"))
                    '（1３）
                    JISYFDW(84, OUTCNT) = If(uc("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(uc("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(uc("tb1_J0019"))).ToString("000000000000"))
                    '6５歳以上の加入者数
                    JISYFDW(48, OUTCNT) = If(LenB(J0001_1) < 10, J0001_1 & New String(" "c, 10 - LenB(J0001_1)), J0001_1)
                    '（１）事業収入（3-3)
                    JISYFDW(85, OUTCNT) = If(CDbl(J0011_1) >= 0, "0" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"))
                    '（２）一般会計等（3-3)
                    JISYFDW(86, OUTCNT) = If(CDbl(J0012_1) >= 0, "0" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"))
                    '（３）事業勘定会計（決算書－２）(5-4)
                    JISYFDW(87, OUTCNT) = If(CDbl(J0013_1) >= 0, "0" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"))
                    '（４）資格喪失後の給付（3-3)
                    JISYFDW(88, OUTCNT) = If(CDbl(J0014_1) >= 0, "0" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"))
                    '（５）その他の給付（3-3)
                    JISYFDW(89, OUTCNT) = If(CDbl(J0015_1) >= 0, "0" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"))
                    '（６）標準報酬月額（3-3)
                    JISYFDW(90, OUTCNT) = If(CDbl(J0017_1) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(J0017_1) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(J0017_1) * 100000)).ToString("000000000000"))
                    '（８）(5-4)
                    JISYFDW(91, OUTCNT) = If(CDbl(J0018_1) >= 0, "0" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"))
                    '（1３）(5-4)
                    JISYFDW(92, OUTCNT) = If(CDbl(J0019_1) >= 0, "0" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"))
                    '傷病手当金
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_2) < 10, J0001_2 & New String(" "c, 10 - LenB(J0001_2)), J0001_2)
                    '（１）事業収入(全勘定科目-5-4)
                    JISYFDW(93, OUTCNT) = If(CDbl(J0011_2) >= 0, "0" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"))
                    '（２）一般会計等(全勘定科目-5-4)
                    JISYFDW(94, OUTCNT) = If(CDbl(J0012_2) >= 0, "0" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"))
                    '（３）事業勘定会計(全勘定科目-5-4)(5-4)
                    JISYFDW(95, OUTCNT) = If(CDbl(J0013_2) >= 0, "0" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"))
                    '（４）資格喪失後の給付(全勘定科目-5-4)
                    JISYFDW(96, OUTCNT) = If(CDbl(J0014_2) >= 0, "0" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"))
                    '（５）その他の給付(全勘定科目-5-4)
                    JISYFDW(97, OUTCNT) = If(CDbl(J0015_2) >= 0, "0" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"))
                    '（６）標準報酬月額(全勘定科目-5-4)
                    JISYFDW(98, OUTCNT) = If(CDbl(J0017_2) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(J0017_2) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(J0017_2) * 100000)).ToString("000000000000"))
                    '（８）(全勘定科目-5-4)
                    JISYFDW(99, OUTCNT) = If(CDbl(J0018_2) >= 0, "0" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"))
                    '（1３）(全勘定科目-5-4)
                    JISYFDW(100, OUTCNT) = If(CDbl(J0019_2) >= 0, "0" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"))
                    '出産育児一時金
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_3) < 10, J0001_3 & New String(" "c, 10 - LenB(J0001_3)), J0001_3)
                    '（１）事業収入(全勘定科目-5-2)
                    JISYFDW(101, OUTCNT) = If(CDbl(J0011_3) >= 0, "0" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"))
                    '（２）一般会計等(全勘定科目-5-2)
                    JISYFDW(102, OUTCNT) = If(CDbl(J0012_3) >= 0, "0" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"))
                    '（３）事業勘定会計(全勘定科目-5-2)(5-4)
                    JISYFDW(103, OUTCNT) = If(CDbl(J0013_3) >= 0, "0" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"))
                    '（４）資格喪失後の給付(全勘定科目-5-2)
                    JISYFDW(104, OUTCNT) = If(CDbl(J0014_3) >= 0, "0" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"))
                    '（５）その他の給付(全勘定科目-5-2)
                    JISYFDW(105, OUTCNT) = If(CDbl(J0015_3) >= 0, "0" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"))
                    '（６）標準報酬月額(全勘定科目-5-2)
                    JISYFDW(106, OUTCNT) = If(CDbl(J0017_3) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(J0017_3) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(J0017_3) * 100000)).ToString("000000000000"))
                    '（８）(全勘定科目-5-2)
                    JISYFDW(107, OUTCNT) = If(CDbl(J0018_3) >= 0, "0" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"))
                    '（1３）(全勘定科目-5-2)
                    JISYFDW(108, OUTCNT) = If(CDbl(J0019_3) >= 0, "0" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"))
                    '家族出産育児一時金
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_4) < 10, J0001_4 & New String(" "c, 10 - LenB(J0001_4)), J0001_4)
                    '（１）事業収入(全勘定科目-5-3)
                    JISYFDW(109, OUTCNT) = If(CDbl(J0011_4) >= 0, "0" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"))
                    '（２）一般会計等(全勘定科目-5-3)
                    JISYFDW(110, OUTCNT) = If(CDbl(J0012_4) >= 0, "0" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"))
                    '（３）事業勘定会計(全勘定科目-5-3)(5-4)
                    JISYFDW(111, OUTCNT) = If(CDbl(J0013_4) >= 0, "0" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"))
                    '（４）資格喪失後の給付(全勘定科目-5-3)
                    JISYFDW(112, OUTCNT) = If(CDbl(J0014_4) >= 0, "0" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"))
                    '（５）その他の給付(全勘定科目-5-3)
                    JISYFDW(113, OUTCNT) = If(CDbl(J0015_4) >= 0, "0" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"))
                    '（６）標準報酬月額(全勘定科目-5-3)
                    JISYFDW(114, OUTCNT) = If(CDbl(J0017_4) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(J0017_4) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(J0017_4) * 100000)).ToString("000000000000"))
                    '（８）(全勘定科目-5-3)
                    JISYFDW(115, OUTCNT) = If(CDbl(J0018_4) >= 0, "0" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"))
                    '（1３）(全勘定科目-5-3)
                    JISYFDW(116, OUTCNT) = If(CDbl(J0019_4) >= 0, "0" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"))
                    '家族埋葬料
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_5) < 10, J0001_5 & New String(" "c, 10 - LenB(J0001_5)), J0001_5)
                    '（１）事業収入(全勘定科目-5-1)
                    JISYFDW(117, OUTCNT) = If(CDbl(J0011_5) >= 0, "0" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"))
                    '（２）一般会計等(全勘定科目-5-1)
                    JISYFDW(118, OUTCNT) = If(CDbl(J0012_5) >= 0, "0" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"))
                    '（３）事業勘定会計(全勘定科目-5-1)(5-4)
                    JISYFDW(119, OUTCNT) = If(CDbl(J0013_5) >= 0, "0" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"))
                    '（４）資格喪失後の給付(全勘定科目-5-1)
                    JISYFDW(120, OUTCNT) = If(CDbl(J0014_5) >= 0, "0" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"))
                    '（５）その他の給付(全勘定科目-5-1)
                    JISYFDW(121, OUTCNT) = If(CDbl(J0015_5) >= 0, "0" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"))
                    '（６）標準報酬月額(全勘定科目-5-1)
                    JISYFDW(122, OUTCNT) = If(CDbl(J0017_5) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(J0017_5) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(J0017_5) * 100000)).ToString("000000000000"))
                    '（８）(全勘定科目-5-1)
                    JISYFDW(123, OUTCNT) = If(CDbl(J0018_5) >= 0, "0" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"))
                    '（1３）(全勘定科目-5-1)
                    JISYFDW(124, OUTCNT) = If(CDbl(J0019_5) >= 0, "0" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"))
                    '家族給付付加金-家族出産育児一時金付加金
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_6) < 10, J0001_6 & New String(" "c, 10 - LenB(J0001_6)), J0001_6)
                    '（１）事業収入(5-4)
                    JISYFDW(125, OUTCNT) = If(CDbl(J0011_6) >= 0, "0" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"))
                    '（２）一般会計等(5-4)
                    JISYFDW(126, OUTCNT) = If(CDbl(J0012_6) >= 0, "0" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"))
                    '（３）事業勘定会計(全勘定科目-5-4)(5-4)
                    JISYFDW(127, OUTCNT) = If(CDbl(J0013_6) >= 0, "0" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"))
                    '（４）資格喪失後の給付(5-4)
                    JISYFDW(128, OUTCNT) = If(CDbl(J0014_6) >= 0, "0" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"))
                    '（５）その他の給付(5-4)
                    JISYFDW(129, OUTCNT) = If(CDbl(J0015_6) >= 0, "0" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"))
                    '（６）標準報酬月額(5-4)
                    JISYFDW(130, OUTCNT) = If(CDbl(J0017_6) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(J0017_6) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(J0017_6) * 100000)).ToString("000000000000"))
                    '（８）(5-4)
                    JISYFDW(131, OUTCNT) = If(CDbl(J0018_6) >= 0, "0" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"))
                    '（1３）(5-4)
                    JISYFDW(132, OUTCNT) = If(CDbl(J0019_6) >= 0, "0" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message so the caller can tell which report
            ' section failed. The original exception is kept as InnerException.
            Throw New Exception("DJOY070211F07 " & ex.Message, ex)
        Finally
            ' The loop disposes a detail reader only when the next one replaces it, so the reader
            ' of the last summary row is released here.
            If depwsdr IsNot Nothing Then depwsdr.Dispose()
            ' This runs on success and on the rethrow alike, so the summary reader is released
            ' either way.
            If Not (uc Is Nothing) Then
                ' uc is Nothing here only when ExecuteSql2 threw before uc was assigned. The check
                ' keeps Finally from raising a second exception on top of the one being rethrown.
                uc.Dispose()
            End If
        End Try

        ' This line is reached only when every summary row has been written without an exception.
        DJOY070211F07 = True
    End Function
End Class
