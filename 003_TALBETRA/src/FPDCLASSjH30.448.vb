' Builds fixed-field text rows from table JISY08F121Z and appends them to the class-level grid
' JISYFDW, one grid column per matching summary row. DJOY07011FZ10 first reads the DIV 46 summary
' rows for a year range and a prefecture code, optionally narrowed to one insurer code. For each
' summary row it runs a second query that joins six copies of the same table to fetch the DIV 47
' to 52 rows sharing that row's NENDO, TCD and HCD. It then formats the summary values and the six
' detail groups into JISYFDW, using the class-level OUTCNT as the column counter.
' ToNumericCodeLiteral2 checks the prefecture and insurer codes before they are spliced unquoted
' into the first query.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '審査年月表（明細）
    Public Function DJOY07011FZ10(
                                  ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                                  ) As Boolean
        ' Returns True once every matching summary row has been appended; its own path never
        ' returns False, because a failure inside the Try is rethrown instead. rs reads the
        ' summary rows and rs1 reads the joined detail row for the current summary row; both are
        ' disposed in Finally. The SQL is built before the Try, so an ArgumentException from
        ' ToNumericCodeLiteral2 leaves the method before any query runs. Year bounds are inserted
        ' as quoted literals with embedded single quotes doubled.
        Dim rs As OdbcDataReader = Nothing
        Dim rs1 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL1 As String = ""

        SQL = ""
        ' NENDO, TCD and HCD key the second query and fill the first output fields; the nine J
        ' columns are the summary values written to fields 47 and 77 to 84.
        SQL = SQL & "Select "
        'key
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        'データ項目
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        'key
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & " from JISY08F121Z As tb1 "
        '都道府県
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Prefecture-wide case, taken when the insurer code is empty or Nothing, since VB
            ' treats Nothing = "" as True. A row must fall in the NENDO range, match the
            ' prefecture, have DIV 46, have a matching HCD and TCD pair in 保険者マスタ, and have J_FPD
            ' equal to 1 in 報告マスタ for the same pair. Rows whose HCD is any of 901 through 914 are
            ' left out.
            SQL = SQL & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and  " &
                " tb1.TCD=" & ToNumericCodeLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                " and  " &
                " tb1.DIV=46" & " " &
                "and  " &
                " EXISTS" &
                "(SELECT HCD FROM 保険者マスタ" &
                " WHERE HCD =  tb1.HCD" &
                " and TCD=tb1.TCD" &
                ")" &
                "  and  " &
                " (select J_FPD from 報告マスタ" &
                " where TCD=tb1.TCD   and   HCD=tb1.HCD" &
                ")=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" &
                " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter narrowed to one insurer; the HCD equality is the only added condition,
            ' and the insurer code passes the same digit check as the prefecture code.
            SQL = SQL & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and  " &
                " tb1.TCD=" & ToNumericCodeLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                "  and  " &
                " tb1.HCD=" & ToNumericCodeLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                "  and  " &
                " tb1.DIV=46" & " " &
                "and  " &
                " EXISTS" &
                "(SELECT HCD FROM 保険者マスタ" &
                " WHERE HCD =  tb1.HCD" &
                " and TCD=tb1.TCD" &
                ")" &
                "  and  " &
                " (select J_FPD from 報告マスタ" &
                " where TCD=tb1.TCD   and   HCD=tb1.HCD" &
                ")=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" &
                " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        Try
            ' Set before any query, so the result stays False while rows are processed; only the
            ' assignment after End Try makes it True.
            DJOY07011FZ10 = False
            ' A database error here or anywhere in the loop reaches the Catch below and is wrapped
            ' there.
            rs = dbj.ExecuteSql2(SQL)

            If rs.HasRows Then
                ' Loops while Read returns True, writing one output column per summary row. The
                ' HasRows guard skips the loop for an empty result, leaving OUTCNT and JISYFDW
                ' untouched.
                Do Until rs.Read <> True
                    ' Read as a Date so it can be written in the fixed yyyy/MM/dd form used as the
                    ' exact NENDO literal in the detail query.
                    Dim WK年度 As Date = rs("tb1_NENDO")
                    SQL1 = ""
                    ' Selects the same nine J columns from six aliases, prefixed t1_ to t6_, so a
                    ' single joined row carries all six detail groups for the current key.
                    SQL1 = SQL1 & "SELECT " & _
                        "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," &
                        "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," &
                        "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," &
                        "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," &
                        "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," &
                        "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQL1 = SQL1 & " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current summary row's key. TCD and HCD come straight from the first reader
                    ' and are inserted unquoted.
                    SQL1 = SQL1 & " WHERE t1.NENDO = t2.NENDO" & _
                        " AND t1.TCD   = t2.TCD" & _
                        " AND t1.HCD   = t2.HCD" & _
                        " AND t1.NENDO = t3.NENDO" & _
                        " AND t1.TCD   = t3.TCD" & _
                        " AND t1.HCD   = t3.HCD" & _
                        " AND t1.NENDO = t4.NENDO" & _
                        " AND t1.TCD   = t4.TCD" & _
                        " AND t1.HCD   = t4.HCD" & _
                        " AND t1.NENDO = t5.NENDO" & _
                        " AND t1.TCD   = t5.TCD" & _
                        " AND t1.HCD   = t5.HCD" & _
                        " AND t1.NENDO = t6.NENDO" & _
                        " AND t1.TCD   = t6.TCD" & _
                        " AND t1.HCD   = t6.HCD" & _
                        " AND  t1.NENDO='" & WK年度.ToString("yyyy/MM/dd") & "'" & _
                        " AND t1.TCD=" & rs("tb1_TCD") & _
                        " AND t1.HCD=" & rs("tb1_HCD")
                    ' Each alias is fixed to one DIV: t1 to 47 (01+46) and so on up to t6 at 52
                    ' (06+46). The join is an inner join, so a key that lacks any one of these six
                    ' DIV rows returns no joined row at all.
                    SQL1 = SQL1 & " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"
                    ' Disposes the reader left from the previous summary row before a new one is
                    ' opened; the last reader is disposed in Finally.
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(SQL1)
                    ' Declared inside the loop, so each summary row starts from a fresh array.
                    ' Values are laid out as group*9 + offset, where group is 0 for t1 through 5
                    ' for t6. The offset follows the select order J0001, J0011, J0012, J0013,
                    ' J0014, J0015, J0017, J0018, J0019. For example, t3_J0014 lands at 2*9+4 =
                    ' 22.
                    Dim w(54) As String
                    ' Presets "0" at every offset except 0 (J0001) and 6 (J0017) of each group.
                    ' For example, group 1 gets 10 to 14, 16 and 17, while 9 and 15 stay Nothing.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        w(k0) = "0"
                    Next
                    ' Only the first joined row is read. When the join returns no row, or a column
                    ' is NULL, the matching w entries keep their start value.
                    If rs1.HasRows AndAlso rs1.Read() Then
                        ' Non-null values are converted to String implicitly under Option Strict
                        ' Off; t1 fills indices 0 to 8, t2 fills 9 to 17, and so on up to t6 at 45
                        ' to 53.
                        If Not IsDBNull(rs1("t1_J0001")) Then
                            w(0) = rs1("t1_J0001")
                        End If
                        If Not IsDBNull(rs1("t1_J0011")) Then
                            w(1) = rs1("t1_J0011")
                        End If
                        If Not IsDBNull(rs1("t1_J0012")) Then
                            w(2) = rs1("t1_J0012")
                        End If
                        If Not IsDBNull(rs1("t1_J0013")) Then
                            w(3) = rs1("t1_J0013")
                        End If
                        If Not IsDBNull(rs1("t1_J0014")) Then
                            w(4) = rs1("t1_J0014")
                        End If
                        If Not IsDBNull(rs1("t1_J0015")) Then
                            w(5) = rs1("t1_J0015")
                        End If
                        If Not IsDBNull(rs1("t1_J0017")) Then
                            w(6) = rs1("t1_J0017")
                        End If
                        If Not IsDBNull(rs1("t1_J0018")) Then
                            w(7) = rs1("t1_J0018")
                        End If
                        If Not IsDBNull(rs1("t1_J0019")) Then
                            w(8) = rs1("t1_J0019")
                        End If
                        If Not IsDBNull(rs1("t2_J0001")) Then
                            w(9) = rs1("t2_J0001")
                        End If
                        If Not IsDBNull(rs1("t2_J0011")) Then
                            w(10) = rs1("t2_J0011")
                        End If
                        If Not IsDBNull(rs1("t2_J0012")) Then
                            w(11) = rs1("t2_J0012")
                        End If
                        If Not IsDBNull(rs1("t2_J0013")) Then
                            w(12) = rs1("t2_J0013")
                        End If
                        If Not IsDBNull(rs1("t2_J0014")) Then
                            w(13) = rs1("t2_J0014")
                        End If
                        If Not IsDBNull(rs1("t2_J0015")) Then
                            w(14) = rs1("t2_J0015")
                        End If
                        If Not IsDBNull(rs1("t2_J0017")) Then
                            w(15) = rs1("t2_J0017")
                        End If
                        If Not IsDBNull(rs1("t2_J0018")) Then
                            w(16) = rs1("t2_J0018")
                        End If
                        If Not IsDBNull(rs1("t2_J0019")) Then
                            w(17) = rs1("t2_J0019")
                        End If
                        If Not IsDBNull(rs1("t3_J0001")) Then
                            w(18) = rs1("t3_J0001")
                        End If
                        If Not IsDBNull(rs1("t3_J0011")) Then
                            w(19) = rs1("t3_J0011")
                        End If
                        If Not IsDBNull(rs1("t3_J0012")) Then
                            w(20) = rs1("t3_J0012")
                        End If
                        If Not IsDBNull(rs1("t3_J0013")) Then
                            w(21) = rs1("t3_J0013")
                        End If
                        If Not IsDBNull(rs1("t3_J0014")) Then
                            w(22) = rs1("t3_J0014")
                        End If
                        If Not IsDBNull(rs1("t3_J0015")) Then
                            w(23) = rs1("t3_J0015")
                        End If
                        If Not IsDBNull(rs1("t3_J0017")) Then
                            w(24) = rs1("t3_J0017")
                        End If
                        If Not IsDBNull(rs1("t3_J0018")) Then
                            w(25) = rs1("t3_J0018")
                        End If
                        If Not IsDBNull(rs1("t3_J0019")) Then
                            w(26) = rs1("t3_J0019")
                        End If
                        If Not IsDBNull(rs1("t4_J0001")) Then
                            w(27) = rs1("t4_J0001")
                        End If
                        If Not IsDBNull(rs1("t4_J0011")) Then
                            w(28) = rs1("t4_J0011")
                        End If
                        If Not IsDBNull(rs1("t4_J0012")) Then
                            w(29) = rs1("t4_J0012")
                        End If
                        If Not IsDBNull(rs1("t4_J0013")) Then
                            w(30) = rs1("t4_J0013")
                        End If
                        If Not IsDBNull(rs1("t4_J0014")) Then
                            w(31) = rs1("t4_J0014")
                        End If
                        If Not IsDBNull(rs1("t4_J0015")) Then
                            w(32) = rs1("t4_J0015")
                        End If
                        If Not IsDBNull(rs1("t4_J0017")) Then
                            w(33) = rs1("t4_J0017")
                        End If
                        If Not IsDBNull(rs1("t4_J0018")) Then
                            w(34) = rs1("t4_J0018")
                        End If
                        If Not IsDBNull(rs1("t4_J0019")) Then
                            w(35) = rs1("t4_J0019")
                        End If
                        If Not IsDBNull(rs1("t5_J0001")) Then
                            w(36) = rs1("t5_J0001")
                        End If
                        If Not IsDBNull(rs1("t5_J0011")) Then
                            w(37) = rs1("t5_J0011")
                        End If
                        If Not IsDBNull(rs1("t5_J0012")) Then
                            w(38) = rs1("t5_J0012")
                        End If
                        If Not IsDBNull(rs1("t5_J0013")) Then
                            w(39) = rs1("t5_J0013")
                        End If
                        If Not IsDBNull(rs1("t5_J0014")) Then
                            w(40) = rs1("t5_J0014")
                        End If
                        If Not IsDBNull(rs1("t5_J0015")) Then
                            w(41) = rs1("t5_J0015")
                        End If
                        If Not IsDBNull(rs1("t5_J0017")) Then
                            w(42) = rs1("t5_J0017")
                        End If
                        If Not IsDBNull(rs1("t5_J0018")) Then
                            w(43) = rs1("t5_J0018")
                        End If
                        If Not IsDBNull(rs1("t5_J0019")) Then
                            w(44) = rs1("t5_J0019")
                        End If
                        If Not IsDBNull(rs1("t6_J0001")) Then
                            w(45) = rs1("t6_J0001")
                        End If
                        If Not IsDBNull(rs1("t6_J0011")) Then
                            w(46) = rs1("t6_J0011")
                        End If
                        If Not IsDBNull(rs1("t6_J0012")) Then
                            w(47) = rs1("t6_J0012")
                        End If
                        If Not IsDBNull(rs1("t6_J0013")) Then
                            w(48) = rs1("t6_J0013")
                        End If
                        If Not IsDBNull(rs1("t6_J0014")) Then
                            w(49) = rs1("t6_J0014")
                        End If
                        If Not IsDBNull(rs1("t6_J0015")) Then
                            w(50) = rs1("t6_J0015")
                        End If
                        If Not IsDBNull(rs1("t6_J0017")) Then
                            w(51) = rs1("t6_J0017")
                        End If
                        If Not IsDBNull(rs1("t6_J0018")) Then
                            w(52) = rs1("t6_J0018")
                        End If
                        If Not IsDBNull(rs1("t6_J0019")) Then
                            w(53) = rs1("t6_J0019")
                        End If

                    End If
                    ' Each suffix _NN takes group NN-1 of w. So wwJ0001_NN is w((NN-1)*9), and,
                    ' for example, wwJ0015_04 is w(3*9+5) = w(32).
                    Dim wwJ0001_01 As String = w(0)
                    Dim wwJ0001_02 As String = w(9)
                    Dim wwJ0001_03 As String = w(18)
                    Dim wwJ0001_04 As String = w(27)
                    Dim wwJ0001_05 As String = w(36)
                    Dim wwJ0001_06 As String = w(45)
                    Dim wwJ0011_01 As String = w(1)
                    Dim wwJ0011_02 As String = w(10)
                    Dim wwJ0011_03 As String = w(19)
                    Dim wwJ0011_04 As String = w(28)
                    Dim wwJ0011_05 As String = w(37)
                    Dim wwJ0011_06 As String = w(46)
                    Dim wwJ0012_01 As String = w(2)
                    Dim wwJ0012_02 As String = w(11)
                    Dim wwJ0012_03 As String = w(20)
                    Dim wwJ0012_04 As String = w(29)
                    Dim wwJ0012_05 As String = w(38)
                    Dim wwJ0012_06 As String = w(47)
                    Dim wwJ0013_01 As String = w(3)
                    Dim wwJ0013_02 As String = w(12)
                    Dim wwJ0013_03 As String = w(21)
                    Dim wwJ0013_04 As String = w(30)
                    Dim wwJ0013_05 As String = w(39)
                    Dim wwJ0013_06 As String = w(48)
                    Dim wwJ0014_01 As String = w(4)
                    Dim wwJ0014_02 As String = w(13)
                    Dim wwJ0014_03 As String = w(22)
                    Dim wwJ0014_04 As String = w(31)
                    Dim wwJ0014_05 As String = w(40)
                    Dim wwJ0014_06 As String = w(49)
                    Dim wwJ0015_01 As String = w(5)
                    Dim wwJ0015_02 As String = w(14)
                    Dim wwJ0015_03 As String = w(23)
                    Dim wwJ0015_04 As String = w(32)
                    Dim wwJ0015_05 As String = w(41)
                    Dim wwJ0015_06 As String = w(50)
                    Dim wwJ0017_01 As String = w(6)
                    Dim wwJ0017_02 As String = w(15)
                    Dim wwJ0017_03 As String = w(24)
                    Dim wwJ0017_04 As String = w(33)
                    Dim wwJ0017_05 As String = w(42)
                    Dim wwJ0017_06 As String = w(51)
                    Dim wwJ0018_01 As String = w(7)
                    Dim wwJ0018_02 As String = w(16)
                    Dim wwJ0018_03 As String = w(25)
                    Dim wwJ0018_04 As String = w(34)
                    Dim wwJ0018_05 As String = w(43)
                    Dim wwJ0018_06 As String = w(52)
                    Dim wwJ0019_01 As String = w(8)
                    Dim wwJ0019_02 As String = w(17)
                    Dim wwJ0019_03 As String = w(26)
                    Dim wwJ0019_04 As String = w(35)
                    Dim wwJ0019_05 As String = w(44)
                    Dim wwJ0019_06 As String = w(53)

                    ' OUTCNT is never reset in this method, so rows are appended after whatever
                    ' was already in the grid. ReDim Preserve can only resize the last dimension.
                    ' That is why the row index is the second subscript and the 201 fields (0 to
                    ' 200) are the first.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '出力
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Val plus the "00" format zero-pads the prefecture code, so 1 becomes "01".
                    ' The next line pads HCD to three digits the same way, so 7 becomes "007".
                    JISYFDW(1, OUTCNT) = (Val(rs("tb1_TCD")).ToString("00"))
                    JISYFDW(2, OUTCNT) = (Val(rs("tb1_HCD")).ToString("000"))
                    JISYFDW(3, OUTCNT) = "10"
                    ' Read from the clock as each row is written, so rows written across midnight
                    ' can carry different values.
                    JISYFDW(4, OUTCNT) = (Date.Today.ToString("yyMMdd"))
                    ' Field 5 is the value Refer2 returns for column DIV of 保険者マスタ under this
                    ' row's HCD and TCD condition. It is passed through Val and formatted "0", so
                    ' text that Val cannot read as a number becomes "0".
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0"))
                    ' Field 6 is 84 spaces. Entries 7 to 46, 54 to 76 and 133 to 200 of this row
                    ' are not written by this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Right-pads the summary J0001 with spaces until LenB reaches 10. A value
                    ' whose LenB is already 10 or more is kept as it is, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & New String(" ", 10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Each numeric field is a sign character followed by the absolute value
                    ' zero-padded to 12 digits. The sign is "0" for zero or positive and "-" for
                    ' negative, so -1234 gives "-000000001234" and 56 gives "0000000000056". The
                    ' comparison with 0 works on the raw reader value through late binding under
                    ' Option Strict Off. Any fractional part is rounded away by the format, and a
                    ' value with more than 12 integer digits widens the field.
                    JISYFDW(77, OUTCNT) = IIf(rs("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = IIf(rs("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = IIf(rs("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = IIf(rs("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = IIf(rs("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")
                    ' J0017 is multiplied by 100000 before formatting, turning five decimal places
                    ' into integer digits. So 0.12345 becomes 12345 and is written
                    ' "0000000012345".
                    JISYFDW(82, OUTCNT) = IIf(rs("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = IIf(rs("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = IIf(rs("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")

                    ' First detail group (suffix _01, DIV 47). J0001 goes to field 48, and the
                    ' eight numeric values go to fields 85 to 92 in the same order and format as
                    ' summary fields 77 to 84. These values are strings from w, so CDbl converts
                    ' them for the sign test.
                    JISYFDW(48, OUTCNT) = If(LenB(wwJ0001_01) < 10, wwJ0001_01 & New String(" ", 10 - LenB(wwJ0001_01)), wwJ0001_01)
                    JISYFDW(85, OUTCNT) = IIf(CDbl(wwJ0011_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0011_01)).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = IIf(CDbl(wwJ0012_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0012_01)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = IIf(CDbl(wwJ0013_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0013_01)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = IIf(CDbl(wwJ0014_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0014_01)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = IIf(CDbl(wwJ0015_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0015_01)).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = IIf(CDbl(wwJ0017_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(CDbl(wwJ0017_01) * 100000)).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = IIf(CDbl(wwJ0018_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0018_01)).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = IIf(CDbl(wwJ0019_01) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0019_01)).ToString("000000000000")

                    ' Group _02 (DIV 48) uses field 49 and fields 93 to 100. In general, group NN
                    ' uses field 47+NN and numeric fields starting at 85 + (NN-1)*8.
                    JISYFDW(49, OUTCNT) = If(LenB(wwJ0001_02) < 10, wwJ0001_02 & New String(" ", 10 - LenB(wwJ0001_02)), wwJ0001_02)
                    JISYFDW(93, OUTCNT) = IIf(CDbl(wwJ0011_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0011_02)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = IIf(CDbl(wwJ0012_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0012_02)).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = IIf(CDbl(wwJ0013_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0013_02)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = IIf(CDbl(wwJ0014_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0014_02)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = IIf(CDbl(wwJ0015_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0015_02)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = IIf(CDbl(wwJ0017_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(CDbl(wwJ0017_02) * 100000)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = IIf(CDbl(wwJ0018_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0018_02)).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = IIf(CDbl(wwJ0019_02) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0019_02)).ToString("000000000000")

                    ' Group _03 (DIV 49) uses field 50 and fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(wwJ0001_03) < 10, wwJ0001_03 & New String(" ", 10 - LenB(wwJ0001_03)), wwJ0001_03)
                    JISYFDW(101, OUTCNT) = IIf(CDbl(wwJ0011_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0011_03)).ToString("000000000000")
                    JISYFDW(102, OUTCNT) = IIf(CDbl(wwJ0012_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0012_03)).ToString("000000000000")
                    JISYFDW(103, OUTCNT) = IIf(CDbl(wwJ0013_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0013_03)).ToString("000000000000")
                    JISYFDW(104, OUTCNT) = IIf(CDbl(wwJ0014_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0014_03)).ToString("000000000000")
                    JISYFDW(105, OUTCNT) = IIf(CDbl(wwJ0015_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0015_03)).ToString("000000000000")
                    JISYFDW(106, OUTCNT) = IIf(CDbl(wwJ0017_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(CDbl(wwJ0017_03) * 100000)).ToString("000000000000")
                    JISYFDW(107, OUTCNT) = IIf(CDbl(wwJ0018_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0018_03)).ToString("000000000000")
                    JISYFDW(108, OUTCNT) = IIf(CDbl(wwJ0019_03) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0019_03)).ToString("000000000000")

                    ' Group _04 (DIV 50) uses field 51 and fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(wwJ0001_04) < 10, wwJ0001_04 & New String(" ", 10 - LenB(wwJ0001_04)), wwJ0001_04)
                    JISYFDW(109, OUTCNT) = IIf(CDbl(wwJ0011_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0011_04)).ToString("000000000000")
                    JISYFDW(110, OUTCNT) = IIf(CDbl(wwJ0012_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0012_04)).ToString("000000000000")
                    JISYFDW(111, OUTCNT) = IIf(CDbl(wwJ0013_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0013_04)).ToString("000000000000")
                    JISYFDW(112, OUTCNT) = IIf(CDbl(wwJ0014_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0014_04)).ToString("000000000000")
                    JISYFDW(113, OUTCNT) = IIf(CDbl(wwJ0015_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0015_04)).ToString("000000000000")
                    JISYFDW(114, OUTCNT) = IIf(CDbl(wwJ0017_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(CDbl(wwJ0017_04) * 100000)).ToString("000000000000")
                    JISYFDW(115, OUTCNT) = IIf(CDbl(wwJ0018_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0018_04)).ToString("000000000000")
                    JISYFDW(116, OUTCNT) = IIf(CDbl(wwJ0019_04) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0019_04)).ToString("000000000000")

                    ' Group _05 (DIV 51) uses field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(wwJ0001_05) < 10, wwJ0001_05 & New String(" ", 10 - LenB(wwJ0001_05)), wwJ0001_05)
                    JISYFDW(117, OUTCNT) = IIf(CDbl(wwJ0011_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0011_05)).ToString("000000000000")
                    JISYFDW(118, OUTCNT) = IIf(CDbl(wwJ0012_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0012_05)).ToString("000000000000")
                    JISYFDW(119, OUTCNT) = IIf(CDbl(wwJ0013_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0013_05)).ToString("000000000000")
                    JISYFDW(120, OUTCNT) = IIf(CDbl(wwJ0014_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0014_05)).ToString("000000000000")
                    JISYFDW(121, OUTCNT) = IIf(CDbl(wwJ0015_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0015_05)).ToString("000000000000")
                    JISYFDW(122, OUTCNT) = IIf(CDbl(wwJ0017_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(CDbl(wwJ0017_05) * 100000)).ToString("000000000000")
                    JISYFDW(123, OUTCNT) = IIf(CDbl(wwJ0018_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0018_05)).ToString("000000000000")
                    JISYFDW(124, OUTCNT) = IIf(CDbl(wwJ0019_05) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0019_05)).ToString("000000000000")

                    ' Group _06 (DIV 52) uses field 53 and fields 125 to 132, the highest field
                    ' this method fills.
                    JISYFDW(53, OUTCNT) = If(LenB(wwJ0001_06) < 10, wwJ0001_06 & New String(" ", 10 - LenB(wwJ0001_06)), wwJ0001_06)
                    JISYFDW(125, OUTCNT) = IIf(CDbl(wwJ0011_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0011_06)).ToString("000000000000")
                    JISYFDW(126, OUTCNT) = IIf(CDbl(wwJ0012_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0012_06)).ToString("000000000000")
                    JISYFDW(127, OUTCNT) = IIf(CDbl(wwJ0013_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0013_06)).ToString("000000000000")
                    JISYFDW(128, OUTCNT) = IIf(CDbl(wwJ0014_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0014_06)).ToString("000000000000")
                    JISYFDW(129, OUTCNT) = IIf(CDbl(wwJ0015_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0015_06)).ToString("000000000000")
                    JISYFDW(130, OUTCNT) = IIf(CDbl(wwJ0017_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(CDbl(wwJ0017_06) * 100000)).ToString("000000000000")
                    JISYFDW(131, OUTCNT) = IIf(CDbl(wwJ0018_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0018_06)).ToString("000000000000")
                    JISYFDW(132, OUTCNT) = IIf(CDbl(wwJ0019_06) >= 0, "0", "-") & Math.Abs(Decimal.Parse(wwJ0019_06)).ToString("000000000000")
                Loop
            End If
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException.
            ' Rows already appended to JISYFDW and the raised OUTCNT stay as they were when the
            ' failure happened.
            Throw New Exception("DJOY07011FZ10 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, disposing the detail reader first and then the
            ' summary reader.
            If rs1 IsNot Nothing Then rs1.Dispose()
            If Not rs Is Nothing Then
                'レコードセットを閉じる
                rs.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without throwing.
        DJOY07011FZ10 = True
    End Function

    '数値コードをSQLの数値リテラルとして返す
    Private Shared Function ToNumericCodeLiteral2(ByVal value As String) As String
        ' Treats Nothing as empty and trims surrounding whitespace before checking, so " 13 "
        ' yields "13".
        Dim v As String = If(value, "").Trim()
        ' An empty or all-blank code is rejected with ArgumentException instead of leaving an
        ' empty operand in the WHERE clause.
        If v = "" Then
            Throw New ArgumentException("数値コードが不正です")
        End If
        ' Accepts only the characters 0 to 9, so signs, decimal points, quotes and full-width
        ' digits all throw. For example, "1a" throws while "013" passes.
        For Each c As Char In v
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数値コードが不正です")
            End If
        Next
        ' Returns the trimmed digits unchanged, leading zeros included. The caller inserts the
        ' result without quotes, so the SQL reads it as a number literal.
        Return v
    End Function
End Class
