' Turns rows of JISY09F11 into fixed-width text records and appends them to the JISYFDW array,
' which is declared outside the method. DJOY0801F07 first selects the DIV 46 rows for a year range
' and a prefecture, and optionally one insurer. It keeps only insurers that are present in 保険者マスタ,
' flagged J_FPD = 1 in 報告マスタ and outside codes 901 to 914. For each selected row, a second query
' self-joins the DIV 47 to 52 rows that have the same NENDO, TCD and HCD, and their values are
' regrouped into six monthly sets through w_ARR and the w_JioJ arrays. Each record gets a header,
' the row's own totals and the six monthly sets. Records are stored at the incremented OUTCNT, so
' the counter must hold the number of records already stored when the call starts.
Partial Public Class FPDCLASSjH30

#Region "【J0807】国保連公費負担月別請求書"

    ''' <summary>
    ''' Returns True whenever it finishes; a failure inside the Try is rethrown as a new Exception.
    ''' g開始年度 and g終了年度 are inserted as quoted literals in a BETWEEN, so both bounds are inclusive
    ''' and must be written in a form the database compares correctly with NENDO. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    ''' must parse as a Long, and so must gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ unless it is empty. Calling it twice over the
    ''' same range appends the same records twice, because nothing here checks JISYFDW for earlier
    ''' entries.
    ''' </summary>
    Public Function DJOY0801F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' KID walks the selected DIV 46 rows, while KID2 holds the monthly join for the current
        ' row and is replaced on every pass; both are disposed in the Finally block.
        Dim KID As Odbc.OdbcDataReader = Nothing
        Dim KID2 As Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim SQLtxt2 As String = ""

        ' Every column gets a tb1_ prefix so the loop can read it by name: tb1_NENDO, tb1_TCD and
        ' tb1_HCD key the monthly query and the header, and J0001 to J0019 become the total
        ' fields.
        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.J0001 As tb1_J0001"
        SQLtxt += ", tb1.J0011 As tb1_J0011"
        SQLtxt += ", tb1.J0012 As tb1_J0012"
        SQLtxt += ", tb1.J0013 As tb1_J0013"
        SQLtxt += ", tb1.J0014 As tb1_J0014"
        SQLtxt += ", tb1.J0015 As tb1_J0015"
        SQLtxt += ", tb1.J0017 As tb1_J0017"
        SQLtxt += ", tb1.J0018 As tb1_J0018"
        SQLtxt += ", tb1.J0019 As tb1_J0019"

        SQLtxt += ", tb1.NENDO  As tb1_NENDO "
        SQLtxt += ", tb1.TCD  As tb1_TCD "
        SQLtxt += ", tb1.HCD  As tb1_HCD "
        SQLtxt += " from JISY09F11 As tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture, and any
        ' other value adds an HCD equality test. Otherwise both branches build the same
        ' conditions: DIV 46 only, the insurer must exist in 保険者マスタ under the same TCD, its 報告マスタ
        ' row must have J_FPD = 1, and HCD codes 901 through 914 are excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Long.Parse runs before the Try, so a blank or non-numeric prefecture code raises
            ' FormatException directly, without the method-name prefix the Catch adds. Parsing
            ' also drops leading zeros: "07" becomes 7 in the SQL. Single quotes in the year
            ' bounds are doubled so that they stay inside the string literal.
            SQLtxt = SQLtxt & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " &
                " and   tb1.DIV=" & 46 & " " &
                "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                "  and   HCD=tb1.HCD)=" & 1 & " and " &
            " (" & _
        "tb1.HCD<>'901' and " & _
          "tb1.HCD<>'902' and " & _
          "tb1.HCD<>'903' and " & _
          "tb1.HCD<>'904' and " & _
          "tb1.HCD<>'905' and " & _
          "tb1.HCD<>'906' and " & _
          "tb1.HCD<>'907' and " & _
          "tb1.HCD<>'908' and " & _
          "tb1.HCD<>'909' and " & _
          "tb1.HCD<>'910' and " & _
          "tb1.HCD<>'911' and " & _
          "tb1.HCD<>'912' and " & _
          "tb1.HCD<>'913' and " & _
          "tb1.HCD<>'914')"
        Else
            ' Same conditions as the empty-insurer branch, plus tb1.HCD equal to the parsed
            ' insurer number, so "005" becomes 5. This value is also parsed outside the Try.
            SQLtxt = SQLtxt & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " &
                "  and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " &
                "  and   tb1.DIV=" & 46 & " " &
                "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                "  and   HCD=tb1.HCD)=" & 1 & " and " &
            " (" & _
        "tb1.HCD<>'901' and " & _
          "tb1.HCD<>'902' and " & _
          "tb1.HCD<>'903' and " & _
          "tb1.HCD<>'904' and " & _
          "tb1.HCD<>'905' and " & _
          "tb1.HCD<>'906' and " & _
          "tb1.HCD<>'907' and " & _
          "tb1.HCD<>'908' and " & _
          "tb1.HCD<>'909' and " & _
          "tb1.HCD<>'910' and " & _
          "tb1.HCD<>'911' and " & _
          "tb1.HCD<>'912' and " & _
          "tb1.HCD<>'913' and " & _
          "tb1.HCD<>'914') "
        End If

        ' rtn is set to True only after the Try completes, so a caller never receives False; a
        ' failure always arrives as an exception.
        Dim rtn As Boolean = False
        Try
            ' HasRows is tested before the loop, so an empty result appends no record and leaves
            ' OUTCNT unchanged.
            KID = dbj.ExecuteSql2(SQLtxt)
            If KID.HasRows = True Then

                Do While KID.Read

                    '公費負担の月別を取得
                    Dim nendo As Date = KID.Item("tb1_NENDO")
                    ' nendo, taken from the current DIV 46 row and formatted as yyyy/MM/dd, ties
                    ' the monthly query to the same fiscal-year row.
                    SQLtxt2 = ""


                    ' Each alias t1 to t6 exposes the same nine columns under its own prefix,
                    ' which gives 54 named values such as t3_J0015. These are copied into w_ARR
                    ' below.
                    SQLtxt2 = SQLtxt2 & "SELECT" _
                        & " t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," _
                        & "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," _
                        & "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," _
                        & "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," _
                        & "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," _
                        & "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    SQLtxt2 = SQLtxt2 & " FROM JISY09F11 As t1,JISY09F11 As t2,JISY09F11 As t3,JISY09F11 As t4,JISY09F11 As t5,JISY09F11 As t6"

                    ' All six aliases are tied to t1 on NENDO, TCD and HCD, and t1 is pinned to
                    ' the current total row, with TCD and HCD concatenated unquoted from the
                    ' reader. Because this is an inner join, a single missing DIV row among the
                    ' six makes the query return no row at all, and every monthly value then keeps
                    ' its start value.
                    SQLtxt2 = SQLtxt2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD " _
                                        & "AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                                        & " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & KID.Item("tb1_TCD") & " AND t1.HCD=" & KID.Item("tb1_HCD")
                    ' The database evaluates 01+46 through 06+46, so t1 to t6 are the rows with
                    ' DIV 47, 48, 49, 50, 51 and 52, in that order.
                    SQLtxt2 = SQLtxt2 & " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"

                    ' The previous pass's reader is disposed before the new one is assigned, so at
                    ' most one monthly reader is open at a time.
                    If KID2 IsNot Nothing Then KID2.Dispose()
                    KID2 = dbj.ExecuteSql2(SQLtxt2)


                    'DIM
                    Dim w_JioJ0001(5) As String

                    ' Each w_JioJ array holds one column's six monthly values: index 0 comes from
                    ' t1 (DIV 47) and index 5 from t6 (DIV 52).
                    Dim w_JioJ0011(5) As String
                    Dim w_JioJ0012(5) As String
                    Dim w_JioJ0013(5) As String
                    Dim w_JioJ0014(5) As String
                    Dim w_JioJ0015(5) As String
                    '総費用額 【係数】
                    Dim w_JioJ0017(5) As String
                    Dim w_JioJ0018(5) As String
                    Dim w_JioJ0019(5) As String


                    ' w_ARR is a flat copy of the joined row. Slot 9*m + k holds column k of alias
                    ' t(m+1), where k is 0 for J0001, 1 to 5 for J0011 to J0015, 6 for J0017, 7
                    ' for J0018 and 8 for J0019. Slot 54 is never used.
                    Dim w_ARR(54) As String
                    ' The listed indexes are every slot except the J0001 slots (0, 9, 18, 27, 36,
                    ' 45) and the J0017 slots (6, 15, 24, 33, 42, 51), so those twelve stay
                    ' Nothing unless the joined row supplies a non-NULL value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        w_ARR(k) = "0"
                    Next

                    ' Only the first joined row is read, and extra rows are ignored. With no row,
                    ' every slot keeps its start value ("0" for the amounts).
                    If KID2.HasRows = True AndAlso KID2.Read() Then
                        '1行目からのデータを取得
                        If IsDBNull(KID2.Item("t1_J0001")) = False Then
                            ' t1 (DIV 47) fills slots 0 to 8 in column order J0001, J0011 to
                            ' J0015, J0017, J0018, J0019. Each copy happens only when the column
                            ' is not DBNull and is converted with CStr.
                            w_ARR(0) = CStr(KID2.Item("t1_J0001"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0011")) = False Then
                            w_ARR(1) = CStr(KID2.Item("t1_J0011"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0012")) = False Then
                            w_ARR(2) = CStr(KID2.Item("t1_J0012"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0013")) = False Then
                            w_ARR(3) = CStr(KID2.Item("t1_J0013"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0014")) = False Then
                            w_ARR(4) = CStr(KID2.Item("t1_J0014"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0015")) = False Then
                            w_ARR(5) = CStr(KID2.Item("t1_J0015"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0017")) = False Then
                            w_ARR(6) = CStr(KID2.Item("t1_J0017"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0018")) = False Then
                            w_ARR(7) = CStr(KID2.Item("t1_J0018"))
                        End If
                        If IsDBNull(KID2.Item("t1_J0019")) = False Then
                            w_ARR(8) = CStr(KID2.Item("t1_J0019"))
                        End If


                        ' t2 (DIV 48) fills slots 9 to 17 in the same column order; each later
                        ' alias starts 9 slots further on.
                        If IsDBNull(KID2.Item("t2_J0001")) = False Then
                            w_ARR(9) = CStr(KID2.Item("t2_J0001"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0011")) = False Then
                            w_ARR(10) = CStr(KID2.Item("t2_J0011"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0012")) = False Then
                            w_ARR(11) = CStr(KID2.Item("t2_J0012"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0013")) = False Then
                            w_ARR(12) = CStr(KID2.Item("t2_J0013"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0014")) = False Then
                            w_ARR(13) = CStr(KID2.Item("t2_J0014"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0015")) = False Then
                            w_ARR(14) = CStr(KID2.Item("t2_J0015"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0017")) = False Then
                            w_ARR(15) = CStr(KID2.Item("t2_J0017"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0018")) = False Then
                            w_ARR(16) = CStr(KID2.Item("t2_J0018"))
                        End If
                        If IsDBNull(KID2.Item("t2_J0019")) = False Then
                            w_ARR(17) = CStr(KID2.Item("t2_J0019"))
                        End If

                        ' t3 (DIV 49) fills slots 18 to 26.
                        If IsDBNull(KID2.Item("t3_J0001")) = False Then
                            w_ARR(18) = CStr(KID2.Item("t3_J0001"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0011")) = False Then
                            w_ARR(19) = CStr(KID2.Item("t3_J0011"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0012")) = False Then
                            w_ARR(20) = CStr(KID2.Item("t3_J0012"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0013")) = False Then
                            w_ARR(21) = CStr(KID2.Item("t3_J0013"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0014")) = False Then
                            w_ARR(22) = CStr(KID2.Item("t3_J0014"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0015")) = False Then
                            w_ARR(23) = CStr(KID2.Item("t3_J0015"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0017")) = False Then
                            w_ARR(24) = CStr(KID2.Item("t3_J0017"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0018")) = False Then
                            w_ARR(25) = CStr(KID2.Item("t3_J0018"))
                        End If
                        If IsDBNull(KID2.Item("t3_J0019")) = False Then
                            w_ARR(26) = CStr(KID2.Item("t3_J0019"))
                        End If

                        ' t4 (DIV 50) fills slots 27 to 35; for example, t4_J0015 goes to 27 + 5 =
                        ' 32.
                        If IsDBNull(KID2.Item("t4_J0001")) = False Then
                            w_ARR(27) = CStr(KID2.Item("t4_J0001"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0011")) = False Then
                            w_ARR(28) = CStr(KID2.Item("t4_J0011"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0012")) = False Then
                            w_ARR(29) = CStr(KID2.Item("t4_J0012"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0013")) = False Then
                            w_ARR(30) = CStr(KID2.Item("t4_J0013"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0014")) = False Then
                            w_ARR(31) = CStr(KID2.Item("t4_J0014"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0015")) = False Then
                            w_ARR(32) = CStr(KID2.Item("t4_J0015"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0017")) = False Then
                            w_ARR(33) = CStr(KID2.Item("t4_J0017"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0018")) = False Then
                            w_ARR(34) = CStr(KID2.Item("t4_J0018"))
                        End If
                        If IsDBNull(KID2.Item("t4_J0019")) = False Then
                            w_ARR(35) = CStr(KID2.Item("t4_J0019"))
                        End If

                        ' t5 (DIV 51) fills slots 36 to 44.
                        If IsDBNull(KID2.Item("t5_J0001")) = False Then
                            w_ARR(36) = CStr(KID2.Item("t5_J0001"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0011")) = False Then
                            w_ARR(37) = CStr(KID2.Item("t5_J0011"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0012")) = False Then
                            w_ARR(38) = CStr(KID2.Item("t5_J0012"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0013")) = False Then
                            w_ARR(39) = CStr(KID2.Item("t5_J0013"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0014")) = False Then
                            w_ARR(40) = CStr(KID2.Item("t5_J0014"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0015")) = False Then
                            w_ARR(41) = CStr(KID2.Item("t5_J0015"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0017")) = False Then
                            w_ARR(42) = CStr(KID2.Item("t5_J0017"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0018")) = False Then
                            w_ARR(43) = CStr(KID2.Item("t5_J0018"))
                        End If
                        If IsDBNull(KID2.Item("t5_J0019")) = False Then
                            w_ARR(44) = CStr(KID2.Item("t5_J0019"))
                        End If

                        ' t6 (DIV 52) fills slots 45 to 53, the last slot in use.
                        If IsDBNull(KID2.Item("t6_J0001")) = False Then
                            w_ARR(45) = CStr(KID2.Item("t6_J0001"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0011")) = False Then
                            w_ARR(46) = CStr(KID2.Item("t6_J0011"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0012")) = False Then
                            w_ARR(47) = CStr(KID2.Item("t6_J0012"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0013")) = False Then
                            w_ARR(48) = CStr(KID2.Item("t6_J0013"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0014")) = False Then
                            w_ARR(49) = CStr(KID2.Item("t6_J0014"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0015")) = False Then
                            w_ARR(50) = CStr(KID2.Item("t6_J0015"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0017")) = False Then
                            w_ARR(51) = CStr(KID2.Item("t6_J0017"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0018")) = False Then
                            w_ARR(52) = CStr(KID2.Item("t6_J0018"))
                        End If
                        If IsDBNull(KID2.Item("t6_J0019")) = False Then
                            w_ARR(53) = CStr(KID2.Item("t6_J0019"))
                        End If
                    End If

                    ' Regroups w_ARR by column so that w_JioJxxxx(m) = w_ARR(9*m + k); w_JioJ0001
                    ' therefore takes every ninth slot starting at 0.
                    w_JioJ0001(0) = w_ARR(0)
                    w_JioJ0001(1) = w_ARR(9)
                    w_JioJ0001(2) = w_ARR(18)
                    w_JioJ0001(3) = w_ARR(27)
                    w_JioJ0001(4) = w_ARR(36)
                    w_JioJ0001(5) = w_ARR(45)

                    ' J0011 uses offset 1, so it reads slots 1, 10, 19, 28, 37 and 46.
                    w_JioJ0011(0) = w_ARR(1)
                    w_JioJ0011(1) = w_ARR(10)
                    w_JioJ0011(2) = w_ARR(19)
                    w_JioJ0011(3) = w_ARR(28)
                    w_JioJ0011(4) = w_ARR(37)

                    w_JioJ0011(5) = w_ARR(46)

                    w_JioJ0012(0) = w_ARR(2)

                    w_JioJ0012(1) = w_ARR(11)
                    w_JioJ0012(2) = w_ARR(20)
                    w_JioJ0012(3) = w_ARR(29)
                    w_JioJ0012(4) = w_ARR(38)
                    w_JioJ0012(5) = w_ARR(47)

                    w_JioJ0013(0) = w_ARR(3)
                    w_JioJ0013(1) = w_ARR(12)
                    w_JioJ0013(2) = w_ARR(21)
                    w_JioJ0013(3) = w_ARR(30)
                    w_JioJ0013(4) = w_ARR(39)
                    w_JioJ0013(5) = w_ARR(48)

                    w_JioJ0014(0) = w_ARR(4)
                    w_JioJ0014(1) = w_ARR(13)
                    w_JioJ0014(2) = w_ARR(22)
                    w_JioJ0014(3) = w_ARR(31)
                    w_JioJ0014(4) = w_ARR(40)
                    w_JioJ0014(5) = w_ARR(49)

                    w_JioJ0015(0) = w_ARR(5)
                    w_JioJ0015(1) = w_ARR(14)
                    w_JioJ0015(2) = w_ARR(23)
                    w_JioJ0015(3) = w_ARR(32)
                    w_JioJ0015(4) = w_ARR(41)
                    w_JioJ0015(5) = w_ARR(50)

                    ' J0017 uses offset 6, so it reads slots 6, 15, 24, 33, 42 and 51. These are
                    ' the values that are later scaled by 100000.
                    w_JioJ0017(0) = w_ARR(6)
                    w_JioJ0017(1) = w_ARR(15)
                    w_JioJ0017(2) = w_ARR(24)
                    w_JioJ0017(3) = w_ARR(33)
                    w_JioJ0017(4) = w_ARR(42)
                    w_JioJ0017(5) = w_ARR(51)

                    w_JioJ0018(0) = w_ARR(7)
                    w_JioJ0018(1) = w_ARR(16)
                    w_JioJ0018(2) = w_ARR(25)
                    w_JioJ0018(3) = w_ARR(34)
                    w_JioJ0018(4) = w_ARR(43)
                    w_JioJ0018(5) = w_ARR(52)

                    w_JioJ0019(0) = w_ARR(8)
                    w_JioJ0019(1) = w_ARR(17)
                    w_JioJ0019(2) = w_ARR(26)
                    w_JioJ0019(3) = w_ARR(35)
                    w_JioJ0019(4) = w_ARR(44)
                    w_JioJ0019(5) = w_ARR(53)

                    '件数加算
                    OUTCNT = OUTCNT + 1
                    ' Because OUTCNT and JISYFDW live outside this method, records accumulate
                    ' across calls: with OUTCNT at 3 on entry and two selected rows, the records
                    ' go to indexes 4 and 5. ReDim Preserve can grow only the last dimension, so
                    ' the field dimension stays fixed at indexes 0 to 200 while the record
                    ' dimension grows by one per row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '【処理年】
                    JISYFDW(0, OUTCNT) = DateTime.Parse(KID.Item("tb1_NENDO")).ToString("yy")

                    '【都道府県コード】
                    JISYFDW(1, OUTCNT) = CDbl(Val(KID.Item("tb1_TCD"))).ToString("00")

                    '【保険者番号】
                    JISYFDW(2, OUTCNT) = CDbl(Val(KID.Item("tb1_HCD"))).ToString("000")

                    '【データ種別】
                    JISYFDW(3, OUTCNT) = "07"

                    '【作成年月日】
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '【管内管外区分】
                    JISYFDW(5, OUTCNT) = CDbl(Val(Refer2("保険者マスタ", "DIV", "HCD=" & KID.Item("tb1_HCD") & " and TCD=" & KID.Item("tb1_TCD")))).ToString("0")

                    ' Fields 0 to 5 just above form the record header: a two-digit year from NENDO
                    ' (2023 gives "23"), TCD padded to two digits (7 gives "07"), HCD padded to
                    ' three (5 gives "005"), the constant "07", today's date as yyMMdd, and the
                    ' insurer's DIV read through Refer2 and formatted with "0". Field 6 is 84
                    ' spaces of filler. Only fields 0 to 6 and 47 to 132 are written for each
                    ' record.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    '1.【費用の額】

                    JISYFDW(47, OUTCNT) = If(LenB(KID.Item("tb1_J0001")) < 10, KID.Item("tb1_J0001") & New String(" ", (10 - LenB(KID.Item("tb1_J0001")))), KID.Item("tb1_J0001"))

                    ' The row's own totals J0011 to J0019 go to fields 77 to 84. Each amount
                    ' becomes 13 characters: a sign character ("0" for zero or positive, "-" for
                    ' negative) followed by the absolute value padded to 12 digits. For example,
                    ' 1234 gives "0000000001234" and -56 gives "-000000000056". These totals are
                    ' read straight from KID with no DBNull test, unlike the monthly values.
                    JISYFDW(77, OUTCNT) = If(KID.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0011"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(KID.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0012"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(KID.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0013"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(KID.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0014"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(KID.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0015"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which turns five decimal
                    ' places into whole digits: 0.85 becomes 85000 and then "0000000085000".
                    ' Digits beyond the fifth decimal place are rounded by the integer-only format
                    ' string.
                    JISYFDW(82, OUTCNT) = If(KID.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0017") * 100000)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(KID.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0018"))).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(KID.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0019"))).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(KID.Item("tb1_J0019"))).ToString("000000000000"))

                    ' J0001 values are padded on the right with spaces until LenB reaches 10, so a
                    ' value with LenB 6 gets 4 spaces; longer values pass through without
                    ' truncation. The total's J0001 went to field 47, and months 0 to 5 go to
                    ' fields 48 to 53.
                    JISYFDW(48, OUTCNT) = If(LenB(w_JioJ0001(0)) < 10, w_JioJ0001(0) & New String(" ", (10 - LenB(w_JioJ0001(0)))), w_JioJ0001(0))

                    ' A monthly value from a missing month row or a NULL column is still "0" and is
                    ' written as zero.
                    JISYFDW(85, OUTCNT) = If(CDbl(w_JioJ0011(0)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0011(0))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0011(0))).ToString("000000000000"))
                    ' Monthly amounts use the same 13-character layout as the totals, with the
                    ' sign tested through CDbl of the stored text. Month block m writes fields 85
                    ' + 8m to 92 + 8m in the order J0011 to J0015, J0017, J0018, J0019, so m = 0
                    ' gives fields 85 to 92.
                    JISYFDW(86, OUTCNT) = If(CDbl(w_JioJ0012(0)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0012(0))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0012(0))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(w_JioJ0013(0)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0013(0))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0013(0))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(w_JioJ0014(0)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0014(0))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0014(0))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(w_JioJ0015(0)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0015(0))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0015(0))).ToString("000000000000"))
                    ' As with the total, the monthly J0017 is scaled by 100000 after CDbl: "0.5"
                    ' becomes 50000 and then "0000000050000".
                    JISYFDW(90, OUTCNT) = If(CDbl(w_JioJ0017(0)) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(0)) * 100000)).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(0)) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(w_JioJ0018(0)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0018(0))).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(w_JioJ0018(0))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(w_JioJ0019(0)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0019(0))).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(w_JioJ0019(0))).ToString("000000000000"))

                    ' Month 1 (t2, DIV 48) writes J0001 to field 49 and its amounts to fields 93
                    ' to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(w_JioJ0001(1)) < 10, w_JioJ0001(1) & New String(" ", (10 - LenB(w_JioJ0001(1)))), w_JioJ0001(1))

                    JISYFDW(93, OUTCNT) = If(CDbl(w_JioJ0011(1)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0011(1))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0011(1))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(w_JioJ0012(1)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0012(1))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0012(1))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(w_JioJ0013(1)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0013(1))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0013(1))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(w_JioJ0014(1)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0014(1))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0014(1))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(w_JioJ0015(1)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0015(1))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0015(1))).ToString("000000000000"))
                    ' 85 + 8*1 + 5 = 98, which is the J0017 position of month 1.
                    JISYFDW(98, OUTCNT) = If(CDbl(w_JioJ0017(1)) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(1)) * 100000)).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(1)) * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(w_JioJ0018(1)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0018(1))).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(w_JioJ0018(1))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(w_JioJ0019(1)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0019(1))).ToString("000000000000") _
                   , "-" & Math.Abs(Decimal.Parse(w_JioJ0019(1))).ToString("000000000000"))

                    ' Month 2 (t3, DIV 49) writes J0001 to field 50 and its amounts to fields 101
                    ' to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(w_JioJ0001(2)) < 10, w_JioJ0001(2) & New String(" ", (10 - LenB(w_JioJ0001(2)))), w_JioJ0001(2))

                    JISYFDW(101, OUTCNT) = If(CDbl(w_JioJ0011(2)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0011(2))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0011(2))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(w_JioJ0012(2)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0012(2))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0012(2))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(w_JioJ0013(2)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0013(2))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0013(2))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(w_JioJ0014(2)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0014(2))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0014(2))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(w_JioJ0015(2)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0015(2))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0015(2))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(w_JioJ0017(2)) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(2)) * 100000)).ToString("000000000000") _
                  , "-" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(2)) * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(w_JioJ0018(2)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0018(2))).ToString("000000000000") _
                  , "-" & Math.Abs(Decimal.Parse(w_JioJ0018(2))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(w_JioJ0019(2)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0019(2))).ToString("000000000000") _
                 , "-" & Math.Abs(Decimal.Parse(w_JioJ0019(2))).ToString("000000000000"))

                    ' Month 3 (t4, DIV 50) writes J0001 to field 51 and its amounts to fields 109
                    ' to 116; its J0017 lands at 85 + 8*3 + 5 = 114.
                    JISYFDW(51, OUTCNT) = If(LenB(w_JioJ0001(3)) < 10, w_JioJ0001(3) & New String(" ", (10 - LenB(w_JioJ0001(3)))), w_JioJ0001(3))

                    JISYFDW(109, OUTCNT) = If(CDbl(w_JioJ0011(3)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0011(3))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0011(3))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(w_JioJ0012(3)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0012(3))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0012(3))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(w_JioJ0013(3)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0013(3))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0013(3))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(w_JioJ0014(3)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0014(3))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0014(3))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(w_JioJ0015(3)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0015(3))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0015(3))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(w_JioJ0017(3)) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(3)) * 100000)).ToString("000000000000") _
                  , "-" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(3)) * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(w_JioJ0018(3)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0018(3))).ToString("000000000000") _
                  , "-" & Math.Abs(Decimal.Parse(w_JioJ0018(3))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(w_JioJ0019(3)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0019(3))).ToString("000000000000") _
                 , "-" & Math.Abs(Decimal.Parse(w_JioJ0019(3))).ToString("000000000000"))

                    ' Month 4 (t5, DIV 51) writes J0001 to field 52 and its amounts to fields 117
                    ' to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(w_JioJ0001(4)) < 10, w_JioJ0001(4) & New String(" ", (10 - LenB(w_JioJ0001(4)))), w_JioJ0001(4))

                    JISYFDW(117, OUTCNT) = If(CDbl(w_JioJ0011(4)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0011(4))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0011(4))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(w_JioJ0012(4)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0012(4))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0012(4))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(w_JioJ0013(4)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0013(4))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0013(4))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(w_JioJ0014(4)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0014(4))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0014(4))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(w_JioJ0015(4)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0015(4))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0015(4))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(w_JioJ0017(4)) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(4)) * 100000)).ToString("000000000000") _
                 , "-" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(4)) * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(w_JioJ0018(4)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0018(4))).ToString("000000000000") _
                 , "-" & Math.Abs(Decimal.Parse(w_JioJ0018(4))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(w_JioJ0019(4)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0019(4))).ToString("000000000000") _
                 , "-" & Math.Abs(Decimal.Parse(w_JioJ0019(4))).ToString("000000000000"))

                    ' Month 5 (t6, DIV 52) writes J0001 to field 53 and its amounts to fields 125
                    ' to 132, the highest field this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(w_JioJ0001(5)) < 10, w_JioJ0001(5) & New String(" ", (10 - LenB(w_JioJ0001(5)))), w_JioJ0001(5))

                    JISYFDW(125, OUTCNT) = If(CDbl(w_JioJ0011(5)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0011(5))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0011(5))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(w_JioJ0012(5)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0012(5))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0012(5))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(w_JioJ0013(5)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0013(5))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0013(5))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(w_JioJ0014(5)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0014(5))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0014(5))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(w_JioJ0015(5)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0015(5))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0015(5))).ToString("000000000000"))
                    ' 85 + 8*5 + 5 = 130, which is the J0017 position of the last month.
                    JISYFDW(130, OUTCNT) = If(CDbl(w_JioJ0017(5)) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(5)) * 100000)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(CDbl(w_JioJ0017(5)) * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(w_JioJ0018(5)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0018(5))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0018(5))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(w_JioJ0019(5)) >= 0, "0" & Math.Abs(Decimal.Parse(w_JioJ0019(5))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(w_JioJ0019(5))).ToString("000000000000"))

                Loop
            End If
        Catch rdbEX As Exception
            ' The original exception is kept as InnerException, and the new message only adds the
            ' method name in front of the original text.
            Throw New Exception("DJOY0801F07 " & rdbEX.Message, rdbEX)

        Finally
            ' Both readers are disposed even after an exception. Since KID2 is disposed on each
            ' pass, only the last monthly reader is still open at this point.
            If KID2 IsNot Nothing Then KID2.Dispose()
            If KID IsNot Nothing Then
                KID.Dispose()
            End If
        End Try

        ' Reached only when the Try finished without an exception, so True means every selected
        ' row has been appended to JISYFDW, including the case where no rows were selected.
        rtn = True
        Return (rtn)

    End Function

#End Region


End Class
