' Builds fixed-width send records and appends them to the shared JISYFDW array, one record for
' each matching year, prefecture and insurer. DJOY0804F07 first reads the DIV 28 rows of JISY09F41
' for the requested year range and prefecture, and for one insurer when an insurer number is
' given. It keeps only insurers that exist in 保険者マスタ, have J_FPD=1 in 報告マスタ and are outside codes
' 901 to 914. For each such row a second query joins the DIV 29 to 34 rows of the same key. The
' DIV 28 values and the six joined groups are then formatted into text slots of the next JISYFDW
' column. OUTCNT is shared with the rest of the class and counts the columns, so records from
' successive calls accumulate instead of replacing one another.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports System.Security.Cryptography

Partial Public Class FPDCLASSjH30



    '送信用データの作成
    Public Function DJOY0804F07(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' SR walks the DIV 28 rows, and SR2 holds the joined DIV 29 to 34 row for the current SR
        ' row; SR2 is reopened on each pass. Both start as Nothing so the Finally block can tell
        ' which of them were opened.
        Dim SR As OdbcDataReader = Nothing
        Dim SR2 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL2 As String = ""

        ' Columns are read back by their alias (tb1_...), so renaming an alias here means changing
        ' every SR(...) lookup below. J0016 is not selected for tb1, and no tb1 J0016 value is
        ' written to the record.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & " from JISY09F41 As tb1 "
        '報告が完了している保険者に限る
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are quoted as text with single quotes doubled, and the prefecture number
            ' becomes a bare number, so "013" is sent as 13. The J_FPD subquery is compared with
            ' =, which expects at most one 報告マスタ row for each TCD and HCD.
            SQL += " where " & _
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                   "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                   "  and   tb1.DIV=28 " & _
                   "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                   " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above plus an exact insurer; "005" is sent as 5, so HCD is
            ' compared with the parsed number, not the text as typed.
            SQL += " where " & _
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                   "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                   "   and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                   "   and   tb1.DIV=28 " & _
                   "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                   " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result is False only until the Try finishes. Because the Catch always rethrows, the
        ' caller gets either True or an exception and never sees False.
        DJOY0804F07 = False
        Try
            ' dbj.ExecuteSql2 returns an open reader. Zero rows means nothing is appended to
            ' JISYFDW and the method still returns True.
            SR = dbj.ExecuteSql2(SQL)
            If Not SR.HasRows Then
            Else
                ' NENDO is held as a Date and written back into SQL2 with the pattern yyyy/MM/dd,
                ' so 1 April 2019 becomes '2019/04/01'. In a .NET custom format "/" is the current
                ' culture's date separator, so the literal follows the culture the program runs
                ' under.
                Dim dtDBAvailableDate As Date
                ' Each DIV 28 row yields exactly one record, even when the joined DIV 29 to 34
                ' rows are absent.
                Do While SR.Read
                    dtDBAvailableDate = SR("tb1_NENDO")
                    SQL2 = ""
                    ' SQL2 is rebuilt from an empty string for each SR row. It selects the same
                    ' ten J columns from six copies of JISY09F41, aliased t1 to t6, with the
                    ' prefixes t1_ to t6_ that the reads below depend on.
                    SQL2 = SQL2 & "SELECT "
                    SQL2 = SQL2 & "t1.J0001 As t1_J0001"
                    SQL2 = SQL2 & ",t1.J0011 As t1_J0011"
                    SQL2 = SQL2 & ",t1.J0012 As t1_J0012"
                    SQL2 = SQL2 & ",t1.J0013 As t1_J0013"
                    SQL2 = SQL2 & ",t1.J0014 As t1_J0014"
                    SQL2 = SQL2 & ",t1.J0015 As t1_J0015"
                    SQL2 = SQL2 & ",t1.J0016 As t1_J0016"
                    SQL2 = SQL2 & ",t1.J0017 As t1_J0017"
                    SQL2 = SQL2 & ",t1.J0018 As t1_J0018"
                    SQL2 = SQL2 & ",t1.J0019 As t1_J0019"
                    SQL2 = SQL2 & ",t2.J0001 As t2_J0001"
                    SQL2 = SQL2 & ",t2.J0011 As t2_J0011"
                    SQL2 = SQL2 & ",t2.J0012 As t2_J0012"
                    SQL2 = SQL2 & ",t2.J0013 As t2_J0013"
                    SQL2 = SQL2 & ",t2.J0014 As t2_J0014"
                    SQL2 = SQL2 & ",t2.J0015 As t2_J0015"
                    SQL2 = SQL2 & ",t2.J0016 As t2_J0016"
                    SQL2 = SQL2 & ",t2.J0017 As t2_J0017"
                    SQL2 = SQL2 & ",t2.J0018 As t2_J0018"
                    SQL2 = SQL2 & ",t2.J0019 As t2_J0019"
                    SQL2 = SQL2 & ",t3.J0001 As t3_J0001"
                    SQL2 = SQL2 & ",t3.J0011 As t3_J0011"
                    SQL2 = SQL2 & ",t3.J0012 As t3_J0012"
                    SQL2 = SQL2 & ",t3.J0013 As t3_J0013"
                    SQL2 = SQL2 & ",t3.J0014 As t3_J0014"
                    SQL2 = SQL2 & ",t3.J0015 As t3_J0015"
                    SQL2 = SQL2 & ",t3.J0016 As t3_J0016"
                    SQL2 = SQL2 & ",t3.J0017 As t3_J0017"
                    SQL2 = SQL2 & ",t3.J0018 As t3_J0018"
                    SQL2 = SQL2 & ",t3.J0019 As t3_J0019"
                    SQL2 = SQL2 & ",t4.J0001 As t4_J0001"
                    SQL2 = SQL2 & ",t4.J0011 As t4_J0011"
                    SQL2 = SQL2 & ",t4.J0012 As t4_J0012"
                    SQL2 = SQL2 & ",t4.J0013 As t4_J0013"
                    SQL2 = SQL2 & ",t4.J0014 As t4_J0014"
                    SQL2 = SQL2 & ",t4.J0015 As t4_J0015"
                    SQL2 = SQL2 & ",t4.J0016 As t4_J0016"
                    SQL2 = SQL2 & ",t4.J0017 As t4_J0017"
                    SQL2 = SQL2 & ",t4.J0018 As t4_J0018"
                    SQL2 = SQL2 & ",t4.J0019 As t4_J0019"
                    SQL2 = SQL2 & ",t5.J0001 As t5_J0001"
                    SQL2 = SQL2 & ",t5.J0011 As t5_J0011"
                    SQL2 = SQL2 & ",t5.J0012 As t5_J0012"
                    SQL2 = SQL2 & ",t5.J0013 As t5_J0013"
                    SQL2 = SQL2 & ",t5.J0014 As t5_J0014"
                    SQL2 = SQL2 & ",t5.J0015 As t5_J0015"
                    SQL2 = SQL2 & ",t5.J0016 As t5_J0016"
                    SQL2 = SQL2 & ",t5.J0017 As t5_J0017"
                    SQL2 = SQL2 & ",t5.J0018 As t5_J0018"
                    SQL2 = SQL2 & ",t5.J0019 As t5_J0019"
                    SQL2 = SQL2 & ",t6.J0001 As t6_J0001"
                    SQL2 = SQL2 & ",t6.J0011 As t6_J0011"
                    SQL2 = SQL2 & ",t6.J0012 As t6_J0012"
                    SQL2 = SQL2 & ",t6.J0013 As t6_J0013"
                    SQL2 = SQL2 & ",t6.J0014 As t6_J0014"
                    SQL2 = SQL2 & ",t6.J0015 As t6_J0015"
                    SQL2 = SQL2 & ",t6.J0016 As t6_J0016"
                    SQL2 = SQL2 & ",t6.J0017 As t6_J0017"
                    SQL2 = SQL2 & ",t6.J0018 As t6_J0018"
                    SQL2 = SQL2 & ",t6.J0019 As t6_J0019"
                    SQL2 = SQL2 & " FROM "
                    SQL2 = SQL2 & "JISY09F41 As t1"
                    SQL2 = SQL2 & ",JISY09F41 As t2"
                    SQL2 = SQL2 & ",JISY09F41 As t3"
                    SQL2 = SQL2 & ",JISY09F41 As t4"
                    SQL2 = SQL2 & ",JISY09F41 As t5"
                    SQL2 = SQL2 & ",JISY09F41 As t6"
                    SQL2 = SQL2 & ""
                    SQL2 = SQL2 & " WHERE "
                    ' The six aliases are inner-joined. If any one of DIV 29 to 34 is missing for
                    ' this year, prefecture and insurer, no row comes back at all and every slot
                    ' of PDJPDJ keeps its start value ("0" for the amounts).
                    SQL2 = SQL2 & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND "
                    SQL2 = SQL2 & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND "
                    SQL2 = SQL2 & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND "
                    SQL2 = SQL2 & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND "
                    SQL2 = SQL2 & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND "


                    ' The key is taken from the current SR row. TCD and HCD are pasted in
                    ' unquoted, as the reader returned them.
                    SQL2 = SQL2 & " " & _
                            "t1.NENDO='" & dtDBAvailableDate.ToString("yyyy/MM/dd") & "'" & _
                            " AND t1.TCD=" & SR("tb1_TCD") & " AND t1.HCD=" & SR("tb1_HCD")

                    ' The database evaluates 01+28 and the other sums, so t1 to t6 match DIV 29 to
                    ' 34 in that order; t1 is DIV 29, not the DIV 28 row SR is on.
                    SQL2 = SQL2 & " AND t1.DIV=01+28" &
                            " AND t2.DIV=02+28" &
                            " AND t3.DIV=03+28" &
                            " AND t4.DIV=04+28" &
                            " AND t5.DIV=05+28" &
                            " AND t6.DIV=06+28"

                    ' The reader from the previous SR row is released before the next query
                    ' replaces it. The last one is released in Finally.
                    If SR2 IsNot Nothing Then SR2.Dispose()
                    SR2 = dbj.ExecuteSql2(SQL2)
                    ' Sixty-one slots, ten for each alias: alias tn occupies indexes 10*(n-1) to
                    ' 10*(n-1)+9, in the order J0001, then J0011 to J0019. For example, t4's J0018
                    ' lands at 30+8=38. Index 60 is not used.
                    Dim PDJPDJ(60) As String ' ＪＩＳＹ１系
                    ' Only offsets 1 to 5, 8 and 9 of each block (J0011 to J0015, J0018, J0019)
                    ' start as "0". Offsets 0, 6 and 7 (J0001, J0016, J0017) start as Nothing. The
                    ' array is declared inside the loop, so every SR row gets a fresh one and
                    ' values from one insurer do not carry into the next record.
                    For Each k As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        PDJPDJ(k) = "0"
                    Next
                    ' Only the first joined row is used, and any further rows are ignored. Each
                    ' non-null column overwrites its slot, and a null column keeps the slot's
                    ' start value.
                    If Not SR2.HasRows Then
                    Else
                        SR2.Read()
                        If Not IsDBNull(SR2("t1_J0001")) Then PDJPDJ(0) = SR2("t1_J0001")
                        If Not IsDBNull(SR2("t1_J0011")) Then PDJPDJ(1) = SR2("t1_J0011")
                        If Not IsDBNull(SR2("t1_J0012")) Then PDJPDJ(2) = SR2("t1_J0012")
                        If Not IsDBNull(SR2("t1_J0013")) Then PDJPDJ(3) = SR2("t1_J0013")
                        If Not IsDBNull(SR2("t1_J0014")) Then PDJPDJ(4) = SR2("t1_J0014")
                        If Not IsDBNull(SR2("t1_J0015")) Then PDJPDJ(5) = SR2("t1_J0015")
                        If Not IsDBNull(SR2("t1_J0016")) Then PDJPDJ(6) = SR2("t1_J0016")
                        If Not IsDBNull(SR2("t1_J0017")) Then PDJPDJ(7) = SR2("t1_J0017")
                        If Not IsDBNull(SR2("t1_J0018")) Then PDJPDJ(8) = SR2("t1_J0018")
                        If Not IsDBNull(SR2("t1_J0019")) Then PDJPDJ(9) = SR2("t1_J0019")
                        If Not IsDBNull(SR2("t2_J0001")) Then PDJPDJ(10) = SR2("t2_J0001")
                        If Not IsDBNull(SR2("t2_J0011")) Then PDJPDJ(11) = SR2("t2_J0011")
                        If Not IsDBNull(SR2("t2_J0012")) Then PDJPDJ(12) = SR2("t2_J0012")
                        If Not IsDBNull(SR2("t2_J0013")) Then PDJPDJ(13) = SR2("t2_J0013")
                        If Not IsDBNull(SR2("t2_J0014")) Then PDJPDJ(14) = SR2("t2_J0014")
                        If Not IsDBNull(SR2("t2_J0015")) Then PDJPDJ(15) = SR2("t2_J0015")
                        If Not IsDBNull(SR2("t2_J0016")) Then PDJPDJ(16) = SR2("t2_J0016")
                        If Not IsDBNull(SR2("t2_J0017")) Then PDJPDJ(17) = SR2("t2_J0017")
                        If Not IsDBNull(SR2("t2_J0018")) Then PDJPDJ(18) = SR2("t2_J0018")
                        If Not IsDBNull(SR2("t2_J0019")) Then PDJPDJ(19) = SR2("t2_J0019")
                        If Not IsDBNull(SR2("t3_J0001")) Then PDJPDJ(20) = SR2("t3_J0001")
                        If Not IsDBNull(SR2("t3_J0011")) Then PDJPDJ(21) = SR2("t3_J0011")
                        If Not IsDBNull(SR2("t3_J0012")) Then PDJPDJ(22) = SR2("t3_J0012")
                        If Not IsDBNull(SR2("t3_J0013")) Then PDJPDJ(23) = SR2("t3_J0013")
                        If Not IsDBNull(SR2("t3_J0014")) Then PDJPDJ(24) = SR2("t3_J0014")
                        If Not IsDBNull(SR2("t3_J0015")) Then PDJPDJ(25) = SR2("t3_J0015")
                        If Not IsDBNull(SR2("t3_J0016")) Then PDJPDJ(26) = SR2("t3_J0016")
                        If Not IsDBNull(SR2("t3_J0017")) Then PDJPDJ(27) = SR2("t3_J0017")
                        If Not IsDBNull(SR2("t3_J0018")) Then PDJPDJ(28) = SR2("t3_J0018")
                        If Not IsDBNull(SR2("t3_J0019")) Then PDJPDJ(29) = SR2("t3_J0019")
                        If Not IsDBNull(SR2("t4_J0001")) Then PDJPDJ(30) = SR2("t4_J0001")
                        If Not IsDBNull(SR2("t4_J0011")) Then PDJPDJ(31) = SR2("t4_J0011")
                        If Not IsDBNull(SR2("t4_J0012")) Then PDJPDJ(32) = SR2("t4_J0012")
                        If Not IsDBNull(SR2("t4_J0013")) Then PDJPDJ(33) = SR2("t4_J0013")
                        If Not IsDBNull(SR2("t4_J0014")) Then PDJPDJ(34) = SR2("t4_J0014")
                        If Not IsDBNull(SR2("t4_J0015")) Then PDJPDJ(35) = SR2("t4_J0015")
                        If Not IsDBNull(SR2("t4_J0016")) Then PDJPDJ(36) = SR2("t4_J0016")
                        If Not IsDBNull(SR2("t4_J0017")) Then PDJPDJ(37) = SR2("t4_J0017")
                        If Not IsDBNull(SR2("t4_J0018")) Then PDJPDJ(38) = SR2("t4_J0018")
                        If Not IsDBNull(SR2("t4_J0019")) Then PDJPDJ(39) = SR2("t4_J0019")
                        If Not IsDBNull(SR2("t5_J0001")) Then PDJPDJ(40) = SR2("t5_J0001")
                        If Not IsDBNull(SR2("t5_J0011")) Then PDJPDJ(41) = SR2("t5_J0011")
                        If Not IsDBNull(SR2("t5_J0012")) Then PDJPDJ(42) = SR2("t5_J0012")
                        If Not IsDBNull(SR2("t5_J0013")) Then PDJPDJ(43) = SR2("t5_J0013")
                        If Not IsDBNull(SR2("t5_J0014")) Then PDJPDJ(44) = SR2("t5_J0014")
                        If Not IsDBNull(SR2("t5_J0015")) Then PDJPDJ(45) = SR2("t5_J0015")
                        If Not IsDBNull(SR2("t5_J0016")) Then PDJPDJ(46) = SR2("t5_J0016")
                        If Not IsDBNull(SR2("t5_J0017")) Then PDJPDJ(47) = SR2("t5_J0017")
                        If Not IsDBNull(SR2("t5_J0018")) Then PDJPDJ(48) = SR2("t5_J0018")
                        If Not IsDBNull(SR2("t5_J0019")) Then PDJPDJ(49) = SR2("t5_J0019")
                        If Not IsDBNull(SR2("t6_J0001")) Then PDJPDJ(50) = SR2("t6_J0001")
                        If Not IsDBNull(SR2("t6_J0011")) Then PDJPDJ(51) = SR2("t6_J0011")
                        If Not IsDBNull(SR2("t6_J0012")) Then PDJPDJ(52) = SR2("t6_J0012")
                        If Not IsDBNull(SR2("t6_J0013")) Then PDJPDJ(53) = SR2("t6_J0013")
                        If Not IsDBNull(SR2("t6_J0014")) Then PDJPDJ(54) = SR2("t6_J0014")
                        If Not IsDBNull(SR2("t6_J0015")) Then PDJPDJ(55) = SR2("t6_J0015")
                        If Not IsDBNull(SR2("t6_J0016")) Then PDJPDJ(56) = SR2("t6_J0016")
                        If Not IsDBNull(SR2("t6_J0017")) Then PDJPDJ(57) = SR2("t6_J0017")
                        If Not IsDBNull(SR2("t6_J0018")) Then PDJPDJ(58) = SR2("t6_J0018")
                        If Not IsDBNull(SR2("t6_J0019")) Then PDJPDJ(59) = SR2("t6_J0019")
                    End If
                    ' The PDJ variables regroup the slots by column. PDJ1 is J0001, PDJ2 to PDJ6
                    ' are J0011 to J0015, PDJ7 is J0016, PDJ8 is J0017, PDJ9 is J0018 and PDJ10 is
                    ' J0019. The suffix t1 to t6 names the alias, and so DIV 29 to 34.
                    Dim PDJ1t1 As String = PDJPDJ(0)
                    Dim PDJ1t2 As String = PDJPDJ(10)
                    Dim PDJ1t3 As String = PDJPDJ(20)
                    Dim PDJ1t4 As String = PDJPDJ(30)
                    Dim PDJ1t5 As String = PDJPDJ(40)
                    Dim PDJ1t6 As String = PDJPDJ(50)

                    Dim PDJ2t1 As String = PDJPDJ(1)
                    Dim PDJ2t2 As String = PDJPDJ(11)
                    Dim PDJ2t3 As String = PDJPDJ(21)
                    Dim PDJ2t4 As String = PDJPDJ(31)
                    Dim PDJ2t5 As String = PDJPDJ(41)
                    Dim PDJ2t6 As String = PDJPDJ(51)

                    Dim PDJ3t1 As String = PDJPDJ(2)
                    Dim PDJ3t2 As String = PDJPDJ(12)
                    Dim PDJ3t3 As String = PDJPDJ(22)
                    Dim PDJ3t4 As String = PDJPDJ(32)
                    Dim PDJ3t5 As String = PDJPDJ(42)
                    Dim PDJ3t6 As String = PDJPDJ(52)

                    Dim PDJ4t1 As String = PDJPDJ(3)
                    Dim PDJ4t2 As String = PDJPDJ(13)
                    Dim PDJ4t3 As String = PDJPDJ(23)
                    Dim PDJ4t4 As String = PDJPDJ(33)
                    Dim PDJ4t5 As String = PDJPDJ(43)
                    Dim PDJ4t6 As String = PDJPDJ(53)

                    Dim PDJ5t1 As String = PDJPDJ(4)
                    Dim PDJ5t2 As String = PDJPDJ(14)
                    Dim PDJ5t3 As String = PDJPDJ(24)
                    Dim PDJ5t4 As String = PDJPDJ(34)
                    Dim PDJ5t5 As String = PDJPDJ(44)
                    Dim PDJ5t6 As String = PDJPDJ(54)

                    Dim PDJ6t1 As String = PDJPDJ(5)
                    Dim PDJ6t2 As String = PDJPDJ(15)
                    Dim PDJ6t3 As String = PDJPDJ(25)
                    Dim PDJ6t4 As String = PDJPDJ(35)
                    Dim PDJ6t5 As String = PDJPDJ(45)
                    Dim PDJ6t6 As String = PDJPDJ(55)

                    Dim PDJ7t1 As String = PDJPDJ(6)
                    Dim PDJ7t2 As String = PDJPDJ(16)
                    Dim PDJ7t3 As String = PDJPDJ(26)
                    Dim PDJ7t4 As String = PDJPDJ(36)
                    Dim PDJ7t5 As String = PDJPDJ(46)
                    Dim PDJ7t6 As String = PDJPDJ(56)

                    Dim PDJ8t1 As String = PDJPDJ(7)
                    Dim PDJ8t2 As String = PDJPDJ(17)
                    Dim PDJ8t3 As String = PDJPDJ(27)
                    Dim PDJ8t4 As String = PDJPDJ(37)
                    Dim PDJ8t5 As String = PDJPDJ(47)
                    Dim PDJ8t6 As String = PDJPDJ(57)

                    Dim PDJ9t1 As String = PDJPDJ(8)
                    Dim PDJ9t2 As String = PDJPDJ(18)
                    Dim PDJ9t3 As String = PDJPDJ(28)
                    Dim PDJ9t4 As String = PDJPDJ(38)
                    Dim PDJ9t5 As String = PDJPDJ(48)
                    Dim PDJ9t6 As String = PDJPDJ(58)

                    Dim PDJ10t1 As String = PDJPDJ(9)
                    Dim PDJ10t2 As String = PDJPDJ(19)
                    Dim PDJ10t3 As String = PDJPDJ(29)
                    Dim PDJ10t4 As String = PDJPDJ(39)
                    Dim PDJ10t5 As String = PDJPDJ(49)
                    Dim PDJ10t6 As String = PDJPDJ(59)


                    ' OUTCNT is raised first, so this record goes in the column after the one
                    ' OUTCNT pointed to on entry. ReDim Preserve can only grow the last dimension,
                    ' which is why the record index is the second subscript and the 201 field
                    ' slots (0 to 200) are the first.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Header slots: the two-digit year from NENDO (2019/04/01 gives "19"), the
                    ' prefecture padded to two digits (1 gives "01"), the insurer padded to three
                    ' digits (5 gives "005"), the constant "07", and today's date as yyMMdd. Val
                    ' turns "013" into 13 before padding.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(SR("tb1_NENDO")).ToString("yy") '年度
                    JISYFDW(1, OUTCNT) = Val(SR("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(SR("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "07"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '報告日
                    ' Slot 5 is this insurer's DIV from 保険者マスタ, fetched through Refer2 and
                    ' formatted without padding. Val turns text with no leading number into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SR("tb1_HCD") & " and TCD=" & SR("tb1_TCD"))).ToString("0")
                    ' Slot 6 is 84 spaces of filler.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Slot 47 is the DIV 28 J0001 text, padded on the right with spaces until LenB
                    ' reaches 10. A value whose LenB is already 10 or more is kept as it is, not
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(SR("tb1_J0001")) < 10, SR("tb1_J0001") & Space(10 - LenB(SR("tb1_J0001"))), SR("tb1_J0001"))
                    ' Each amount becomes a sign character and twelve digits: "0" for zero or
                    ' positive, "-" for negative, then the zero-padded absolute value. For
                    ' example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' format has no decimal places, so any fraction is rounded to a whole number.
                    ' DIV 28 amounts fill slots 77 to 84.
                    JISYFDW(77, OUTCNT) = If(SR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(SR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(SR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(SR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(SR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as digits: 0.12345 becomes 12345 and is written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(SR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(SR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(SR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(SR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SR("tb1_J0019"))).ToString("000000000000"))

                    ' PDJ1t1、PDJ1t2、PDJ1t3、PDJ1t4、PDJ1t5、PDJ1t6
                    JISYFDW(48, OUTCNT) = If(LenB(PDJ1t1) < 10, PDJ1t1 & Space(10 - LenB(PDJ1t1)), PDJ1t1)
                    ' A slot not filled, because no joined row came back or a column was null, is
                    ' still "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(PDJ2t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ2t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ2t1)).ToString("000000000000"))
                    ' The comparison with 0 converts the string slot to a number for the sign
                    ' test, and Decimal.Parse reads the same text for the digits.
                    JISYFDW(86, OUTCNT) = If(PDJ3t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ3t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ3t1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(PDJ4t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ4t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ4t1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(PDJ5t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ5t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ5t1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(PDJ6t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ6t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ6t1)).ToString("000000000000"))
                    ' As for DIV 28, J0017 (PDJ8) is scaled by 100000 here. Multiplying the string
                    ' slot yields a number whose text Decimal.Parse then reads back.
                    JISYFDW(90, OUTCNT) = If(PDJ8t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ8t1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ8t1 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(PDJ9t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ9t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ9t1)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(PDJ10t1 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ10t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ10t1)).ToString("000000000000"))
                    ' Group tn (DIV 28+n) writes J0001 to slot 47+n and its eight amounts to slots
                    ' 85+8*(n-1) through 92+8*(n-1), in the order J0011 to J0015, J0017, J0018,
                    ' J0019. Here t2 (DIV 30) uses slot 49 and slots 93 to 100. J0016 is read into
                    ' PDJ7 but is not written to any slot.
                    JISYFDW(49, OUTCNT) = If(LenB(PDJ1t2) < 10, PDJ1t2 & Space(10 - LenB(PDJ1t2)), PDJ1t2)
                    JISYFDW(93, OUTCNT) = If(PDJ2t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ2t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ2t2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(PDJ3t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ3t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ3t2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(PDJ4t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ4t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ4t2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(PDJ5t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ5t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ5t2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(PDJ6t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ6t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ6t2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(PDJ8t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ8t2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ8t2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(PDJ9t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ9t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ9t2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(PDJ10t2 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ10t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ10t2)).ToString("000000000000"))
                    ' t3, DIV 31: J0001 in slot 50, amounts in slots 101 to 108, with slot 106
                    ' carrying J0017 times 100000.
                    JISYFDW(50, OUTCNT) = If(LenB(PDJ1t3) < 10, PDJ1t3 & Space(10 - LenB(PDJ1t3)), PDJ1t3)
                    JISYFDW(101, OUTCNT) = If(PDJ2t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ2t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ2t3)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(PDJ3t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ3t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ3t3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(PDJ4t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ4t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ4t3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(PDJ5t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ5t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ5t3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(PDJ6t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ6t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ6t3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(PDJ8t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ8t3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ8t3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(PDJ9t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ9t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ9t3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(PDJ10t3 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ10t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ10t3)).ToString("000000000000"))
                    ' t4, DIV 32: J0001 in slot 51, amounts in slots 109 to 116, with slot 114
                    ' carrying J0017 times 100000.
                    JISYFDW(51, OUTCNT) = If(LenB(PDJ1t4) < 10, PDJ1t4 & Space(10 - LenB(PDJ1t4)), PDJ1t4)
                    JISYFDW(109, OUTCNT) = If(PDJ2t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ2t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ2t4)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(PDJ3t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ3t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ3t4)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(PDJ4t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ4t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ4t4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(PDJ5t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ5t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ5t4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(PDJ6t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ6t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ6t4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(PDJ8t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ8t4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ8t4 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(PDJ9t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ9t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ9t4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(PDJ10t4 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ10t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ10t4)).ToString("000000000000"))
                    ' t5, DIV 33: J0001 in slot 52, amounts in slots 117 to 124, with slot 122
                    ' carrying J0017 times 100000.
                    JISYFDW(52, OUTCNT) = If(LenB(PDJ1t5) < 10, PDJ1t5 & Space(10 - LenB(PDJ1t5)), PDJ1t5)
                    JISYFDW(117, OUTCNT) = If(PDJ2t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ2t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ2t5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(PDJ3t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ3t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ3t5)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(PDJ4t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ4t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ4t5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(PDJ5t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ5t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ5t5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(PDJ6t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ6t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ6t5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(PDJ8t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ8t5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ8t5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(PDJ9t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ9t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ9t5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(PDJ10t5 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ10t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ10t5)).ToString("000000000000"))
                    ' t6, DIV 34: J0001 in slot 53, amounts in slots 125 to 132, with slot 130
                    ' carrying J0017 times 100000.
                    JISYFDW(53, OUTCNT) = If(LenB(PDJ1t6) < 10, PDJ1t6 & Space(10 - LenB(PDJ1t6)), PDJ1t6)
                    JISYFDW(125, OUTCNT) = If(PDJ2t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ2t6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ2t6)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(PDJ3t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ3t6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ3t6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(PDJ4t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ4t6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ4t6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(PDJ5t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ5t6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ5t6)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(PDJ6t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ6t6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ6t6)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(PDJ8t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ8t6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ8t6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(PDJ9t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ9t6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ9t6)).ToString("000000000000"))
                    ' Slot 132 ends the record. The loop then reads the next DIV 28 row and fills
                    ' the next column.
                    JISYFDW(132, OUTCNT) = If(PDJ10t6 >= 0, "0" & Math.Abs(Decimal.Parse(PDJ10t6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(PDJ10t6)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception

            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Records appended before the failure stay in JISYFDW. Because
            ' OUTCNT and ReDim run before formatting, a record that fails partway stays counted
            ' with only some slots filled.
            Throw New Exception("DJOY0804F07 " & ex.Message, ex)
        Finally
            ' The readers are disposed whether the loop finished or threw. SR2 is still Nothing if
            ' no row reached the second query.
            If SR2 IsNot Nothing Then SR2.Dispose()
            If Not SR Is Nothing Then SR.Dispose()  '追加 06.6.22
        End Try
        ' Reached only when the Try completed without an exception.
        DJOY0804F07 = True
    End Function

End Class
