' Reads rows of JISY09F21A for a range of years and one prefecture, optionally narrowed to one
' insurer, and flattens each qualifying row into one fixed-width record row of JISYFDW. A first
' query picks the DIV 10 rows that pass the 保険者マスタ and 報告マスタ filters. For each of them, a second
' query self-joins six rows with the same year, prefecture and insurer and DIV 11 to 16. The seven
' groups go to fixed fields, each as a 10-character code and nine signed 13-character amounts,
' after header fields taken from the row and an insurer-master lookup. OUTCNT grows by one per
' output row and JISYFDW is resized with it, so each call appends after whatever earlier calls
' stored.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30
    '財政状況資料

    Function DJOY08022F03(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Prefixed to the message of the exception rethrown by the Catch block, so a caller can
        ' tell which routine failed.
        Const Pre_ As String = "DJOY08022F03"
        ' Outer reader over the DIV 10 rows. It and the per-row inner reader below are both
        ' disposed in Finally, whether the method succeeds or fails.
        Dim adoR1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' Reader for the six-way join. It is replaced once per outer row, so it never holds more
        ' than one result at a time.
        Dim adoR2 As System.Data.Odbc.OdbcDataReader = Nothing

        ' SqlStr holds the outer query and is built once per call. SqlStr2 is rebuilt for every
        ' outer row.
        Dim SqlStr As String = ""
        Dim SqlStr2 As String = ""

        ' Selects the DIV 10 row's code J0001 and its nine amounts J0011 to J0019. It also selects
        ' the year, prefecture and insurer keys, which drive the inner query and the record
        ' header.
        SqlStr = "Select "
        SqlStr &= " tb1.NENDO As tb1_NENDO" '2013/05/13
        SqlStr &= ", tb1.TCD As tb1_TCD"
        SqlStr &= ", tb1.HCD As tb1_HCD"
        SqlStr &= ", tb1.J0001 As tb1_J0001"
        SqlStr &= ", tb1.J0011 As tb1_J0011"
        SqlStr &= ", tb1.J0012 As tb1_J0012"
        SqlStr &= ", tb1.J0013 As tb1_J0013"
        SqlStr &= ", tb1.J0014 As tb1_J0014"
        SqlStr &= ", tb1.J0015 As tb1_J0015"
        SqlStr &= ", tb1.J0016 As tb1_J0016"
        SqlStr &= ", tb1.J0017 As tb1_J0017"
        SqlStr &= ", tb1.J0018 As tb1_J0018"
        SqlStr &= ", tb1.J0019 As tb1_J0019"
        SqlStr &= ", tb1.NENDO  As tb1_NENDO "
        SqlStr &= ", tb1.TCD  As tb1_TCD "
        SqlStr &= ", tb1.HCD  As tb1_HCD "

        ' Every condition below is applied to this single alias. The 保険者マスタ and 報告マスタ checks are
        ' correlated subqueries on its TCD and HCD.
        SqlStr &= " from JISY09F21A As tb1 "

        ' An empty insurer code selects every insurer of the prefecture; any other value adds an
        ' HCD match. Both branches share the same other conditions: the year range, DIV 10, a
        ' matching 保険者マスタ entry, J_FPD of 1 in 報告マスタ, and HCD outside '901' to '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years go in as quoted text with each single quote doubled. The prefecture code
            ' goes through Val, which keeps the leading digits and turns text without any into 0.
            ' For example, "13" and "13a" both give TCD=13.
            SqlStr &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                     "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                     " and   tb1.DIV=10 and " & _
                     "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and " & _
                    "TCD=tb1.TCD) " & _
                     " and " & _
                     "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                     " and   HCD=tb1.HCD)=1 and " & _
                     " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter plus the insurer code, which also passes through Val and is sent
            ' unquoted. For example, "001" is sent as HCD=1.
            SqlStr &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                    "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & _
                    " " & _
                    " and   tb1.DIV=10 and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and " & _
                    "TCD=tb1.TCD) " & _
                    " and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                    " and   HCD=tb1.HCD)=1 and " & _
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        '2013/05/13(S)
        DJOY08022F03 = False

        ' temp receives the untyped result of dbj.ExecuteSql2 before the cast to a reader, and it
        ' is reused for every inner query.
        Dim temp As Object
        Dim cnt As Integer
        Try
            ' The cast on the next line needs ExecuteSql2 to return an OdbcDataReader. Any other
            ' result throws, and the Catch block rewraps it.
            temp = dbj.ExecuteSql2(SqlStr)
            adoR1 = CType(temp, System.Data.Odbc.OdbcDataReader)

            ' When no row qualifies, nothing is appended, OUTCNT is left unchanged and the
            ' function still returns True.
            If adoR1.HasRows() Then

                ' Each outer row yields exactly one JISYFDW row, whether or not the inner join
                ' finds its six groups. Rows come in the order the database returns them, since
                ' the outer query has no ORDER BY.
                Do While adoR1.Read()

                    ' NENDO is read as a date. It is reformatted as yyyy/MM/dd for the inner query
                    ' and as a two-digit year for field 0. For example, 2013/04/01 gives
                    ' '2013/04/01' and "13".
                    Dim Nendo As Date = CDate(adoR1("tb1_NENDO"))

                    ' The inner query joins six aliases of the same table on NENDO, TCD and HCD
                    ' and pins each alias to one DIV, so a single result row carries all six
                    ' groups side by side.
                    SqlStr2 = ""
                    SqlStr2 &= "SELECT "
                    ' Each alias contributes its code and nine amounts under a t1_ to t6_ prefix,
                    ' so the reader can tell the six groups apart by column name.
                    SqlStr2 &= "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," ''2013/05/13
                    SqlStr2 &= "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," ''2013/05/13
                    SqlStr2 &= "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," ''2013/05/13
                    SqlStr2 &= "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," ''2013/05/13
                    SqlStr2 &= "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," ''2013/05/13
                    SqlStr2 &= "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019" ''2013/05/13
                    SqlStr2 &= " FROM JISY09F21A As t1,JISY09F21A As t2,JISY09F21A As t3,JISY09F21A As t4,JISY09F21A As t5,JISY09F21A As t6"
                    SqlStr2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " '2013/05/13
                    ' The keys come from the current outer row. TCD and HCD are concatenated as
                    ' they are read, without quotes.
                    SqlStr2 &= " t1.NENDO='" & Nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & adoR1("tb1_TCD") & " AND t1.HCD=" & adoR1("tb1_HCD") ''2013/05/13
                    ' The database evaluates 01+10 to 11, and so on up to 06+10 = 16, so t1 is DIV
                    ' 11 and t6 is DIV 16. The join is inner, so a key that lacks any one of these
                    ' six DIV rows returns no row at all. All six groups then keep their defaults.
                    SqlStr2 &= " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"
                    ' The previous row's reader is disposed before the next query runs, and the
                    ' last one is disposed in Finally.
                    If adoR2 IsNot Nothing Then adoR2.Dispose()
                    temp = dbj.ExecuteSql2(SqlStr2)
                    adoR2 = CType(temp, System.Data.Odbc.OdbcDataReader)
                    ''2013/05/13（E）

                    Dim arySet(60) As String
                    ' Every amount slot, meaning each index that is not a multiple of 10, starts
                    ' as "0". That gives the comparisons and Decimal.Parse below a number to work
                    ' on. The code slots 0, 10, 20, 30, 40 and 50 start as Nothing.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then arySet(k0) = "0"
                    Next
                    ' arySet holds group k (DIV 10 + k) at indexes (k - 1) x 10 to (k - 1) x 10 +
                    ' 9, with J0001 first and then J0011 to J0019. For example, t3_J0014 lands at
                    ' 24 and index 60 is never filled. A NULL amount leaves its element at "0",
                    ' and so does every amount element when the join returns no row. In the names
                    ' below, Jk is the code of group k and Jmk is column J001m of group k, so J21
                    ' is J0012 of group 1.
                    If adoR2.HasRows AndAlso adoR2.Read() Then
                        '2013/05/13(S)
                        If Not IsDBNull(adoR2("t1_J0001")) Then arySet(0) = adoR2("t1_J0001")
                        ' Under Option Strict Off, each column value is converted to String on
                        ' assignment, so the amounts reach the formatting below as text.
                        If Not IsDBNull(adoR2("t1_J0011")) Then arySet(1) = adoR2("t1_J0011")
                        If Not IsDBNull(adoR2("t1_J0012")) Then arySet(2) = adoR2("t1_J0012")
                        If Not IsDBNull(adoR2("t1_J0013")) Then arySet(3) = adoR2("t1_J0013")
                        If Not IsDBNull(adoR2("t1_J0014")) Then arySet(4) = adoR2("t1_J0014")
                        If Not IsDBNull(adoR2("t1_J0015")) Then arySet(5) = adoR2("t1_J0015")
                        If Not IsDBNull(adoR2("t1_J0016")) Then arySet(6) = adoR2("t1_J0016")
                        If Not IsDBNull(adoR2("t1_J0017")) Then arySet(7) = adoR2("t1_J0017")
                        If Not IsDBNull(adoR2("t1_J0018")) Then arySet(8) = adoR2("t1_J0018")
                        If Not IsDBNull(adoR2("t1_J0019")) Then arySet(9) = adoR2("t1_J0019")
                        If Not IsDBNull(adoR2("t2_J0001")) Then arySet(10) = adoR2("t2_J0001")
                        If Not IsDBNull(adoR2("t2_J0011")) Then arySet(11) = adoR2("t2_J0011")
                        If Not IsDBNull(adoR2("t2_J0012")) Then arySet(12) = adoR2("t2_J0012")
                        If Not IsDBNull(adoR2("t2_J0013")) Then arySet(13) = adoR2("t2_J0013")
                        If Not IsDBNull(adoR2("t2_J0014")) Then arySet(14) = adoR2("t2_J0014")
                        If Not IsDBNull(adoR2("t2_J0015")) Then arySet(15) = adoR2("t2_J0015")
                        If Not IsDBNull(adoR2("t2_J0016")) Then arySet(16) = adoR2("t2_J0016")
                        If Not IsDBNull(adoR2("t2_J0017")) Then arySet(17) = adoR2("t2_J0017")
                        If Not IsDBNull(adoR2("t2_J0018")) Then arySet(18) = adoR2("t2_J0018")
                        If Not IsDBNull(adoR2("t2_J0019")) Then arySet(19) = adoR2("t2_J0019")
                        If Not IsDBNull(adoR2("t3_J0001")) Then arySet(20) = adoR2("t3_J0001")
                        If Not IsDBNull(adoR2("t3_J0011")) Then arySet(21) = adoR2("t3_J0011")
                        If Not IsDBNull(adoR2("t3_J0012")) Then arySet(22) = adoR2("t3_J0012")
                        If Not IsDBNull(adoR2("t3_J0013")) Then arySet(23) = adoR2("t3_J0013")
                        If Not IsDBNull(adoR2("t3_J0014")) Then arySet(24) = adoR2("t3_J0014")
                        If Not IsDBNull(adoR2("t3_J0015")) Then arySet(25) = adoR2("t3_J0015")
                        If Not IsDBNull(adoR2("t3_J0016")) Then arySet(26) = adoR2("t3_J0016")
                        If Not IsDBNull(adoR2("t3_J0017")) Then arySet(27) = adoR2("t3_J0017")
                        If Not IsDBNull(adoR2("t3_J0018")) Then arySet(28) = adoR2("t3_J0018")
                        If Not IsDBNull(adoR2("t3_J0019")) Then arySet(29) = adoR2("t3_J0019")
                        If Not IsDBNull(adoR2("t4_J0001")) Then arySet(30) = adoR2("t4_J0001")
                        If Not IsDBNull(adoR2("t4_J0011")) Then arySet(31) = adoR2("t4_J0011")
                        If Not IsDBNull(adoR2("t4_J0012")) Then arySet(32) = adoR2("t4_J0012")
                        If Not IsDBNull(adoR2("t4_J0013")) Then arySet(33) = adoR2("t4_J0013")
                        If Not IsDBNull(adoR2("t4_J0014")) Then arySet(34) = adoR2("t4_J0014")
                        If Not IsDBNull(adoR2("t4_J0015")) Then arySet(35) = adoR2("t4_J0015")
                        If Not IsDBNull(adoR2("t4_J0016")) Then arySet(36) = adoR2("t4_J0016")
                        If Not IsDBNull(adoR2("t4_J0017")) Then arySet(37) = adoR2("t4_J0017")
                        If Not IsDBNull(adoR2("t4_J0018")) Then arySet(38) = adoR2("t4_J0018")
                        If Not IsDBNull(adoR2("t4_J0019")) Then arySet(39) = adoR2("t4_J0019")
                        If Not IsDBNull(adoR2("t5_J0001")) Then arySet(40) = adoR2("t5_J0001")
                        If Not IsDBNull(adoR2("t5_J0011")) Then arySet(41) = adoR2("t5_J0011")
                        If Not IsDBNull(adoR2("t5_J0012")) Then arySet(42) = adoR2("t5_J0012")
                        If Not IsDBNull(adoR2("t5_J0013")) Then arySet(43) = adoR2("t5_J0013")
                        If Not IsDBNull(adoR2("t5_J0014")) Then arySet(44) = adoR2("t5_J0014")
                        If Not IsDBNull(adoR2("t5_J0015")) Then arySet(45) = adoR2("t5_J0015")
                        If Not IsDBNull(adoR2("t5_J0016")) Then arySet(46) = adoR2("t5_J0016")
                        If Not IsDBNull(adoR2("t5_J0017")) Then arySet(47) = adoR2("t5_J0017")
                        If Not IsDBNull(adoR2("t5_J0018")) Then arySet(48) = adoR2("t5_J0018")
                        If Not IsDBNull(adoR2("t5_J0019")) Then arySet(49) = adoR2("t5_J0019")
                        If Not IsDBNull(adoR2("t6_J0001")) Then arySet(50) = adoR2("t6_J0001")
                        If Not IsDBNull(adoR2("t6_J0011")) Then arySet(51) = adoR2("t6_J0011")
                        If Not IsDBNull(adoR2("t6_J0012")) Then arySet(52) = adoR2("t6_J0012")
                        If Not IsDBNull(adoR2("t6_J0013")) Then arySet(53) = adoR2("t6_J0013")
                        If Not IsDBNull(adoR2("t6_J0014")) Then arySet(54) = adoR2("t6_J0014")
                        If Not IsDBNull(adoR2("t6_J0015")) Then arySet(55) = adoR2("t6_J0015")
                        If Not IsDBNull(adoR2("t6_J0016")) Then arySet(56) = adoR2("t6_J0016")
                        If Not IsDBNull(adoR2("t6_J0017")) Then arySet(57) = adoR2("t6_J0017")
                        If Not IsDBNull(adoR2("t6_J0018")) Then arySet(58) = adoR2("t6_J0018")
                        If Not IsDBNull(adoR2("t6_J0019")) Then arySet(59) = adoR2("t6_J0019")
                        '2013/05/13(E)

                    End If
                    '２行目1
                    Dim J1 As String = arySet(0)
                    '２行目2
                    Dim J2 As String = arySet(10)
                    '２行目3
                    Dim J3 As String = arySet(20)
                    '２行目4
                    Dim J4 As String = arySet(30)
                    '２行目5
                    Dim J5 As String = arySet(40)
                    '２行目6
                    Dim J6 As String = arySet(50)

                    '３行目1
                    Dim J11 As String = arySet(1)
                    '３行目2
                    Dim J12 As String = arySet(11)
                    '３行目3
                    Dim J13 As String = arySet(21)
                    '３行目4
                    Dim J14 As String = arySet(31)
                    '３行目5
                    Dim J15 As String = arySet(41)
                    '３行目6
                    Dim J16 As String = arySet(51)

                    '４行目1
                    Dim J21 As String = arySet(2)
                    '４行目2
                    Dim J22 As String = arySet(12)
                    '４行目3
                    Dim J23 As String = arySet(22)
                    '４行目4
                    Dim J24 As String = arySet(32)
                    '４行目5
                    Dim J25 As String = arySet(42)
                    '４行目6
                    Dim J26 As String = arySet(52)

                    '５行目1
                    Dim J31 As String = arySet(3)
                    '５行目2
                    Dim J32 As String = arySet(13)
                    '５行目3
                    Dim J33 As String = arySet(23)
                    '５行目4
                    Dim J34 As String = arySet(33)
                    '５行目5
                    Dim J35 As String = arySet(43)
                    '５行目6
                    Dim J36 As String = arySet(53)

                    '６行目1
                    Dim J41 As String = arySet(4)
                    '６行目2
                    Dim J42 As String = arySet(14)
                    '６行目3
                    Dim J43 As String = arySet(24)
                    '６行目4
                    Dim J44 As String = arySet(34)
                    '６行目5
                    Dim J45 As String = arySet(44)
                    '６行目6
                    Dim J46 As String = arySet(54)

                    '７行目1
                    Dim J51 As String = arySet(5)
                    '７行目2
                    Dim J52 As String = arySet(15)
                    '７行目3
                    Dim J53 As String = arySet(25)
                    '７行目4
                    Dim J54 As String = arySet(35)
                    '７行目5
                    Dim J55 As String = arySet(45)
                    '７行目6
                    Dim J56 As String = arySet(55)

                    '８行目1
                    Dim J61 As String = arySet(6)
                    '８行目2
                    Dim J62 As String = arySet(16)
                    '８行目3
                    Dim J63 As String = arySet(26)
                    '８行目4
                    Dim J64 As String = arySet(36)
                    '８行目5
                    Dim J65 As String = arySet(46)
                    '８行目6
                    Dim J66 As String = arySet(56)

                    '９行目1
                    Dim J71 As String = arySet(7)
                    '９行目2
                    Dim J72 As String = arySet(17)
                    '９行目3
                    Dim J73 As String = arySet(27)
                    '９行目4
                    Dim J74 As String = arySet(37)
                    '９行目5
                    Dim J75 As String = arySet(47)
                    '９行目6
                    Dim J76 As String = arySet(57)

                    '１０行目1
                    Dim J81 As String = arySet(8)
                    '1０行目2
                    Dim J82 As String = arySet(18)
                    '1０行目3
                    Dim J83 As String = arySet(28)
                    '1０行目4
                    Dim J84 As String = arySet(38)
                    '1０行目5
                    Dim J85 As String = arySet(48)
                    '1０行目6
                    Dim J86 As String = arySet(58)

                    '１１行目1
                    Dim J91 As String = arySet(9)
                    '1１行目2
                    Dim J92 As String = arySet(19)
                    '1１行目3
                    Dim J93 As String = arySet(29)
                    '1１行目4
                    Dim J94 As String = arySet(39)
                    '1１行目5
                    Dim J95 As String = arySet(49)
                    '1１行目6
                    Dim J96 As String = arySet(59)

                    ' OUTCNT is not reset here, so the first row of this call goes to the index
                    ' after the rows already stored. For example, with OUTCNT at 5 the first new
                    ' row is written at 6.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can change only the last dimension, so the field range stays
                    ' 0 to 200 and only the row count grows. Fields this method never writes keep
                    ' their default value in the new row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Fields 0 to 6 form the header: the two-digit year, prefecture code, insurer
                    ' code, the fixed kind "03", today's date, the insurer kind and 84 blanks.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(adoR1("tb1_NENDO"))).ToString("yy")  '作成年度  '2013/05/13
                    ' Val keeps the leading digits and the format pads with zeros. For example,
                    ' TCD 1 gives "01" and HCD 27 gives "027". Wider values are not cut, so 1234
                    ' stays "1234".
                    JISYFDW(1, OUTCNT) = Val(adoR1("tb1_TCD")).ToString("00")    '都道府県コード   2013/05/13
                    JISYFDW(2, OUTCNT) = Val(adoR1("tb1_HCD")).ToString("000")   '保険者コード   2013/05/13
                    JISYFDW(3, OUTCNT) = "03" ''D/KBN  2013/05/13
                    ' This is the day the method runs, not a value from the table, so runs on
                    ' different days differ in field 4.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")      '作成日付  2013/05/13
                    ' The DIV found in 保険者マスタ for this insurer and prefecture goes through Val and
                    ' is written without padding. A non-numeric result becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & adoR1("tb1_HCD") & " and TCD=" & adoR1("tb1_TCD"))).ToString("0") '保険者種別  2013/05/13
                    JISYFDW(6, OUTCNT) = Space(84)  '制度区分名称
                    '２行目
                    JISYFDW(47, OUTCNT) = If(LenB(adoR1("tb1_J0001")) < 10, adoR1("tb1_J0001") & Space(10 - LenB(adoR1("tb1_J0001"))), adoR1("tb1_J0001")) 'コード32 2013/05/13
                    ' Each amount becomes a 13-character field: "0" for zero or positive or "-"
                    ' for negative, then the absolute value zero-padded to 12 digits. So 1234
                    ' gives "0000000001234" and -1234 gives "-000000001234". The custom format
                    ' rounds any fraction to a whole number, and a value over 12 digits makes the
                    ' field longer instead of being cut.
                    JISYFDW(77, OUTCNT) = If(adoR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0011"))).ToString("000000000000"))  '2013/05/13
                    ' The code field written just before each block of amounts is padded with 10
                    ' minus its LenB spaces. A code whose LenB is already 10 or more is kept as it
                    ' is.
                    JISYFDW(78, OUTCNT) = If(adoR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0012"))).ToString("000000000000"))  '2013/05/13
                    JISYFDW(79, OUTCNT) = If(adoR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0013"))).ToString("000000000000"))  '2013/05/13
                    JISYFDW(80, OUTCNT) = If(adoR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0014"))).ToString("000000000000"))  '2013/05/13
                    JISYFDW(81, OUTCNT) = If(adoR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0015"))).ToString("000000000000"))  '2013/05/13
                    JISYFDW(82, OUTCNT) = If(adoR1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0016"))).ToString("000000000000"))  '2013/05/13
                    ' Only J0017 is multiplied by 100000 before formatting. For example, 0.12345
                    ' becomes 12345 and is written as "0000000012345". The same scaling applies to
                    ' the seventh amount of every group: fields 92, 101, 110, 119, 128 and 137.
                    JISYFDW(83, OUTCNT) = If(adoR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0017") * 100000)).ToString("000000000000"))  '2013/05/13
                    JISYFDW(84, OUTCNT) = If(adoR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0018"))).ToString("000000000000"))  '2013/05/13
                    ' Row 2 ends at field 85. In general, group k (0 for this DIV 10 row, 1 to 6
                    ' for DIV 11 to 16) has its code at 47 + k and its amounts at 77 + 9k to 85 +
                    ' 9k.
                    JISYFDW(85, OUTCNT) = If(adoR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0019"))).ToString("000000000000"))  '2013/05/13
                    '３行目
                    JISYFDW(48, OUTCNT) = If(LenB(J1) < 10, J1 & Space(10 - LenB(J1)), J1)      'コード3
                    ' Row 3 is group 1, the DIV 11 row, whose code is in field 48. When the join
                    ' returned no row, each of these amounts is "0" and is written as
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J11 >= 0, "0" & Math.Abs(Decimal.Parse(J11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J21 >= 0, "0" & Math.Abs(Decimal.Parse(J21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J21)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J31 >= 0, "0" & Math.Abs(Decimal.Parse(J31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J31)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J41 >= 0, "0" & Math.Abs(Decimal.Parse(J41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J41)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J51 >= 0, "0" & Math.Abs(Decimal.Parse(J51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J51)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J61 >= 0, "0" & Math.Abs(Decimal.Parse(J61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J61)).ToString("000000000000"))
                    ' J71 is J0017 of DIV 11, so it gets the same 100000 scaling as field 83.
                    JISYFDW(92, OUTCNT) = If(J71 >= 0, "0" & Math.Abs(Decimal.Parse(J71 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J71 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J81 >= 0, "0" & Math.Abs(Decimal.Parse(J81)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J81)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J91 >= 0, "0" & Math.Abs(Decimal.Parse(J91)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J91)).ToString("000000000000"))
                    '４行目
                    JISYFDW(49, OUTCNT) = If(LenB(J2) < 10, J2 & Space(10 - LenB(J2)), J2)     'コード3
                    ' Row 4 is group 2 (DIV 12), with its code at 49 and its amounts at 95 to 103.
                    JISYFDW(95, OUTCNT) = If(J12 >= 0, "0" & Math.Abs(Decimal.Parse(J12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J22 >= 0, "0" & Math.Abs(Decimal.Parse(J22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J22)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J32 >= 0, "0" & Math.Abs(Decimal.Parse(J32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J32)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J42 >= 0, "0" & Math.Abs(Decimal.Parse(J42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J42)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J52 >= 0, "0" & Math.Abs(Decimal.Parse(J52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J52)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J62 >= 0, "0" & Math.Abs(Decimal.Parse(J62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J62)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J72 >= 0, "0" & Math.Abs(Decimal.Parse(J72 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J72 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J82 >= 0, "0" & Math.Abs(Decimal.Parse(J82)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J82)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J92 >= 0, "0" & Math.Abs(Decimal.Parse(J92)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J92)).ToString("000000000000"))
                    '５行目
                    JISYFDW(50, OUTCNT) = If(LenB(J3) < 10, J3 & Space(10 - LenB(J3)), J3)     'コード3
                    ' Row 5 is group 3 (DIV 13). For example, J43, which is J0014 of this group,
                    ' lands at 77 + 27 + 3 = 107.
                    JISYFDW(104, OUTCNT) = If(J13 >= 0, "0" & Math.Abs(Decimal.Parse(J13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J23 >= 0, "0" & Math.Abs(Decimal.Parse(J23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J23)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J33 >= 0, "0" & Math.Abs(Decimal.Parse(J33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J33)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J43 >= 0, "0" & Math.Abs(Decimal.Parse(J43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J43)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J53 >= 0, "0" & Math.Abs(Decimal.Parse(J53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J53)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(J63 >= 0, "0" & Math.Abs(Decimal.Parse(J63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J63)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J73 >= 0, "0" & Math.Abs(Decimal.Parse(J73 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J73 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J83 >= 0, "0" & Math.Abs(Decimal.Parse(J83)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J83)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J93 >= 0, "0" & Math.Abs(Decimal.Parse(J93)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J93)).ToString("000000000000"))
                    '６行目
                    JISYFDW(51, OUTCNT) = If(LenB(J4) < 10, J4 & Space(10 - LenB(J4)), J4)     'コード3
                    ' Row 6 is group 4 (DIV 14), with its amounts at 113 to 121 and J0017 scaled
                    ' into field 119.
                    JISYFDW(113, OUTCNT) = If(J14 >= 0, "0" & Math.Abs(Decimal.Parse(J14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J24 >= 0, "0" & Math.Abs(Decimal.Parse(J24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J24)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J34 >= 0, "0" & Math.Abs(Decimal.Parse(J34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J34)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J44 >= 0, "0" & Math.Abs(Decimal.Parse(J44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J44)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(J54 >= 0, "0" & Math.Abs(Decimal.Parse(J54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J54)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J64 >= 0, "0" & Math.Abs(Decimal.Parse(J64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J64)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J74 >= 0, "0" & Math.Abs(Decimal.Parse(J74 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J74 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J84 >= 0, "0" & Math.Abs(Decimal.Parse(J84)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J84)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J94 >= 0, "0" & Math.Abs(Decimal.Parse(J94)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J94)).ToString("000000000000"))
                    '７行目
                    JISYFDW(52, OUTCNT) = If(LenB(J5) < 10, J5 & Space(10 - LenB(J5)), J5)     'コード3
                    ' Row 7 is group 5 (DIV 15), with its code at 52 and its amounts at 122 to
                    ' 130.
                    JISYFDW(122, OUTCNT) = If(J15 >= 0, "0" & Math.Abs(Decimal.Parse(J15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J25 >= 0, "0" & Math.Abs(Decimal.Parse(J25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J25)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J35 >= 0, "0" & Math.Abs(Decimal.Parse(J35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J35)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(J45 >= 0, "0" & Math.Abs(Decimal.Parse(J45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J45)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J55 >= 0, "0" & Math.Abs(Decimal.Parse(J55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J55)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J65 >= 0, "0" & Math.Abs(Decimal.Parse(J65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J65)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J75 >= 0, "0" & Math.Abs(Decimal.Parse(J75 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J75 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J85 >= 0, "0" & Math.Abs(Decimal.Parse(J85)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J85)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J95 >= 0, "0" & Math.Abs(Decimal.Parse(J95)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J95)).ToString("000000000000"))
                    '８行目
                    JISYFDW(53, OUTCNT) = If(LenB(J6) < 10, J6 & Space(10 - LenB(J6)), J6)     'コード3
                    ' Row 8 is group 6 (DIV 16), the last block, with its code at 53 and its
                    ' amounts at 131 to 139.
                    JISYFDW(131, OUTCNT) = If(J16 >= 0, "0" & Math.Abs(Decimal.Parse(J16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J16)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J26 >= 0, "0" & Math.Abs(Decimal.Parse(J26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J26)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(J36 >= 0, "0" & Math.Abs(Decimal.Parse(J36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J36)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(J46 >= 0, "0" & Math.Abs(Decimal.Parse(J46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J46)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(J56 >= 0, "0" & Math.Abs(Decimal.Parse(J56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J56)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(J66 >= 0, "0" & Math.Abs(Decimal.Parse(J66)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J66)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(J76 >= 0, "0" & Math.Abs(Decimal.Parse(J76 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J76 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(J86 >= 0, "0" & Math.Abs(Decimal.Parse(J86)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J86)).ToString("000000000000"))
                    ' Field 139 is the highest field this method writes, so fields 140 to 200 of
                    ' the row are left as they were created.
                    JISYFDW(139, OUTCNT) = If(J96 >= 0, "0" & Math.Abs(Decimal.Parse(J96)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J96)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Any failure, from running the SQL to parsing an amount, is rethrown with the routine
            ' name prepended and the original kept as InnerException. Rows appended before the
            ' failure stay in JISYFDW and stay counted in OUTCNT.
            Throw New Exception(Pre_ & " " & ex.Message, ex)
        Finally
            ' This runs on success and on failure, closing the inner reader before the outer one.
            If adoR2 IsNot Nothing Then adoR2.Dispose()
            If Not adoR1 Is Nothing Then adoR1.Dispose()
        End Try

        ' Reached only when the Try block completes, since the Catch block always throws; the
        ' function then returns True.
        DJOY08022F03 = True            '取得完了

    End Function

End Class
