' Builds records for a fixed-width output into the class-level JISYFDW array, one record per
' qualifying DIV 8 row of JISY08KF711. An outer query selects those rows for a year range, one
' prefecture number, an optional insurer number and one KBN. It keeps only insurers found in
' 保険者マスタ with J_FPD = 1 in 報告マスタ, and leaves out HCD 901 to 914. For each outer row, a second
' query joins the DIV 9 to 14 rows that share the same NENDO, TCD, HCD and KBN. All seven
' divisions are then formatted as 10-wide labels and 13-character signed amounts. Each record
' becomes a new column counted by OUTCNT, so repeated calls append to the shared array.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the whole outer result has been processed, including when it is empty. A
    ''' failure never comes back as False: it is rethrown as an exception. The prefecture and
    ''' insurer numbers pass through Val, so "13" and "013" both match 13 and a non-numeric value
    ''' becomes 0. An empty insurer number removes the HCD filter, so every qualifying insurer in
    ''' the prefecture is exported. The year strings are compared as text with BETWEEN, so their
    ''' format must match the stored NENDO for the range to work.
    ''' </summary>
    Function DJOY070111F02(ByVal g開始年度 As String, _
                           ByVal g終了年度 As String, _
                           ByVal gKBN As String, _
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                           ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers are declared outside Try so that Finally can dispose whichever ones were
        ' opened. myReader walks the outer DIV 8 rows; mySSDataReader is reopened once for each of
        ' those rows.
        Dim myReader As OdbcDataReader = Nothing
        Dim mySSDataReader As OdbcDataReader = Nothing
        ' Wstr08 holds the outer query and is built once. Wstr11 is rebuilt from scratch for every
        ' outer row, because its key values come from that row.
        Dim Wstr08 As String = ""
        Dim Wstr11 As String = ""

        ' The loop below reads these columns only through their tb1_ aliases, so renaming an alias
        ' means changing every .Item lookup that uses it. tb1_KBN is required, because the per-row
        ' query filters on it.
        Wstr08 = "Select "
        Wstr08 = Wstr08 & " tb1.NENDO As tb1_NENDO"
        Wstr08 = Wstr08 & ", tb1.TCD As tb1_TCD"
        Wstr08 = Wstr08 & ", tb1.HCD As tb1_HCD"
        Wstr08 = Wstr08 & ", tb1.J0001 As tb1_J0001"
        Wstr08 = Wstr08 & ", tb1.J0011 As tb1_J0011"
        Wstr08 = Wstr08 & ", tb1.J0012 As tb1_J0012"
        Wstr08 = Wstr08 & ", tb1.J0013 As tb1_J0013"
        Wstr08 = Wstr08 & ", tb1.J0014 As tb1_J0014"
        Wstr08 = Wstr08 & ", tb1.J0015 As tb1_J0015"
        Wstr08 = Wstr08 & ", tb1.J0016 As tb1_J0016"
        Wstr08 = Wstr08 & ", tb1.J0017 As tb1_J0017"
        Wstr08 = Wstr08 & ", tb1.J0018 As tb1_J0018"
        Wstr08 = Wstr08 & ", tb1.J0019 As tb1_J0019"
        Wstr08 = Wstr08 & ", tb1.NENDO  As tb1_NENDO "
        Wstr08 = Wstr08 & ", tb1.TCD  As tb1_TCD "
        Wstr08 = Wstr08 & ", tb1.HCD  As tb1_HCD "
        Wstr08 = Wstr08 & ", tb1.KBN  As tb1_KBN "
        Wstr08 = Wstr08 & " from JISY08KF711 As tb1 "
        ' Both branches build the same WHERE clause except for the HCD equality. Any change to
        ' another condition has to be made in both branches, or the filtered and unfiltered
        ' exports will select different rows.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year and KBN are inserted as quoted text with single quotes doubled, so O'x becomes
            ' 'O''x'. TCD goes in unquoted as the Val result. A row survives only if 保険者マスタ has
            ' the same TCD/HCD pair and the 報告マスタ subquery yields exactly the value 1. A missing
            ' 報告マスタ row makes the comparison NULL, which drops the row. HCD values 901 to 914 are
            ' excluded by comparing HCD with quoted strings.
            Wstr08 = Wstr08 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                        "  and   tb1.DIV=8" & _
                                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                                        "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' The only difference from the other branch is tb1.HCD = Val(insurer number), inserted
            ' unquoted. For example, "0012" is sent as 12.
            Wstr08 = Wstr08 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                        "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                                        "   and   tb1.DIV=8" & _
                                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                                        "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' This preset value is overwritten with True at the end. On any failure the Catch block
        ' throws, so a caller never actually receives False.
        DJOY070111F02 = False

        Try

            ' Executes the outer query. Every later step reads the current row of this reader,
            ' both through .Item and through the With block.
            myReader = dbj.ExecuteSql2(Wstr08)
            With myReader
                ' With no matching rows the loop is skipped, OUTCNT and JISYFDW stay untouched,
                ' and the function still returns True.
                If .HasRows Then
                    Do Until myReader.Read = False
                        ' NENDO is converted to Date so that it can be written back in yyyy/MM/dd
                        ' form when the per-row query pins t1 to this exact year row. A NULL NENDO
                        ' cannot convert to Date, so the error aborts the whole call through
                        ' Catch.
                        Dim w年度 As Date = .Item("tb1_NENDO")
                        Wstr11 = ""
                        ' Selects the same ten columns from each of the six aliases. The t1_ to
                        ' t6_ prefixes keep apart the values that share a column name in the six
                        ' copies of the table.
                        Wstr11 = Wstr11 & "SELECT " & _
                                          "t1.J0001 As t1_J0001" & _
                                          ",t1.J0011 As t1_J0011" & _
                                          ",t1.J0012 As t1_J0012" & _
                                          ",t1.J0013 As t1_J0013" & _
                                          ",t1.J0014 As t1_J0014" & _
                                          ",t1.J0015 As t1_J0015" & _
                                          ",t1.J0016 As t1_J0016" & _
                                          ",t1.J0017 As t1_J0017" & _
                                          ",t1.J0018 As t1_J0018" & _
                                          ",t1.J0019 As t1_J0019" & _
                                          ",t2.J0001 As t2_J0001" & _
                                          ",t2.J0011 As t2_J0011" & _
                                          ",t2.J0012 As t2_J0012" & _
                                          ",t2.J0013 As t2_J0013" & _
                                          ",t2.J0014 As t2_J0014" & _
                                          ",t2.J0015 As t2_J0015" & _
                                          ",t2.J0016 As t2_J0016" & _
                                          ",t2.J0017 As t2_J0017" & _
                                          ",t2.J0018 As t2_J0018" & _
                                          ",t2.J0019 As t2_J0019" & _
                                          ",t3.J0001 As t3_J0001" & _
                                          ",t3.J0011 As t3_J0011" & _
                                          ",t3.J0012 As t3_J0012" & _
                                          ",t3.J0013 As t3_J0013" & _
                                          ",t3.J0014 As t3_J0014" & _
                                          ",t3.J0015 As t3_J0015" & _
                                          ",t3.J0016 As t3_J0016" & _
                                          ",t3.J0017 As t3_J0017" & _
                                          ",t3.J0018 As t3_J0018" & _
                                          ",t3.J0019 As t3_J0019" & _
                                          ",t4.J0001 As t4_J0001" & _
                                          ",t4.J0011 As t4_J0011" & _
                                          ",t4.J0012 As t4_J0012" & _
                                          ",t4.J0013 As t4_J0013" & _
                                          ",t4.J0014 As t4_J0014" & _
                                          ",t4.J0015 As t4_J0015" & _
                                          ",t4.J0016 As t4_J0016" & _
                                          ",t4.J0017 As t4_J0017" & _
                                          ",t4.J0018 As t4_J0018" & _
                                          ",t4.J0019 As t4_J0019" & _
                                          ",t5.J0001 As t5_J0001" & _
                                          ",t5.J0011 As t5_J0011" & _
                                          ",t5.J0012 As t5_J0012" & _
                                          ",t5.J0013 As t5_J0013" & _
                                          ",t5.J0014 As t5_J0014" & _
                                          ",t5.J0015 As t5_J0015" & _
                                          ",t5.J0016 As t5_J0016" & _
                                          ",t5.J0017 As t5_J0017" & _
                                          ",t5.J0018 As t5_J0018" & _
                                          ",t5.J0019 As t5_J0019" & _
                                          ",t6.J0001 As t6_J0001" & _
                                          ",t6.J0011 As t6_J0011" & _
                                          ",t6.J0012 As t6_J0012" & _
                                          ",t6.J0013 As t6_J0013" & _
                                          ",t6.J0014 As t6_J0014" & _
                                          ",t6.J0015 As t6_J0015" & _
                                          ",t6.J0016 As t6_J0016" & _
                                          ",t6.J0017 As t6_J0017" & _
                                          ",t6.J0018 As t6_J0018" & _
                                          ",t6.J0019 As t6_J0019"
                        ' The six copies of the table stand for the six divisions read side by
                        ' side. The DIV conditions added below fix which division each alias
                        ' holds.
                        Wstr11 = Wstr11 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                        ' Each of t2 to t6 must match t1 on NENDO, TCD, HCD and KBN, and t1 is
                        ' pinned to the outer row's key. TCD and HCD are concatenated unquoted
                        ' from the outer row, and KBN is quoted. The result is therefore at most
                        ' the set of DIV 9 to 14 rows belonging to this one DIV 8 row.
                        Wstr11 = Wstr11 & " WHERE t1.NENDO = t2.NENDO " & _
                                                            "AND t1.TCD   = t2.TCD " & _
                                                            "AND t1.HCD   = t2.HCD " & _
                                                            "AND t1.KBN = t2.KBN " & _
                                            "AND t1.NENDO = t3.NENDO " & _
                                                            "AND t1.TCD   = t3.TCD " & _
                                                            "AND t1.HCD   = t3.HCD " & _
                                                            "AND t1.KBN = t3.KBN " & _
                                            "AND t1.NENDO = t4.NENDO " & _
                                                            "AND t1.TCD   = t4.TCD " & _
                                                            "AND t1.HCD   = t4.HCD " & _
                                                            "AND t1.KBN = t4.KBN " & _
                                            "AND t1.NENDO = t5.NENDO " & _
                                                            "AND t1.TCD   = t5.TCD " & _
                                                            "AND t1.HCD   = t5.HCD " & _
                                                            "AND t1.KBN = t5.KBN " & _
                                            "AND t1.NENDO = t6.NENDO " & _
                                                            "AND t1.TCD   = t6.TCD " & _
                                                            "AND t1.HCD   = t6.HCD " & _
                                                            "AND t1.KBN = t6.KBN " & _
                                            "AND " & " " & _
                                                            "t1.NENDO=" & "'" & _
                                                            w年度.ToString("yyyy/MM/dd") & "'" & _
                                                " AND t1.TCD=" & .Item("tb1_TCD") & _
                                                " AND t1.HCD=" & .Item("tb1_HCD") & _
                                                " AND t1.KBN   = '" & .Item("tb1_KBN") & "'"

                        ' The expressions 01+8 to 06+8 evaluate to 9 to 14, so t1 holds DIV 9 and
                        ' t6 holds DIV 14. Because these are inner joins, the query yields a row
                        ' only when all six divisions exist for the key. If any one of them is
                        ' missing, no row comes back, and all six division blocks fall back to
                        ' their start values.
                        Wstr11 = Wstr11 & _
                                           " AND t1.DIV=01+8" & _
                                           " AND t2.DIV=02+8" & _
                                           " AND t3.DIV=03+8" & _
                                           " AND t4.DIV=04+8" & _
                                           " AND t5.DIV=05+8" & _
                                           " AND t6.DIV=06+8"

                        ' Releases the previous outer row's reader before a new one is opened, so
                        ' only one per-row reader is held at a time. The reader from the last row
                        ' is released in Finally.
                        If mySSDataReader IsNot Nothing Then mySSDataReader.Dispose()
                        mySSDataReader = dbj.ExecuteSql2(Wstr11)

                        ' Holds 61 slots, numbered 0 to 60, and is allocated fresh for each outer
                        ' row, so no values carry over between records. The slot for a value is
                        ' (alias number − 1) × 10 plus its column position. J0001 is at position 0
                        ' and J0011 to J0019 at positions 1 to 9. For example, t4_J0015 goes to 3
                        ' × 10 + 5 = 35. Slot 60 is never filled.
                        Dim myTableRecord(60) As String
                        ' The list leaves out positions 0, 10, 20, 30, 40, 50 (the J0001 labels),
                        ' positions 7, 17, 27, 37, 47, 57 (the J0017 values) and position 60.
                        ' Those slots start as Nothing.
                        For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                            myTableRecord(k) = "0"
                        Next

                        With mySSDataReader
                            ' If the join finds no row, or a column is NULL, the slot keeps its start
                            ' value: "0" for the amount slots, so a missing division row is written as
                            ' zero, and Nothing for the others.
                            If .HasRows AndAlso .Read() Then
                                ' Only the first joined row is read. The key pins t1 to one outer
                                ' row, so the query is expected to match that single key. With
                                ' Option Strict Off, each non-NULL value is converted to text as
                                ' it is stored.
                                If IsDBNull(mySSDataReader.Item("t1_J0001")) = False Then myTableRecord(0) = mySSDataReader.Item("t1_J0001")
                                If IsDBNull(mySSDataReader.Item("t1_J0011")) = False Then myTableRecord(1) = mySSDataReader.Item("t1_J0011")
                                If IsDBNull(mySSDataReader.Item("t1_J0012")) = False Then myTableRecord(2) = mySSDataReader.Item("t1_J0012")
                                If IsDBNull(mySSDataReader.Item("t1_J0013")) = False Then myTableRecord(3) = mySSDataReader.Item("t1_J0013")
                                If IsDBNull(mySSDataReader.Item("t1_J0014")) = False Then myTableRecord(4) = mySSDataReader.Item("t1_J0014")
                                If IsDBNull(mySSDataReader.Item("t1_J0015")) = False Then myTableRecord(5) = mySSDataReader.Item("t1_J0015")
                                If IsDBNull(mySSDataReader.Item("t1_J0016")) = False Then myTableRecord(6) = mySSDataReader.Item("t1_J0016")
                                If IsDBNull(mySSDataReader.Item("t1_J0017")) = False Then myTableRecord(7) = mySSDataReader.Item("t1_J0017")
                                If IsDBNull(mySSDataReader.Item("t1_J0018")) = False Then myTableRecord(8) = mySSDataReader.Item("t1_J0018")
                                If IsDBNull(mySSDataReader.Item("t1_J0019")) = False Then myTableRecord(9) = mySSDataReader.Item("t1_J0019")
                                ' The t2 to t6 blocks repeat the same pattern, each starting 10
                                ' slots further on: t2 (DIV 10) at 10, t3 at 20, t4 at 30, t5 at
                                ' 40 and t6 (DIV 14) at 50.
                                If IsDBNull(mySSDataReader.Item("t2_J0001")) = False Then myTableRecord(10) = mySSDataReader.Item("t2_J0001")
                                If IsDBNull(mySSDataReader.Item("t2_J0011")) = False Then myTableRecord(11) = mySSDataReader.Item("t2_J0011")
                                If IsDBNull(mySSDataReader.Item("t2_J0012")) = False Then myTableRecord(12) = mySSDataReader.Item("t2_J0012")
                                If IsDBNull(mySSDataReader.Item("t2_J0013")) = False Then myTableRecord(13) = mySSDataReader.Item("t2_J0013")
                                If IsDBNull(mySSDataReader.Item("t2_J0014")) = False Then myTableRecord(14) = mySSDataReader.Item("t2_J0014")
                                If IsDBNull(mySSDataReader.Item("t2_J0015")) = False Then myTableRecord(15) = mySSDataReader.Item("t2_J0015")
                                If IsDBNull(mySSDataReader.Item("t2_J0016")) = False Then myTableRecord(16) = mySSDataReader.Item("t2_J0016")
                                If IsDBNull(mySSDataReader.Item("t2_J0017")) = False Then myTableRecord(17) = mySSDataReader.Item("t2_J0017")
                                If IsDBNull(mySSDataReader.Item("t2_J0018")) = False Then myTableRecord(18) = mySSDataReader.Item("t2_J0018")
                                If IsDBNull(mySSDataReader.Item("t2_J0019")) = False Then myTableRecord(19) = mySSDataReader.Item("t2_J0019")
                                If IsDBNull(mySSDataReader.Item("t3_J0001")) = False Then myTableRecord(20) = mySSDataReader.Item("t3_J0001")
                                If IsDBNull(mySSDataReader.Item("t3_J0011")) = False Then myTableRecord(21) = mySSDataReader.Item("t3_J0011")
                                If IsDBNull(mySSDataReader.Item("t3_J0012")) = False Then myTableRecord(22) = mySSDataReader.Item("t3_J0012")
                                If IsDBNull(mySSDataReader.Item("t3_J0013")) = False Then myTableRecord(23) = mySSDataReader.Item("t3_J0013")
                                If IsDBNull(mySSDataReader.Item("t3_J0014")) = False Then myTableRecord(24) = mySSDataReader.Item("t3_J0014")
                                If IsDBNull(mySSDataReader.Item("t3_J0015")) = False Then myTableRecord(25) = mySSDataReader.Item("t3_J0015")
                                If IsDBNull(mySSDataReader.Item("t3_J0016")) = False Then myTableRecord(26) = mySSDataReader.Item("t3_J0016")
                                If IsDBNull(mySSDataReader.Item("t3_J0017")) = False Then myTableRecord(27) = mySSDataReader.Item("t3_J0017")
                                If IsDBNull(mySSDataReader.Item("t3_J0018")) = False Then myTableRecord(28) = mySSDataReader.Item("t3_J0018")
                                If IsDBNull(mySSDataReader.Item("t3_J0019")) = False Then myTableRecord(29) = mySSDataReader.Item("t3_J0019")
                                If IsDBNull(mySSDataReader.Item("t4_J0001")) = False Then myTableRecord(30) = mySSDataReader.Item("t4_J0001")
                                If IsDBNull(mySSDataReader.Item("t4_J0011")) = False Then myTableRecord(31) = mySSDataReader.Item("t4_J0011")
                                If IsDBNull(mySSDataReader.Item("t4_J0012")) = False Then myTableRecord(32) = mySSDataReader.Item("t4_J0012")
                                If IsDBNull(mySSDataReader.Item("t4_J0013")) = False Then myTableRecord(33) = mySSDataReader.Item("t4_J0013")
                                If IsDBNull(mySSDataReader.Item("t4_J0014")) = False Then myTableRecord(34) = mySSDataReader.Item("t4_J0014")
                                If IsDBNull(mySSDataReader.Item("t4_J0015")) = False Then myTableRecord(35) = mySSDataReader.Item("t4_J0015")
                                If IsDBNull(mySSDataReader.Item("t4_J0016")) = False Then myTableRecord(36) = mySSDataReader.Item("t4_J0016")
                                If IsDBNull(mySSDataReader.Item("t4_J0017")) = False Then myTableRecord(37) = mySSDataReader.Item("t4_J0017")
                                If IsDBNull(mySSDataReader.Item("t4_J0018")) = False Then myTableRecord(38) = mySSDataReader.Item("t4_J0018")
                                If IsDBNull(mySSDataReader.Item("t4_J0019")) = False Then myTableRecord(39) = mySSDataReader.Item("t4_J0019")
                                If IsDBNull(mySSDataReader.Item("t5_J0001")) = False Then myTableRecord(40) = mySSDataReader.Item("t5_J0001")
                                If IsDBNull(mySSDataReader.Item("t5_J0011")) = False Then myTableRecord(41) = mySSDataReader.Item("t5_J0011")
                                If IsDBNull(mySSDataReader.Item("t5_J0012")) = False Then myTableRecord(42) = mySSDataReader.Item("t5_J0012")
                                If IsDBNull(mySSDataReader.Item("t5_J0013")) = False Then myTableRecord(43) = mySSDataReader.Item("t5_J0013")
                                If IsDBNull(mySSDataReader.Item("t5_J0014")) = False Then myTableRecord(44) = mySSDataReader.Item("t5_J0014")
                                If IsDBNull(mySSDataReader.Item("t5_J0015")) = False Then myTableRecord(45) = mySSDataReader.Item("t5_J0015")
                                If IsDBNull(mySSDataReader.Item("t5_J0016")) = False Then myTableRecord(46) = mySSDataReader.Item("t5_J0016")
                                If IsDBNull(mySSDataReader.Item("t5_J0017")) = False Then myTableRecord(47) = mySSDataReader.Item("t5_J0017")
                                If IsDBNull(mySSDataReader.Item("t5_J0018")) = False Then myTableRecord(48) = mySSDataReader.Item("t5_J0018")
                                If IsDBNull(mySSDataReader.Item("t5_J0019")) = False Then myTableRecord(49) = mySSDataReader.Item("t5_J0019")
                                If IsDBNull(mySSDataReader.Item("t6_J0001")) = False Then myTableRecord(50) = mySSDataReader.Item("t6_J0001")
                                If IsDBNull(mySSDataReader.Item("t6_J0011")) = False Then myTableRecord(51) = mySSDataReader.Item("t6_J0011")
                                If IsDBNull(mySSDataReader.Item("t6_J0012")) = False Then myTableRecord(52) = mySSDataReader.Item("t6_J0012")
                                If IsDBNull(mySSDataReader.Item("t6_J0013")) = False Then myTableRecord(53) = mySSDataReader.Item("t6_J0013")
                                If IsDBNull(mySSDataReader.Item("t6_J0014")) = False Then myTableRecord(54) = mySSDataReader.Item("t6_J0014")
                                If IsDBNull(mySSDataReader.Item("t6_J0015")) = False Then myTableRecord(55) = mySSDataReader.Item("t6_J0015")
                                If IsDBNull(mySSDataReader.Item("t6_J0016")) = False Then myTableRecord(56) = mySSDataReader.Item("t6_J0016")
                                If IsDBNull(mySSDataReader.Item("t6_J0017")) = False Then myTableRecord(57) = mySSDataReader.Item("t6_J0017")
                                If IsDBNull(mySSDataReader.Item("t6_J0018")) = False Then myTableRecord(58) = mySSDataReader.Item("t6_J0018")
                                If IsDBNull(mySSDataReader.Item("t6_J0019")) = False Then myTableRecord(59) = mySSDataReader.Item("t6_J0019")
                            End If
                        End With
                        ' After the inner With closes, an unqualified .Item again refers to
                        ' myReader, the outer DIV 8 row. The sXY names combine a field number and
                        ' an alias number. XY's first two digits give the field: 01 is J0001, 02
                        ' to 10 are J0011 to J0019. The last digit is the alias 1 to 6, meaning
                        ' DIV 9 to 14. For example, s083 = myTableRecord(27) = t3_J0017.
                        Dim s011 As String = myTableRecord(0)
                        Dim s012 As String = myTableRecord(10)
                        Dim s013 As String = myTableRecord(20)
                        Dim s014 As String = myTableRecord(30)
                        Dim s015 As String = myTableRecord(40)
                        Dim s016 As String = myTableRecord(50)

                        ' Field 02 (J0011) for each of the six divisions, taken from slots 1, 11,
                        ' 21 and so on.
                        Dim s021 As String = myTableRecord(1)
                        Dim s022 As String = myTableRecord(11)
                        Dim s023 As String = myTableRecord(21)
                        Dim s024 As String = myTableRecord(31)
                        Dim s025 As String = myTableRecord(41)
                        Dim s026 As String = myTableRecord(51)

                        Dim s031 As String = myTableRecord(2)
                        Dim s032 As String = myTableRecord(12)
                        Dim s033 As String = myTableRecord(22)
                        Dim s034 As String = myTableRecord(32)
                        Dim s035 As String = myTableRecord(42)
                        Dim s036 As String = myTableRecord(52)

                        Dim s041 As String = myTableRecord(3)
                        Dim s042 As String = myTableRecord(13)
                        Dim s043 As String = myTableRecord(23)
                        Dim s044 As String = myTableRecord(33)
                        Dim s045 As String = myTableRecord(43)
                        Dim s046 As String = myTableRecord(53)

                        Dim s051 As String = myTableRecord(4)
                        Dim s052 As String = myTableRecord(14)
                        Dim s053 As String = myTableRecord(24)
                        Dim s054 As String = myTableRecord(34)
                        Dim s055 As String = myTableRecord(44)
                        Dim s056 As String = myTableRecord(54)

                        Dim s061 As String = myTableRecord(5)
                        Dim s062 As String = myTableRecord(15)
                        Dim s063 As String = myTableRecord(25)
                        Dim s064 As String = myTableRecord(35)
                        Dim s065 As String = myTableRecord(45)
                        Dim s066 As String = myTableRecord(55)

                        Dim s071 As String = myTableRecord(6)
                        Dim s072 As String = myTableRecord(16)
                        Dim s073 As String = myTableRecord(26)
                        Dim s074 As String = myTableRecord(36)
                        Dim s075 As String = myTableRecord(46)
                        Dim s076 As String = myTableRecord(56)

                        ' Field 08 (J0017). These are the values that are later multiplied by
                        ' 100000 before formatting.
                        Dim s081 As String = myTableRecord(7)
                        Dim s082 As String = myTableRecord(17)
                        Dim s083 As String = myTableRecord(27)
                        Dim s084 As String = myTableRecord(37)
                        Dim s085 As String = myTableRecord(47)
                        Dim s086 As String = myTableRecord(57)

                        Dim s091 As String = myTableRecord(8)
                        Dim s092 As String = myTableRecord(18)
                        Dim s093 As String = myTableRecord(28)
                        Dim s094 As String = myTableRecord(38)
                        Dim s095 As String = myTableRecord(48)
                        Dim s096 As String = myTableRecord(58)

                        ' Field 10 (J0019), taken from the last column position of each ten-slot
                        ' block.
                        Dim s101 As String = myTableRecord(9)
                        Dim s102 As String = myTableRecord(19)
                        Dim s103 As String = myTableRecord(29)
                        Dim s104 As String = myTableRecord(39)
                        Dim s105 As String = myTableRecord(49)
                        Dim s106 As String = myTableRecord(59)

                        'ΦFPD件数の集計
                        OUTCNT = OUTCNT + 1

                        '------------------------------------------------------------------
                        '   ＦＰＤファイルレコード情報新規追加
                        '------------------------------------------------------------------
                        ReDim Preserve JISYFDW(200, OUTCNT)

                        ' OUTCNT has already been raised and the array resized, so this record
                        ' fills column OUTCNT. If any conversion below throws, that column stays
                        ' counted but is only partly filled. Row 0 is the last two digits of
                        ' NENDO's year. Date.Parse receives the reader value as text, so it
                        ' depends on the current culture reading back its own date format.
                        JISYFDW(0, OUTCNT) = Date.Parse(.Item("tb1_NENDO")).ToString("yy")
                        ' Row 1 is TCD in at least two digits, for example 5 becomes "05". The
                        ' "00" pattern pads but never truncates, so 100 stays "100".
                        JISYFDW(1, OUTCNT) = Val(.Item("tb1_TCD")).ToString("00")
                        ' Row 2 is HCD padded to three digits, so 12 becomes "012".
                        JISYFDW(2, OUTCNT) = Val(.Item("tb1_HCD")).ToString("000")
                        ' Row 3 is the constant "02" for every record built by this method.
                        JISYFDW(3, OUTCNT) = "02"           'データ種類
                        ' Row 4 is the run date as six digits, yyMMdd. The same data exported on
                        ' different days therefore differs in this field.
                        JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                        ' Row 5 is the DIV that 保険者マスタ holds for this HCD and TCD, fetched through
                        ' Refer2. Val followed by the "0" pattern turns "3" into "3", and turns a
                        ' non-numeric result into "0".
                        JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & .Item("tb1_HCD") & " and TCD=" & .Item("tb1_TCD"))).ToString("0")
                        ' Row 6 is an 84-space filler. Rows 7 to 46, 54 to 76 and 140 to 200 of
                        ' the column are not assigned by this method.
                        JISYFDW(6, OUTCNT) = Space(84)

                        ' Row 47 is the DIV 8 J0001 label, padded on the right with spaces until
                        ' LenB reports 10. A value that already reaches 10 is left as it is, not
                        ' cut. Rows 48 to 53 hold the DIV 9 to 14 labels in the same form.
                        JISYFDW(47, OUTCNT) = If(LenB(.Item("tb1_J0001")) < 10, .Item("tb1_J0001") & Space(10 - LenB(.Item("tb1_J0001"))), .Item("tb1_J0001"))
                        ' Each amount becomes a sign character, "0" for zero or positive and "-"
                        ' for negative, followed by the absolute value in 12 digits. For example,
                        ' 1234 becomes "0000000001234" and −56 becomes "-000000000056". Any
                        ' fraction is rounded to a whole number by the digit pattern. Values of
                        ' 10^12 or more produce more than 12 digits, which widens the field. Rows
                        ' 77 to 85 hold J0011 to J0019 of DIV 8.
                        JISYFDW(77, OUTCNT) = If(.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0011"))).ToString("000000000000"))
                        JISYFDW(78, OUTCNT) = If(.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0012"))).ToString("000000000000"))
                        JISYFDW(79, OUTCNT) = If(.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0013"))).ToString("000000000000"))
                        JISYFDW(80, OUTCNT) = If(.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0014"))).ToString("000000000000"))
                        JISYFDW(81, OUTCNT) = If(.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0015"))).ToString("000000000000"))
                        JISYFDW(82, OUTCNT) = If(.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0016"))).ToString("000000000000"))
                        ' J0017 is scaled by 100000 before formatting, which keeps five decimal
                        ' places as whole digits. For example, 0.12345 becomes "0000000012345" and
                        ' −0.5 becomes "-000000050000".
                        JISYFDW(83, OUTCNT) = If(.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                        JISYFDW(84, OUTCNT) = If(.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0018"))).ToString("000000000000"))
                        JISYFDW(85, OUTCNT) = If(.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(.Item("tb1_J0019"))).ToString("000000000000"))


                        ' This starts the DIV 9 block: row 48 holds the label and rows 86 to 94
                        ' the nine amounts. Each division's amounts start at 77 + 9 × (DIV − 8),
                        ' so DIV 11 starts at 77 + 27 = 104. Here CDbl chooses the sign, while
                        ' Decimal.Parse and Math.Abs produce the digits.
                        JISYFDW(48, OUTCNT) = If(LenB(s011) < 10, s011 & Space(10 - LenB(s011)), s011)
                        ' When the joined row was missing, s021 still holds its start value "0",
                        ' so this field comes out as "0000000000000".
                        JISYFDW(86, OUTCNT) = If(CDbl(s021) >= 0, "0" & Math.Abs(Decimal.Parse(s021)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s021)).ToString("000000000000"))
                        JISYFDW(87, OUTCNT) = If(CDbl(s031) >= 0, "0" & Math.Abs(Decimal.Parse(s031)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s031)).ToString("000000000000"))
                        JISYFDW(88, OUTCNT) = If(CDbl(s041) >= 0, "0" & Math.Abs(Decimal.Parse(s041)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s041)).ToString("000000000000"))
                        JISYFDW(89, OUTCNT) = If(CDbl(s051) >= 0, "0" & Math.Abs(Decimal.Parse(s051)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s051)).ToString("000000000000"))
                        JISYFDW(90, OUTCNT) = If(CDbl(s061) >= 0, "0" & Math.Abs(Decimal.Parse(s061)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s061)).ToString("000000000000"))
                        JISYFDW(91, OUTCNT) = If(CDbl(s071) >= 0, "0" & Math.Abs(Decimal.Parse(s071)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s071)).ToString("000000000000"))
                        ' s081 * 100000 multiplies a String under Option Strict Off, giving a
                        ' number that is converted back to text for Decimal.Parse. The scaling
                        ' matches the DIV 8 J0017 field.
                        JISYFDW(92, OUTCNT) = If(CDbl(s081) >= 0, "0" & Math.Abs(Decimal.Parse(s081 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s081 * 100000)).ToString("000000000000"))
                        JISYFDW(93, OUTCNT) = If(CDbl(s091) >= 0, "0" & Math.Abs(Decimal.Parse(s091)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s091)).ToString("000000000000"))
                        JISYFDW(94, OUTCNT) = If(CDbl(s101) >= 0, "0" & Math.Abs(Decimal.Parse(s101)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s101)).ToString("000000000000"))

                        ' DIV 10 block: row 49 holds the label and rows 95 to 103 the amounts,
                        ' with J0017 scaled in row 101.
                        JISYFDW(49, OUTCNT) = If(LenB(s012) < 10, s012 & Space(10 - LenB(s012)), s012)
                        JISYFDW(95, OUTCNT) = If(CDbl(s022) >= 0, "0" & Math.Abs(Decimal.Parse(s022)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s022)).ToString("000000000000"))
                        JISYFDW(96, OUTCNT) = If(CDbl(s032) >= 0, "0" & Math.Abs(Decimal.Parse(s032)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s032)).ToString("000000000000"))
                        JISYFDW(97, OUTCNT) = If(CDbl(s042) >= 0, "0" & Math.Abs(Decimal.Parse(s042)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s042)).ToString("000000000000"))
                        JISYFDW(98, OUTCNT) = If(CDbl(s052) >= 0, "0" & Math.Abs(Decimal.Parse(s052)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s052)).ToString("000000000000"))
                        JISYFDW(99, OUTCNT) = If(CDbl(s062) >= 0, "0" & Math.Abs(Decimal.Parse(s062)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s062)).ToString("000000000000"))
                        JISYFDW(100, OUTCNT) = If(CDbl(s072) >= 0, "0" & Math.Abs(Decimal.Parse(s072)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s072)).ToString("000000000000"))
                        JISYFDW(101, OUTCNT) = If(CDbl(s082) >= 0, "0" & Math.Abs(Decimal.Parse(s082 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s082 * 100000)).ToString("000000000000"))
                        JISYFDW(102, OUTCNT) = If(CDbl(s092) >= 0, "0" & Math.Abs(Decimal.Parse(s092)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s092)).ToString("000000000000"))
                        JISYFDW(103, OUTCNT) = If(CDbl(s102) >= 0, "0" & Math.Abs(Decimal.Parse(s102)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s102)).ToString("000000000000"))

                        ' DIV 11 block: row 50 holds the label and rows 104 to 112 the amounts,
                        ' with J0017 scaled in row 110.
                        JISYFDW(50, OUTCNT) = If(LenB(s013) < 10, s013 & Space(10 - LenB(s013)), s013)
                        JISYFDW(104, OUTCNT) = If(CDbl(s023) >= 0, "0" & Math.Abs(Decimal.Parse(s023)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s023)).ToString("000000000000"))
                        JISYFDW(105, OUTCNT) = If(CDbl(s033) >= 0, "0" & Math.Abs(Decimal.Parse(s033)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s033)).ToString("000000000000"))
                        JISYFDW(106, OUTCNT) = If(CDbl(s043) >= 0, "0" & Math.Abs(Decimal.Parse(s043)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s043)).ToString("000000000000"))
                        JISYFDW(107, OUTCNT) = If(CDbl(s053) >= 0, "0" & Math.Abs(Decimal.Parse(s053)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s053)).ToString("000000000000"))
                        JISYFDW(108, OUTCNT) = If(CDbl(s063) >= 0, "0" & Math.Abs(Decimal.Parse(s063)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s063)).ToString("000000000000"))
                        JISYFDW(109, OUTCNT) = If(CDbl(s073) >= 0, "0" & Math.Abs(Decimal.Parse(s073)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s073)).ToString("000000000000"))
                        JISYFDW(110, OUTCNT) = If(CDbl(s083) >= 0, "0" & Math.Abs(Decimal.Parse(s083 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s083 * 100000)).ToString("000000000000"))
                        JISYFDW(111, OUTCNT) = If(CDbl(s093) >= 0, "0" & Math.Abs(Decimal.Parse(s093)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s093)).ToString("000000000000"))
                        JISYFDW(112, OUTCNT) = If(CDbl(s103) >= 0, "0" & Math.Abs(Decimal.Parse(s103)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s103)).ToString("000000000000"))

                        ' DIV 12 block: row 51 holds the label and rows 113 to 121 the amounts,
                        ' with J0017 scaled in row 119.
                        JISYFDW(51, OUTCNT) = If(LenB(s014) < 10, s014 & Space(10 - LenB(s014)), s014)
                        JISYFDW(113, OUTCNT) = If(CDbl(s024) >= 0, "0" & Math.Abs(Decimal.Parse(s024)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s024)).ToString("000000000000"))
                        JISYFDW(114, OUTCNT) = If(CDbl(s034) >= 0, "0" & Math.Abs(Decimal.Parse(s034)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s034)).ToString("000000000000"))
                        JISYFDW(115, OUTCNT) = If(CDbl(s044) >= 0, "0" & Math.Abs(Decimal.Parse(s044)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s044)).ToString("000000000000"))
                        JISYFDW(116, OUTCNT) = If(CDbl(s054) >= 0, "0" & Math.Abs(Decimal.Parse(s054)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s054)).ToString("000000000000"))
                        JISYFDW(117, OUTCNT) = If(CDbl(s064) >= 0, "0" & Math.Abs(Decimal.Parse(s064)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s064)).ToString("000000000000"))
                        JISYFDW(118, OUTCNT) = If(CDbl(s074) >= 0, "0" & Math.Abs(Decimal.Parse(s074)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s074)).ToString("000000000000"))
                        JISYFDW(119, OUTCNT) = If(CDbl(s084) >= 0, "0" & Math.Abs(Decimal.Parse(s084 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s084 * 100000)).ToString("000000000000"))
                        JISYFDW(120, OUTCNT) = If(CDbl(s094) >= 0, "0" & Math.Abs(Decimal.Parse(s094)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s094)).ToString("000000000000"))
                        JISYFDW(121, OUTCNT) = If(CDbl(s104) >= 0, "0" & Math.Abs(Decimal.Parse(s104)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s104)).ToString("000000000000"))

                        ' DIV 13 block: row 52 holds the label and rows 122 to 130 the amounts,
                        ' with J0017 scaled in row 128.
                        JISYFDW(52, OUTCNT) = If(LenB(s015) < 10, s015 & Space(10 - LenB(s015)), s015)
                        JISYFDW(122, OUTCNT) = If(CDbl(s025) >= 0, "0" & Math.Abs(Decimal.Parse(s025)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s025)).ToString("000000000000"))
                        JISYFDW(123, OUTCNT) = If(CDbl(s035) >= 0, "0" & Math.Abs(Decimal.Parse(s035)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s035)).ToString("000000000000"))
                        JISYFDW(124, OUTCNT) = If(CDbl(s045) >= 0, "0" & Math.Abs(Decimal.Parse(s045)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s045)).ToString("000000000000"))
                        JISYFDW(125, OUTCNT) = If(CDbl(s055) >= 0, "0" & Math.Abs(Decimal.Parse(s055)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s055)).ToString("000000000000"))
                        JISYFDW(126, OUTCNT) = If(CDbl(s065) >= 0, "0" & Math.Abs(Decimal.Parse(s065)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s065)).ToString("000000000000"))
                        JISYFDW(127, OUTCNT) = If(CDbl(s075) >= 0, "0" & Math.Abs(Decimal.Parse(s075)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s075)).ToString("000000000000"))
                        JISYFDW(128, OUTCNT) = If(CDbl(s085) >= 0, "0" & Math.Abs(Decimal.Parse(s085 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s085 * 100000)).ToString("000000000000"))
                        JISYFDW(129, OUTCNT) = If(CDbl(s095) >= 0, "0" & Math.Abs(Decimal.Parse(s095)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s095)).ToString("000000000000"))
                        JISYFDW(130, OUTCNT) = If(CDbl(s105) >= 0, "0" & Math.Abs(Decimal.Parse(s105)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s105)).ToString("000000000000"))

                        ' DIV 14 block: row 53 holds the label and rows 131 to 139 the amounts,
                        ' with J0017 scaled in row 137. Row 139 is the last row this method
                        ' writes.
                        JISYFDW(53, OUTCNT) = If(LenB(s016) < 10, s016 & Space(10 - LenB(s016)), s016)
                        JISYFDW(131, OUTCNT) = If(CDbl(s026) >= 0, "0" & Math.Abs(Decimal.Parse(s026)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s026)).ToString("000000000000"))
                        JISYFDW(132, OUTCNT) = If(CDbl(s036) >= 0, "0" & Math.Abs(Decimal.Parse(s036)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s036)).ToString("000000000000"))
                        JISYFDW(133, OUTCNT) = If(CDbl(s046) >= 0, "0" & Math.Abs(Decimal.Parse(s046)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s046)).ToString("000000000000"))
                        JISYFDW(134, OUTCNT) = If(CDbl(s056) >= 0, "0" & Math.Abs(Decimal.Parse(s056)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s056)).ToString("000000000000"))
                        JISYFDW(135, OUTCNT) = If(CDbl(s066) >= 0, "0" & Math.Abs(Decimal.Parse(s066)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s066)).ToString("000000000000"))
                        JISYFDW(136, OUTCNT) = If(CDbl(s076) >= 0, "0" & Math.Abs(Decimal.Parse(s076)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s076)).ToString("000000000000"))
                        JISYFDW(137, OUTCNT) = If(CDbl(s086) >= 0, "0" & Math.Abs(Decimal.Parse(s086 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s086 * 100000)).ToString("000000000000"))
                        JISYFDW(138, OUTCNT) = If(CDbl(s096) >= 0, "0" & Math.Abs(Decimal.Parse(s096)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s096)).ToString("000000000000"))
                        ' This is the final field of the record. The loop then moves to the next
                        ' outer row, which gets its own new column.
                        JISYFDW(139, OUTCNT) = If(CDbl(s106) >= 0, "0" & Math.Abs(Decimal.Parse(s106)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s106)).ToString("000000000000"))

                    Loop
                End If
            End With

        Catch ex As Exception
            ' The new message is prefixed with the method name, and the original exception is kept
            ' as InnerException. Finally still disposes both readers before the exception leaves
            ' the method.
            Throw New Exception("DJOY070111F02 " & ex.Message, ex)
        Finally
            ' The per-row reader is disposed before the outer reader. Either one may still be
            ' Nothing, if the failure happened before it was opened.
            If mySSDataReader IsNot Nothing Then mySSDataReader.Dispose()
            '後始末
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If

        End Try

        ' Reached only when no exception occurred, whether or not any records were appended.
        DJOY070111F02 = True

        Exit Function

    End Function


End Class
