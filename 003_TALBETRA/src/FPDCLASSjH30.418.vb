' Builds fixed-layout output records for one prefecture's qualifying insurers over a span of
' years, one record per matching base row. The method queries the base rows (DIV 23) of
' JISY08KF711 and, for each one, runs a second query that joins the six rows with DIV 24 to 29
' that share its NENDO, TCD, HCD and KBN. The values are staged in a 60-slot array and then
' written into the class-level two-dimensional array JISYFDW as zero-padded, sign-prefixed text
' fields. Each record goes into a new column at index OUTCNT, so repeated calls keep appending to
' the same shared buffer.
Imports System.Web
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching base row has been appended to JISYFDW; any failure is
    ''' rethrown as an exception rather than returned as False. The year bounds are compared as
    ''' quoted text, the prefecture and insurer numbers are reduced with Val, and an empty insurer
    ''' number widens the search to every insurer in the prefecture.
    ''' </summary>
    Public Function DJOY070112F05(g開始年度 As String, g終了年度 As String, gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The outer reader stays open for the whole loop because each of its rows drives a second
        ' query and also supplies the base fields of the record.
        Dim dbREADtr1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The inner reader is reopened once per outer row; the previous one is disposed first, and
        ' Finally disposes the last one.
        Dim dbREADtr2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' SQL holds the base-row query; SQL2 is rebuilt for every outer row from that row's key
        ' values.
        Dim SQL As String = ""
        Dim SQL2 As String = ""


        'J_FPDオプションチェック　W0 .And. SETCTXG = "1"	&& JPUBLIC(R)
        SQL = "Select "
        ' J0001 is later padded as text to 10 characters, while J0011 to J0019 are compared with
        ' zero and parsed as Decimal, so these columns must hold values that convert that way.
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0016 As tb1_J0016"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        ' KBN is selected because SQL2 uses tb1_KBN to pin the joined rows to the same key as the
        ' base row.
        SQL = SQL & ", tb1.KBN  As tb1_KBN "
        SQL = SQL & " from JISY08KF711 As tb1 "
        ' An empty insurer number drops the HCD filter and returns every insurer of the
        ' prefecture; Nothing takes this branch too, because VB string comparison treats Nothing
        ' as equal to "".
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year range is a BETWEEN on quoted values with single quotes doubled. TCD goes
            ' through Val, so "13" and "013" both give 13 and non-numeric text gives 0. DIV=23
            ' selects the base rows. The insurer must exist in 保険者マスタ and have J_FPD equal to 1 in
            ' 報告マスタ, and HCD values 901 to 914 are excluded.
            SQL = SQL & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                        " and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                        " and  " & " tb1.DIV=23" &
                        " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                        " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                        " and  " & " HCD=tb1.HCD)=1 and " &
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                        " and  " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' The same filter as the other branch, narrowed to one insurer: HCD is compared with
            ' Val of the argument, so "0123" matches HCD 123.
            SQL = SQL & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                        " and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " &
                        " and  " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " &
                        " and  " & " tb1.DIV=23" &
                        " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                        " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                        " and  " & " HCD=tb1.HCD)=1 and " &
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                        " and  " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' This False is never seen by the caller, because every failure leaves through the rethrow
        ' in Catch; a normal finish overwrites it with True.
        DJOY070112F05 = False
        Try

            ' The base rows are read forward only, one at a time, and each row is turned into one
            ' output record before the next Read.
            dbREADtr1 = dbj.ExecuteSql2(SQL)
            ' When no base row matches, nothing is appended, OUTCNT is unchanged and the method
            ' still returns True.
            If dbREADtr1.HasRows Then
                Do While dbREADtr1.Read()
                    ' NENDO is converted to DateTime so SQL2 can match it as a "yyyy/MM/dd"
                    ' literal; a value that is not a date throws here and is rewrapped by Catch.
                    Dim t_NENDO As DateTime = CType(dbREADtr1("tb1_NENDO"), DateTime)
                    ' SQL2 is reset on every iteration so the previous row's key does not carry
                    ' into this query.
                    SQL2 = ""
                    ' The 60 columns come in 6 blocks of 10, one per alias t1 to t6, each in the
                    ' order J0001, J0011 to J0019; the T indexes below rely on exactly this order.
                    SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table let one result row carry six sibling rows side
                    ' by side.
                    SQL2 = SQL2 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' Every alias must share NENDO, TCD, HCD and KBN with t1, and t1 is pinned to
                    ' the outer row's key. The TCD and HCD values are inserted unquoted and KBN is
                    ' quoted.
                    SQL2 = SQL2 &
                            " WHERE " &
                            "t1.NENDO = t2.NENDO AND " &
                            "t1.TCD   = t2.TCD AND " &
                            "t1.HCD   = t2.HCD AND " &
                            "t1.KBN = t2.KBN AND " &
                            "t1.NENDO = t3.NENDO AND " &
                            "t1.TCD   = t3.TCD AND " &
                            "t1.HCD   = t3.HCD AND " &
                            "t1.KBN = t3.KBN AND " &
                            "t1.NENDO = t4.NENDO AND " &
                            "t1.TCD   = t4.TCD AND " &
                            "t1.HCD   = t4.HCD AND " &
                            "t1.KBN = t4.KBN AND " &
                            "t1.NENDO = t5.NENDO AND " &
                            "t1.TCD   = t5.TCD AND " &
                            "t1.HCD   = t5.HCD AND " &
                            "t1.KBN = t5.KBN AND " &
                            "t1.NENDO = t6.NENDO AND " &
                            "t1.TCD   = t6.TCD AND " &
                            "t1.HCD   = t6.HCD AND " &
                            "t1.KBN = t6.KBN AND " &
                             " t1.NENDO='" & t_NENDO.ToString("yyyy/MM/dd") & "' AND " &
                             "t1.TCD=" & dbREADtr1("tb1_TCD") & " AND " &
                             "t1.HCD=" & dbREADtr1("tb1_HCD") & " AND " &
                             "t1.KBN   = '" & dbREADtr1("tb1_KBN") & "'"
                    ' SQL evaluates 01+23 as 24, so t1 to t6 pick DIV 24 through 29. Because this
                    ' is an inner join, a single missing DIV row makes the query return nothing,
                    ' and then all six blocks keep their defaults.
                    SQL2 = SQL2 & " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23 AND t6.DIV=06+23"

                    ' The reader from the previous outer row is disposed before a new one is
                    ' assigned to the same variable.
                    If dbREADtr2 IsNot Nothing Then dbREADtr2.Dispose()
                    dbREADtr2 = dbj.ExecuteSql2(SQL2)
                    ' T(60) has indexes 0 to 60 and index 60 is never used. Alias n occupies slots
                    ' (n-1)*10 to (n-1)*10+9, with its J0001 value first.
                    Dim T(60) As String
                    ' Only the nine amount slots of each block are seeded with "0"; slots 0, 10,
                    ' 20, 30, 40 and 50, which hold J0001, stay Nothing.
                    For k As Integer = 0 To 59
                        If k Mod 10 <> 0 Then T(k) = "0"
                    Next
                    ' Only the first joined row is read; if duplicate keys produce more rows, the
                    ' rest are ignored.
                    If dbREADtr2.HasRows AndAlso dbREADtr2.Read() Then
                        ' A NULL column is skipped, so an amount slot in T keeps "0" and a J0001
                        ' slot stays Nothing. When the join finds no row, every amount slot of T
                        ' keeps "0".
                        If Not IsDBNull(dbREADtr2("t1_J0001")) Then
                            ' This is block t1, slots 0 to 9.
                            T(0) = dbREADtr2("t1_J0001")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0011")) Then
                            T(1) = dbREADtr2("t1_J0011")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0012")) Then
                            T(2) = dbREADtr2("t1_J0012")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0013")) Then
                            T(3) = dbREADtr2("t1_J0013")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0014")) Then
                            T(4) = dbREADtr2("t1_J0014")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0015")) Then
                            T(5) = dbREADtr2("t1_J0015")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0016")) Then
                            T(6) = dbREADtr2("t1_J0016")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0017")) Then
                            T(7) = dbREADtr2("t1_J0017")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0018")) Then
                            T(8) = dbREADtr2("t1_J0018")
                        End If
                        If Not IsDBNull(dbREADtr2("t1_J0019")) Then
                            T(9) = dbREADtr2("t1_J0019")
                        End If

                        ' This is block t2, slots 10 to 19.
                        If Not IsDBNull(dbREADtr2("t2_J0001")) Then
                            T(10) = dbREADtr2("t2_J0001")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0011")) Then
                            T(11) = dbREADtr2("t2_J0011")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0012")) Then
                            T(12) = dbREADtr2("t2_J0012")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0013")) Then
                            T(13) = dbREADtr2("t2_J0013")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0014")) Then
                            T(14) = dbREADtr2("t2_J0014")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0015")) Then
                            T(15) = dbREADtr2("t2_J0015")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0016")) Then
                            T(16) = dbREADtr2("t2_J0016")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0017")) Then
                            T(17) = dbREADtr2("t2_J0017")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0018")) Then
                            T(18) = dbREADtr2("t2_J0018")
                        End If
                        If Not IsDBNull(dbREADtr2("t2_J0019")) Then
                            T(19) = dbREADtr2("t2_J0019")
                        End If
                        ' This is block t3, slots 20 to 29.
                        If Not IsDBNull(dbREADtr2("t3_J0001")) Then
                            T(20) = dbREADtr2("t3_J0001")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0011")) Then
                            T(21) = dbREADtr2("t3_J0011")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0012")) Then
                            T(22) = dbREADtr2("t3_J0012")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0013")) Then
                            T(23) = dbREADtr2("t3_J0013")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0014")) Then
                            T(24) = dbREADtr2("t3_J0014")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0015")) Then
                            T(25) = dbREADtr2("t3_J0015")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0016")) Then
                            T(26) = dbREADtr2("t3_J0016")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0017")) Then
                            T(27) = dbREADtr2("t3_J0017")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0018")) Then
                            T(28) = dbREADtr2("t3_J0018")
                        End If
                        If Not IsDBNull(dbREADtr2("t3_J0019")) Then
                            T(29) = dbREADtr2("t3_J0019")
                        End If
                        ' This is block t4, slots 30 to 39.
                        If Not IsDBNull(dbREADtr2("t4_J0001")) Then
                            T(30) = dbREADtr2("t4_J0001")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0011")) Then
                            T(31) = dbREADtr2("t4_J0011")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0012")) Then
                            T(32) = dbREADtr2("t4_J0012")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0013")) Then
                            T(33) = dbREADtr2("t4_J0013")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0014")) Then
                            T(34) = dbREADtr2("t4_J0014")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0015")) Then
                            T(35) = dbREADtr2("t4_J0015")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0016")) Then
                            T(36) = dbREADtr2("t4_J0016")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0017")) Then
                            T(37) = dbREADtr2("t4_J0017")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0018")) Then
                            T(38) = dbREADtr2("t4_J0018")
                        End If
                        If Not IsDBNull(dbREADtr2("t4_J0019")) Then
                            T(39) = dbREADtr2("t4_J0019")
                        End If
                        ' This is block t5, slots 40 to 49.
                        If Not IsDBNull(dbREADtr2("t5_J0001")) Then
                            T(40) = dbREADtr2("t5_J0001")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0011")) Then
                            T(41) = dbREADtr2("t5_J0011")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0012")) Then
                            T(42) = dbREADtr2("t5_J0012")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0013")) Then
                            T(43) = dbREADtr2("t5_J0013")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0014")) Then
                            T(44) = dbREADtr2("t5_J0014")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0015")) Then
                            T(45) = dbREADtr2("t5_J0015")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0016")) Then
                            T(46) = dbREADtr2("t5_J0016")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0017")) Then
                            T(47) = dbREADtr2("t5_J0017")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0018")) Then
                            T(48) = dbREADtr2("t5_J0018")
                        End If
                        If Not IsDBNull(dbREADtr2("t5_J0019")) Then
                            T(49) = dbREADtr2("t5_J0019")
                        End If
                        ' This is block t6, slots 50 to 59.
                        If Not IsDBNull(dbREADtr2("t6_J0001")) Then
                            T(50) = dbREADtr2("t6_J0001")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0011")) Then
                            T(51) = dbREADtr2("t6_J0011")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0012")) Then
                            T(52) = dbREADtr2("t6_J0012")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0013")) Then
                            T(53) = dbREADtr2("t6_J0013")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0014")) Then
                            T(54) = dbREADtr2("t6_J0014")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0015")) Then
                            T(55) = dbREADtr2("t6_J0015")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0016")) Then
                            T(56) = dbREADtr2("t6_J0016")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0017")) Then
                            T(57) = dbREADtr2("t6_J0017")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0018")) Then
                            T(58) = dbREADtr2("t6_J0018")
                        End If
                        If Not IsDBNull(dbREADtr2("t6_J0019")) Then
                            T(59) = dbREADtr2("t6_J0019")
                        End If

                    End If

                    ' In w_a00101_XY, X is the column position (0 for J0001, 1 to 9 for J0011 to
                    ' J0019) and Y is the alias number, read from T((Y-1)*10+X). For example,
                    ' w_a00101_53 is T(25), which holds t3.J0015.
                    Dim w_a00101_01 As String = T(0)
                    Dim w_a00101_02 As String = T(10)
                    Dim w_a00101_03 As String = T(20)
                    Dim w_a00101_04 As String = T(30)
                    Dim w_a00101_05 As String = T(40)
                    Dim w_a00101_06 As String = T(50)
                    ' The amount copies begin here and follow the same rule: w_a00101_11 is T(1),
                    ' which is t1.J0011, and w_a00101_16 is T(51), which is t6.J0011.
                    Dim w_a00101_11 As String = T(1)
                    Dim w_a00101_12 As String = T(11)
                    Dim w_a00101_13 As String = T(21)
                    Dim w_a00101_14 As String = T(31)
                    Dim w_a00101_15 As String = T(41)
                    Dim w_a00101_16 As String = T(51)
                    Dim w_a00101_21 As String = T(2)
                    Dim w_a00101_22 As String = T(12)
                    Dim w_a00101_23 As String = T(22)
                    Dim w_a00101_24 As String = T(32)
                    Dim w_a00101_25 As String = T(42)
                    Dim w_a00101_26 As String = T(52)
                    Dim w_a00101_31 As String = T(3)
                    Dim w_a00101_32 As String = T(13)
                    Dim w_a00101_33 As String = T(23)
                    Dim w_a00101_34 As String = T(33)
                    Dim w_a00101_35 As String = T(43)
                    Dim w_a00101_36 As String = T(53)
                    Dim w_a00101_41 As String = T(4)
                    Dim w_a00101_42 As String = T(14)
                    Dim w_a00101_43 As String = T(24)
                    Dim w_a00101_44 As String = T(34)
                    Dim w_a00101_45 As String = T(44)
                    Dim w_a00101_46 As String = T(54)
                    Dim w_a00101_51 As String = T(5)
                    Dim w_a00101_52 As String = T(15)
                    Dim w_a00101_53 As String = T(25)
                    Dim w_a00101_54 As String = T(35)
                    Dim w_a00101_55 As String = T(45)
                    Dim w_a00101_56 As String = T(55)
                    Dim w_a00101_61 As String = T(6)
                    Dim w_a00101_62 As String = T(16)
                    Dim w_a00101_63 As String = T(26)
                    Dim w_a00101_64 As String = T(36)
                    Dim w_a00101_65 As String = T(46)
                    Dim w_a00101_66 As String = T(56)
                    Dim w_a00101_71 As String = T(7)
                    Dim w_a00101_72 As String = T(17)
                    Dim w_a00101_73 As String = T(27)
                    Dim w_a00101_74 As String = T(37)
                    Dim w_a00101_75 As String = T(47)
                    Dim w_a00101_76 As String = T(57)
                    Dim w_a00101_81 As String = T(8)
                    Dim w_a00101_82 As String = T(18)
                    Dim w_a00101_83 As String = T(28)
                    Dim w_a00101_84 As String = T(38)
                    Dim w_a00101_85 As String = T(48)
                    Dim w_a00101_86 As String = T(58)
                    Dim w_a00101_91 As String = T(9)
                    Dim w_a00101_92 As String = T(19)
                    Dim w_a00101_93 As String = T(29)
                    Dim w_a00101_94 As String = T(39)
                    Dim w_a00101_95 As String = T(49)
                    Dim w_a00101_96 As String = T(59)

                    ' OUTCNT is class-level state shared across calls. It is incremented before
                    ' the resize, so this record occupies the new last column and earlier records
                    ' are kept.
                    OUTCNT += 1
                    ' ReDim Preserve can grow only the last dimension, so the field dimension must
                    ' stay at 200, which gives fields 0 to 200. The array is reallocated once per
                    ' base row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is reduced to the last two digits of its year.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dbREADtr1("tb1_NENDO")).ToString("yy")
                    ' TCD is padded to two digits, so 7 becomes "07"; a value of 100 or more
                    ' prints in full.
                    JISYFDW(1, OUTCNT) = Val(dbREADtr1("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(dbREADtr1("tb1_HCD")).ToString("000")
                    ' Every record from this method carries the constant "05" in field 3.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Field 4 holds the run date as yyMMdd, not a date taken from the data.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Refer2 looks up 保険者マスタ by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbREADtr1("tb1_HCD") & " and TCD=" & dbREADtr1("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with 84 spaces. Fields 7 to 46, 54 to 76 and 140 to 200
                    ' are not written by this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Field 47 is the base row's J0001, padded with 10 minus LenB spaces when LenB
                    ' is under 10; for example, a LenB of 6 gets 4 spaces. A longer value is kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dbREADtr1("tb1_J0001")) < 10, dbREADtr1("tb1_J0001") & New String(" ", 10 - LenB(dbREADtr1("tb1_J0001"))), dbREADtr1("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign character ("0" if not negative,
                    ' "-" if negative) followed by the absolute value in 12 digits. For example,
                    ' 56 gives "0000000000056" and -1234 gives "-000000001234". Fields 77 to 85
                    ' take J0011 to J0019 of the base row in order.
                    JISYFDW(77, OUTCNT) = If(dbREADtr1("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbREADtr1("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbREADtr1("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbREADtr1("tb1_J0014") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0014"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbREADtr1("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dbREADtr1("tb1_J0016") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0016"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, so 0.12345 is written
                    ' as "0000000012345". Any fraction left after scaling is dropped by the
                    ' digit-only format.
                    JISYFDW(83, OUTCNT) = If(dbREADtr1("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbREADtr1("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dbREADtr1("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dbREADtr1("tb1_J0019"))).ToString("000000000000"))

                    ' Field 48 is t1's J0001, padded the same way as field 47. The J0001 slot is
                    ' not seeded with "0", so when no joined row was found it starts as Nothing.
                    JISYFDW(48, OUTCNT) = If(LenB(w_a00101_01) < 10, w_a00101_01 & New String(" ", 10 - LenB(w_a00101_01)), w_a00101_01)
                    ' An amount left at "0" in T (a NULL column, or no joined row at all) is
                    ' written as zero.
                    JISYFDW(86, OUTCNT) = If(w_a00101_11 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_11)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_11)).ToString("000000000000"))
                    ' Fields 86 to 94 hold t1's J0011 to J0019. In general, alias n's amounts go
                    ' to 86+9*(n-1) onward, in the same order.
                    JISYFDW(87, OUTCNT) = If(w_a00101_21 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_21)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_21)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w_a00101_31 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_31)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_31)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w_a00101_41 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_41)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_41)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(w_a00101_51 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_51)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_51)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w_a00101_61 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_61)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_61)).ToString("000000000000"))
                    ' As in field 83, the J0017 position of each block is scaled by 100000. That
                    ' position is fields 92, 101, 110, 119, 128 and 137.
                    JISYFDW(92, OUTCNT) = If(w_a00101_71 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_71 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_71 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(w_a00101_81 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_81)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_81)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w_a00101_91 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_91)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_91)).ToString("000000000000"))
                    ' This is block t2: its J0001 goes to field 49 and its amounts to fields 95 to
                    ' 103.
                    JISYFDW(49, OUTCNT) = If(LenB(w_a00101_02) < 10, w_a00101_02 & New String(" ", 10 - LenB(w_a00101_02)), w_a00101_02)
                    JISYFDW(95, OUTCNT) = If(w_a00101_12 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_12)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_12)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w_a00101_22 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_22)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_22)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w_a00101_32 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_32)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_32)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w_a00101_42 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_42)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w_a00101_52 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_52)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_52)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w_a00101_62 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_62)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_62)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(w_a00101_72 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_72 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_72 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w_a00101_82 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_82)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_82)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(w_a00101_92 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_92)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_92)).ToString("000000000000"))
                    ' This is block t3: its J0001 goes to field 50 and its amounts to fields 104
                    ' to 112; for example, w_a00101_53 lands in field 108.
                    JISYFDW(50, OUTCNT) = If(LenB(w_a00101_03) < 10, w_a00101_03 & New String(" ", 10 - LenB(w_a00101_03)), w_a00101_03)
                    JISYFDW(104, OUTCNT) = If(w_a00101_13 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_13)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_13)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(w_a00101_23 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_23)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_23)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(w_a00101_33 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_33)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_33)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(w_a00101_43 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_43)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_43)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(w_a00101_53 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_53)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_53)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(w_a00101_63 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_63)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_63)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(w_a00101_73 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_73 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_73 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(w_a00101_83 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_83)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_83)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(w_a00101_93 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_93)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_93)).ToString("000000000000"))
                    ' This is block t4: its J0001 goes to field 51 and its amounts to fields 113
                    ' to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(w_a00101_04) < 10, w_a00101_04 & New String(" ", 10 - LenB(w_a00101_04)), w_a00101_04)
                    JISYFDW(113, OUTCNT) = If(w_a00101_14 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_14)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_14)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(w_a00101_24 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_24)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_24)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(w_a00101_34 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_34)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_34)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(w_a00101_44 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_44)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_44)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(w_a00101_54 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_54)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_54)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(w_a00101_64 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_64)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_64)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(w_a00101_74 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_74 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_74 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(w_a00101_84 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_84)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_84)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(w_a00101_94 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_94)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_94)).ToString("000000000000"))
                    ' This is block t5: its J0001 goes to field 52 and its amounts to fields 122
                    ' to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(w_a00101_05) < 10, w_a00101_05 & New String(" ", 10 - LenB(w_a00101_05)), w_a00101_05)
                    JISYFDW(122, OUTCNT) = If(w_a00101_15 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_15)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_15)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(w_a00101_25 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_25)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_25)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(w_a00101_35 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_35)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(w_a00101_45 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_45)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_45)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(w_a00101_55 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_55)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_55)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(w_a00101_65 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_65)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_65)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(w_a00101_75 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_75 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_75 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(w_a00101_85 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_85)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_85)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(w_a00101_95 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_95)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_95)).ToString("000000000000"))
                    ' This is block t6: its J0001 goes to field 53 and its amounts to fields 131
                    ' to 139, which closes the record.
                    JISYFDW(53, OUTCNT) = If(LenB(w_a00101_06) < 10, w_a00101_06 & New String(" ", 10 - LenB(w_a00101_06)), w_a00101_06)
                    JISYFDW(131, OUTCNT) = If(w_a00101_16 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_16)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_16)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(w_a00101_26 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_26)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_26)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(w_a00101_36 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_36)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(w_a00101_46 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_46)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_46)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(w_a00101_56 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_56)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_56)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(w_a00101_66 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_66)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_66)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(w_a00101_76 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_76 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_76 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(w_a00101_86 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_86)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_86)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(w_a00101_96 >= 0, "0" & System.Math.Abs(Decimal.Parse(w_a00101_96)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(w_a00101_96)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' The new exception prefixes the method name and keeps the original as its inner
            ' exception. Records appended before the failure stay in JISYFDW, and OUTCNT has
            ' already counted them.
            Throw New Exception("DJOY070112F05 " & ex.Message, ex)
        Finally
            ' Finally disposes both readers whether the loop finished or threw. The inner reader
            ' is still Nothing when no base row was found.
            If dbREADtr2 IsNot Nothing Then dbREADtr2.Dispose()
            If dbREADtr1 IsNot Nothing Then
                dbREADtr1.Dispose()
            End If
        End Try
        ' True is reached only when the loop finished without an exception, including when no rows
        ' matched.
        DJOY070112F05 = True
    End Function

End Class
