' Builds summary records for a range of years and one prefecture, optionally narrowed to one
' insurer. It reads the qualifying DIV=1 rows of JISY08F31A. For each row it runs a six-way
' self-join to get the same key's DIV 2 to 7 rows, and a second query to get one J0151 value from
' JISY08F32A. Each outer row becomes one column of the class-level JISYFDW grid, which is indexed
' by field number and then record number, and OUTCNT holds the last record index. Numbers are
' written as a sign character plus twelve zero-padded digits, and names are space-padded to ten.
' Callers read JISYFDW and OUTCNT after a True return; any failure comes back as a rethrown
' exception, not as False.
Imports System.IO.Directory

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds go into the SQL as quoted strings with single quotes doubled. The prefecture
    ''' and insurer numbers pass through Val, so "13abc" becomes 13 and an empty or non-numeric
    ''' value becomes 0. An empty insurer number means every insurer in the prefecture.
    ''' </summary>
    Public Function DJOY07035F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The outer reader stays open for the whole loop. rs1 is reused for both inner queries of
        ' each row, so it is disposed before each reassignment and again in Finally.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rs1 As Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim SqlStr1 As String = ""
        ' Holds the current outer row's year so that both inner queries can embed it as a
        ' yyyy/MM/dd literal; in that custom format "/" is the current culture's date separator.
        Dim xNendo As DateTime

        Dim 管理番号(0) As String
        Dim 保険者番号(0) As String

        ' Holds six blocks of ten values. The index is 10*(block-1)+offset, where offset 0 is
        ' J0001 and offsets 1 to 9 are J0011 to J0019. It is reallocated for every outer row.
        Dim JBUFFA(59) As String    '総括票Ａ１
        ' Only slot 0 is used; it receives J0151 from JISY08F32A and ends up in field 140.
        Dim JBUFFC() As String  '総括票Ｃ３

        ' -1 means no record has been written yet. Each accepted outer row increments it before
        ' writing, so afterwards it is the record count minus one, and it stays -1 when nothing
        ' matched.
        OUTCNT = -1

        ' Record number is the second dimension because ReDim Preserve can only resize the last
        ' dimension of an array. This leaves one empty column 0 even when no rows are found.
        ReDim JISYFDW(200, 0)  '定義中連番 =201

        ' Item 1 of each record is read straight from these columns: J0001 as the name and J0011
        ' to J0019 as the nine numbers.
        SqlStr = "Select "
        SqlStr += " tb1.NENDO As tb1_NENDO"
        SqlStr += ", tb1.TCD As tb1_TCD"
        SqlStr += ", tb1.HCD As tb1_HCD"
        SqlStr += ", tb1.NENDO  As tb1_NENDO "
        SqlStr += ", tb1.TCD  As tb1_TCD "
        SqlStr += ", tb1.J0001 As tb1_J0001"
        SqlStr += ", tb1.J0011 As tb1_J0011"
        SqlStr += ", tb1.J0012 As tb1_J0012"
        SqlStr += ", tb1.J0013 As tb1_J0013"
        SqlStr += ", tb1.J0014 As tb1_J0014"
        SqlStr += ", tb1.J0015 As tb1_J0015"
        SqlStr += ", tb1.J0016 As tb1_J0016"
        SqlStr += ", tb1.J0017 As tb1_J0017"
        SqlStr += ", tb1.J0018 As tb1_J0018"
        SqlStr += ", tb1.J0019 As tb1_J0019"
        SqlStr += ", tb1.HCD  As tb1_HCD "
        SqlStr += " from JISY08F31A As tb1 "
        ' Both branches keep these filters: the DIV=1 row only, a matching 保険者マスタ row for the same
        ' TCD and HCD, 報告マスタ.J_FPD equal to 1, and HCD outside 901 to 914. When the 報告マスタ
        ' subselect finds no row it yields NULL, and NULL=1 is not true, so that row is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlStr += " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and  " &
                " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                " and  " &
                " tb1.DIV=1" &
                " and  " &
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and  " &
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the other branch plus an exact HCD match, so a change to one branch's
            ' conditions has to be copied to the other.
            SqlStr += " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and  " &
                " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                "  and  " &
                " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                "  and  " &
                " tb1.DIV=1" &
                " and  " &
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and  " &
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Dim FLAG As Boolean = False
        Dim TBLNAME As String = ""

        Try

            'メイン表　検索
            rs = dbj.ExecuteSql2(SqlStr)
            ' With no rows the loop is skipped and the function still returns True, with OUTCNT
            ' left at -1.
            If rs.HasRows = True Then
                While rs.Read()
                    ' CDate turns the stored year into a date so it can be reformatted for the
                    ' inner queries.
                    xNendo = CDate(rs("tb1_NENDO"))

                    TBLNAME = ""
                    ' Six aliases of the same table, with every column renamed tN_ so that the
                    ' reader can address block N by name.
                    TBLNAME = TBLNAME & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    TBLNAME = TBLNAME & " FROM JISY08F31A As t1,JISY08F31A As t2,JISY08F31A As t3,JISY08F31A As t4,JISY08F31A As t5,JISY08F31A As t6"
                    ' Ties all six aliases to the outer row's NENDO, TCD and HCD key. TCD and HCD
                    ' are taken from the outer reader and concatenated unquoted.
                    TBLNAME = TBLNAME & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " &
                                " t1.NENDO='" & xNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD") & ""
                    ' 01+1 through 06+1 evaluate to 2 through 7, so alias tN holds the DIV N+1
                    ' row. Because these are inner joins, if any one of the six DIV rows is
                    ' missing for the key, no row comes back and all six blocks keep their
                    ' defaults.
                    TBLNAME = TBLNAME + " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Releases the previous row's reader before the variable is reassigned.
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(TBLNAME)

                    ' A fresh 61-slot array for each row, so no value carries over from the
                    ' previous outer row.
                    ReDim JBUFFA(60)
                    ' Presets offsets 1 to 6, 8 and 9 of each block to "0". Offsets 0 and 7 of
                    ' each block (slots 0, 7, 10, 17 and so on) are not in this list.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        JBUFFA(k) = "0"
                    Next

                    ' Only the first joined row is used. A NULL column leaves the slot at whatever
                    ' was preset.
                    If rs1.HasRows AndAlso rs1.Read() Then
                        ' Block t1, the DIV 2 row, fills slots 0 to 9 in column order.
                        If IsDBNull(rs1("t1_J0001")) = False Then JBUFFA(0) = rs1("t1_J0001")
                        If IsDBNull(rs1("t1_J0011")) = False Then JBUFFA(1) = rs1("t1_J0011")
                        If IsDBNull(rs1("t1_J0012")) = False Then JBUFFA(2) = rs1("t1_J0012")
                        If IsDBNull(rs1("t1_J0013")) = False Then JBUFFA(3) = rs1("t1_J0013")
                        If IsDBNull(rs1("t1_J0014")) = False Then JBUFFA(4) = rs1("t1_J0014")
                        If IsDBNull(rs1("t1_J0015")) = False Then JBUFFA(5) = rs1("t1_J0015")
                        If IsDBNull(rs1("t1_J0016")) = False Then JBUFFA(6) = rs1("t1_J0016")
                        If IsDBNull(rs1("t1_J0017")) = False Then JBUFFA(7) = rs1("t1_J0017")
                        If IsDBNull(rs1("t1_J0018")) = False Then JBUFFA(8) = rs1("t1_J0018")
                        If IsDBNull(rs1("t1_J0019")) = False Then JBUFFA(9) = rs1("t1_J0019")
                        '
                        If IsDBNull(rs1("t2_J0001")) = False Then JBUFFA(10) = rs1("t2_J0001")
                        ' Block t2, the DIV 3 row, fills slots 10 to 19. The pattern repeats every
                        ' ten slots, so t3_J0015 lands at 20+5 = 25 and t6_J0019 at 59.
                        If IsDBNull(rs1("t2_J0011")) = False Then JBUFFA(11) = rs1("t2_J0011")
                        If IsDBNull(rs1("t2_J0012")) = False Then JBUFFA(12) = rs1("t2_J0012")
                        If IsDBNull(rs1("t2_J0013")) = False Then JBUFFA(13) = rs1("t2_J0013")
                        If IsDBNull(rs1("t2_J0014")) = False Then JBUFFA(14) = rs1("t2_J0014")
                        If IsDBNull(rs1("t2_J0015")) = False Then JBUFFA(15) = rs1("t2_J0015")
                        If IsDBNull(rs1("t2_J0016")) = False Then JBUFFA(16) = rs1("t2_J0016")
                        If IsDBNull(rs1("t2_J0017")) = False Then JBUFFA(17) = rs1("t2_J0017")
                        If IsDBNull(rs1("t2_J0018")) = False Then JBUFFA(18) = rs1("t2_J0018")
                        If IsDBNull(rs1("t2_J0019")) = False Then JBUFFA(19) = rs1("t2_J0019")
                        '
                        If IsDBNull(rs1("t3_J0001")) = False Then JBUFFA(20) = rs1("t3_J0001")
                        If IsDBNull(rs1("t3_J0011")) = False Then JBUFFA(21) = rs1("t3_J0011")
                        If IsDBNull(rs1("t3_J0012")) = False Then JBUFFA(22) = rs1("t3_J0012")
                        If IsDBNull(rs1("t3_J0013")) = False Then JBUFFA(23) = rs1("t3_J0013")
                        If IsDBNull(rs1("t3_J0014")) = False Then JBUFFA(24) = rs1("t3_J0014")
                        If IsDBNull(rs1("t3_J0015")) = False Then JBUFFA(25) = rs1("t3_J0015")
                        If IsDBNull(rs1("t3_J0016")) = False Then JBUFFA(26) = rs1("t3_J0016")
                        If IsDBNull(rs1("t3_J0017")) = False Then JBUFFA(27) = rs1("t3_J0017")
                        If IsDBNull(rs1("t3_J0018")) = False Then JBUFFA(28) = rs1("t3_J0018")
                        If IsDBNull(rs1("t3_J0019")) = False Then JBUFFA(29) = rs1("t3_J0019")
                        '
                        If IsDBNull(rs1("t4_J0001")) = False Then JBUFFA(30) = rs1("t4_J0001")
                        If IsDBNull(rs1("t4_J0011")) = False Then JBUFFA(31) = rs1("t4_J0011")
                        If IsDBNull(rs1("t4_J0012")) = False Then JBUFFA(32) = rs1("t4_J0012")
                        If IsDBNull(rs1("t4_J0013")) = False Then JBUFFA(33) = rs1("t4_J0013")
                        If IsDBNull(rs1("t4_J0014")) = False Then JBUFFA(34) = rs1("t4_J0014")
                        If IsDBNull(rs1("t4_J0015")) = False Then JBUFFA(35) = rs1("t4_J0015")
                        If IsDBNull(rs1("t4_J0016")) = False Then JBUFFA(36) = rs1("t4_J0016")
                        If IsDBNull(rs1("t4_J0017")) = False Then JBUFFA(37) = rs1("t4_J0017")
                        If IsDBNull(rs1("t4_J0018")) = False Then JBUFFA(38) = rs1("t4_J0018")
                        If IsDBNull(rs1("t4_J0019")) = False Then JBUFFA(39) = rs1("t4_J0019")
                        '
                        If IsDBNull(rs1("t5_J0001")) = False Then JBUFFA(40) = rs1("t5_J0001")
                        If IsDBNull(rs1("t5_J0011")) = False Then JBUFFA(41) = rs1("t5_J0011")
                        If IsDBNull(rs1("t5_J0012")) = False Then JBUFFA(42) = rs1("t5_J0012")
                        If IsDBNull(rs1("t5_J0013")) = False Then JBUFFA(43) = rs1("t5_J0013")
                        If IsDBNull(rs1("t5_J0014")) = False Then JBUFFA(44) = rs1("t5_J0014")
                        If IsDBNull(rs1("t5_J0015")) = False Then JBUFFA(45) = rs1("t5_J0015")
                        If IsDBNull(rs1("t5_J0016")) = False Then JBUFFA(46) = rs1("t5_J0016")
                        If IsDBNull(rs1("t5_J0017")) = False Then JBUFFA(47) = rs1("t5_J0017")
                        If IsDBNull(rs1("t5_J0018")) = False Then JBUFFA(48) = rs1("t5_J0018")
                        If IsDBNull(rs1("t5_J0019")) = False Then JBUFFA(49) = rs1("t5_J0019")
                        '
                        If IsDBNull(rs1("t6_J0001")) = False Then JBUFFA(50) = rs1("t6_J0001")
                        If IsDBNull(rs1("t6_J0011")) = False Then JBUFFA(51) = rs1("t6_J0011")
                        If IsDBNull(rs1("t6_J0012")) = False Then JBUFFA(52) = rs1("t6_J0012")
                        If IsDBNull(rs1("t6_J0013")) = False Then JBUFFA(53) = rs1("t6_J0013")
                        If IsDBNull(rs1("t6_J0014")) = False Then JBUFFA(54) = rs1("t6_J0014")
                        If IsDBNull(rs1("t6_J0015")) = False Then JBUFFA(55) = rs1("t6_J0015")
                        If IsDBNull(rs1("t6_J0016")) = False Then JBUFFA(56) = rs1("t6_J0016")
                        If IsDBNull(rs1("t6_J0017")) = False Then JBUFFA(57) = rs1("t6_J0017")
                        If IsDBNull(rs1("t6_J0018")) = False Then JBUFFA(58) = rs1("t6_J0018")
                        If IsDBNull(rs1("t6_J0019")) = False Then JBUFFA(59) = rs1("t6_J0019")
                    End If
                    ' Second lookup for the same key in JISY08F32A, with no DIV condition.
                    TBLNAME = ""
                    TBLNAME = TBLNAME & "SELECT t1.J0151 As t1_J0151"
                    TBLNAME = TBLNAME & " FROM JISY08F32A As t1"
                    TBLNAME = TBLNAME & " WHERE  t1.NENDO='" & xNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD") & ""

                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(TBLNAME)

                    ' Resets both slots to Nothing. If no row is found or the column is NULL, slot
                    ' 0 stays Nothing.
                    ReDim JBUFFC(1)

                    If rs1.HasRows AndAlso rs1.Read() Then
                        If IsDBNull(rs1("t1_J0151")) = False Then JBUFFC(0) = rs1("t1_J0151")
                    End If

                    ' Regroups the buffer by column: index k holds block tk (DIV k+1). Index 0 is
                    ' used only in J0001, where it holds the J0151 value.
                    Dim J0001(6) As String
                    Dim J0011(6) As String
                    Dim J0012(6) As String
                    Dim J0013(6) As String
                    Dim J0014(6) As String
                    Dim J0015(6) As String
                    Dim J0016(6) As String
                    Dim J0017(6) As String
                    Dim J0018(6) As String
                    Dim J0019(6) As String

                    ' Carries J0151 into the first-name array so that field 140 can read it as
                    ' J0001(0).
                    J0001(0) = JBUFFC(0)

                    ' Names sit at offset 0 of each block, so J0001(k) = JBUFFA(10*(k-1)); for
                    ' example J0001(4) reads slot 30.
                    J0001(1) = JBUFFA(0)
                    J0001(2) = JBUFFA(10)
                    J0001(3) = JBUFFA(20)
                    J0001(4) = JBUFFA(30)
                    J0001(5) = JBUFFA(40)
                    J0001(6) = JBUFFA(50)

                    ' J0011 is offset 1 of each block, so J0011(k) = JBUFFA(10*(k-1)+1); for
                    ' example J0011(3) reads slot 21.
                    J0011(1) = JBUFFA(1)
                    J0011(2) = JBUFFA(11)
                    J0011(3) = JBUFFA(21)
                    J0011(4) = JBUFFA(31)
                    J0011(5) = JBUFFA(41)
                    J0011(6) = JBUFFA(51)

                    J0012(1) = JBUFFA(2)
                    J0012(2) = JBUFFA(12)
                    J0012(3) = JBUFFA(22)
                    J0012(4) = JBUFFA(32)
                    J0012(5) = JBUFFA(42)
                    J0012(6) = JBUFFA(52)

                    J0013(1) = JBUFFA(3)
                    J0013(2) = JBUFFA(13)
                    J0013(3) = JBUFFA(23)
                    J0013(4) = JBUFFA(33)
                    J0013(5) = JBUFFA(43)
                    J0013(6) = JBUFFA(53)

                    J0014(1) = JBUFFA(4)
                    J0014(2) = JBUFFA(14)
                    J0014(3) = JBUFFA(24)
                    J0014(4) = JBUFFA(34)
                    J0014(5) = JBUFFA(44)
                    J0014(6) = JBUFFA(54)

                    J0015(1) = JBUFFA(5)
                    J0015(2) = JBUFFA(15)
                    J0015(3) = JBUFFA(25)
                    J0015(4) = JBUFFA(35)
                    J0015(5) = JBUFFA(45)
                    J0015(6) = JBUFFA(55)

                    J0016(1) = JBUFFA(6)
                    J0016(2) = JBUFFA(16)
                    J0016(3) = JBUFFA(26)
                    J0016(4) = JBUFFA(36)
                    J0016(5) = JBUFFA(46)
                    J0016(6) = JBUFFA(56)

                    ' J0017 is offset 7 of each block, which is the amount that is scaled by 10^5
                    ' when it is written out.
                    J0017(1) = JBUFFA(7)
                    J0017(2) = JBUFFA(17)
                    J0017(3) = JBUFFA(27)
                    J0017(4) = JBUFFA(37)
                    J0017(5) = JBUFFA(47)
                    J0017(6) = JBUFFA(57)

                    J0018(1) = JBUFFA(8)
                    J0018(2) = JBUFFA(18)
                    J0018(3) = JBUFFA(28)
                    J0018(4) = JBUFFA(38)
                    J0018(5) = JBUFFA(48)
                    J0018(6) = JBUFFA(58)

                    J0019(1) = JBUFFA(9)
                    J0019(2) = JBUFFA(19)
                    J0019(3) = JBUFFA(29)
                    J0019(4) = JBUFFA(39)
                    J0019(5) = JBUFFA(49)
                    J0019(6) = JBUFFA(59)

                    '---------------------------- データセットＣ（総括表）--------------------- 
                    OUTCNT = OUTCNT + 1
                    ' Adds one column for this record and keeps earlier records. Fields that are
                    ' not assigned below (for example 7 to 46, 54 to 76 and 141 to 200) stay
                    ' Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year; a NENDO of 2020/04/01 gives "20".
                    JISYFDW(000, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")              '01 年度
                    ' The prefecture number is padded to two digits, so 1 becomes "01".
                    JISYFDW(001, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")                     '02 都道府県番号
                    ' The insurer number is padded to three digits, so 7 becomes "007".
                    JISYFDW(002, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")                    '03 保険者番号
                    JISYFDW(003, OUTCNT) = "01"                                                  '04 総括レコード識別
                    ' Taken from the current clock, so running the same data on another day
                    ' changes this field.
                    JISYFDW(004, OUTCNT) = Date.Today.ToString("yyMMdd")                         '05 作成年月日
                    ' Looks up DIV in 保険者マスタ for this HCD and TCD through Refer2, then formats it
                    ' as a whole number with at least one digit.
                    JISYFDW(005, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")   '06 保険者区分
                    ' Fills field 6 with 84 spaces.
                    JISYFDW(006, OUTCNT) = New String(" ", 84)                                   '07 未定義
                    ' Numeric fields are a sign character ("0" if not negative, "-" if negative)
                    ' followed by the absolute value as at least 12 digits. Here J0151 is scaled
                    ' by 10^8: 0.25 gives 25000000, written "0000025000000", and -0.25 gives
                    ' "-000025000000". The format pads but does not cut, so a value above 12
                    ' digits makes a longer field. A fraction left after scaling is rounded, so
                    ' 3.6 becomes "000000000004".
                    JISYFDW(140, OUTCNT) = If(J0001(0) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0001(0) * 10 ^ 8)).ToString("000000000000") '08 保険者数
                    ' Space-pads the item 1 name until LenB reports 10. A longer value is passed
                    ' through without truncation.
                    JISYFDW(047, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & New String(" ", 10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001")) '09 １  委託元都道府県名
                    ' Item 1 numbers come straight from the outer DIV=1 row, not from JBUFFA.
                    JISYFDW(077, OUTCNT) = If(rs("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000") '10 （１）特定健診受診者数（法第19条第２項）
                    JISYFDW(078, OUTCNT) = If(rs("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000") '11 （１）数のうち表４－３の保険者番号５の健診を受診した者の数(法第19条第２項)（再掲）
                    JISYFDW(079, OUTCNT) = If(rs("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000") '12 （１）特定健診受診率（％）（法第18条第３項第１号）
                    JISYFDW(080, OUTCNT) = If(rs("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000") '13 〔内訳〕委託件数
                    JISYFDW(081, OUTCNT) = If(rs("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000") '14 　　 〔うち表４－３の保険者番号５の健診分〕（再掲）
                    JISYFDW(082, OUTCNT) = If(rs("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000") '15 　　 〔うち表４－３の保険者番号５のうち特定健診以外 〕（再掲）
                    ' The amount is multiplied by 100000 before formatting: 1.5 becomes 150000,
                    ' written "0000000150000".
                    JISYFDW(083, OUTCNT) = If(rs("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000") '16 　　 〔うち委託元から支払われる金額〕（単位：円）
                    JISYFDW(084, OUTCNT) = If(rs("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000") '17 （２）特定保健指導終了者数（法第19条第３項）
                    JISYFDW(085, OUTCNT) = If(rs("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000") '18 （２）上記のうち委託者数 
                    ' The item 2 name is block t1 (DIV 2), which came through J0001(1).
                    JISYFDW(048, OUTCNT) = If(LenB(J0001(1)) < 10, J0001(1) & New String(" ", 10 - LenB(J0001(1))), J0001(1)) '19 ２  委託元都道府県名

                    ' From item 2 on, values come from the buffers filled from blocks t1..t6,
                    ' while item 1 reads straight from the outer row. An amount from a
                    ' missing row or NULL column is still "0" here and is written as zero.
                    JISYFDW(086, OUTCNT) = If(J0011(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0011(1))).ToString("000000000000") '20 （１）特定健診受診者数（法第19条第２項）
                    JISYFDW(087, OUTCNT) = If(J0012(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0012(1))).ToString("000000000000") '21 （１）数のうち表４－３の保険者番号５の健診を受診した者の数(法第19条第２項)（再掲）
                    JISYFDW(088, OUTCNT) = If(J0013(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0013(1))).ToString("000000000000") '22 （１）特定健診受診率（％）（法第18条第３項第１号）
                    JISYFDW(089, OUTCNT) = If(J0014(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0014(1))).ToString("000000000000") '23 〔内訳〕委託件数
                    JISYFDW(090, OUTCNT) = If(J0015(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0015(1))).ToString("000000000000") '24 　　 〔うち表４－３の保険者番号５の健診分〕（再掲）
                    JISYFDW(091, OUTCNT) = If(J0016(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0016(1))).ToString("000000000000") '25 　　 〔うち表４－３の保険者番号５のうち特定健診以外 〕（再掲）
                    ' Same 10^5 scaling as item 1's amount, applied to the t1 block value.
                    JISYFDW(092, OUTCNT) = If(J0017(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0017(1) * 10 ^ 5)).ToString("000000000000") '26 　　 〔うち委託元から支払われる金額〕（単位：円）
                    JISYFDW(093, OUTCNT) = If(J0018(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0018(1))).ToString("000000000000") '27 （２）特定保健指導終了者数（法第19条第３項）
                    JISYFDW(094, OUTCNT) = If(J0019(1) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0019(1))).ToString("000000000000") '28 （２）上記のうち委託者数 
                    ' Item k+1 puts its name at field 47+k and its nine numbers at fields
                    ' 86+9*(k-1) through 94+9*(k-1). For k=3 that is name field 50 and numbers 104
                    ' to 112, matching the lines below.
                    JISYFDW(049, OUTCNT) = If(LenB(J0001(2)) < 10, J0001(2) & New String(" ", 10 - LenB(J0001(2))), J0001(2)) '29 ３  委託元都道府県名

                    ' Item 3 numbers come from block t2 (DIV 3).
                    JISYFDW(095, OUTCNT) = If(J0011(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0011(2))).ToString("000000000000") '30 （１）特定健診受診者数（法第19条第２項）
                    JISYFDW(096, OUTCNT) = If(J0012(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0012(2))).ToString("000000000000") '31 （１）数のうち表４－３の保険者番号５の健診を受診した者の数(法第19条第２項)（再掲）
                    JISYFDW(097, OUTCNT) = If(J0013(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0013(2))).ToString("000000000000") '32 （１）特定健診受診率（％）（法第18条第３項第１号）
                    JISYFDW(098, OUTCNT) = If(J0014(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0014(2))).ToString("000000000000") '33 〔内訳〕委託件数
                    JISYFDW(099, OUTCNT) = If(J0015(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0015(2))).ToString("000000000000") '34 　　 〔うち表４－３の保険者番号５の健診分〕（再掲）
                    JISYFDW(100, OUTCNT) = If(J0016(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0016(2))).ToString("000000000000") '35 　　 〔うち表４－３の保険者番号５のうち特定健診以外 〕（再掲）
                    JISYFDW(101, OUTCNT) = If(J0017(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0017(2) * 10 ^ 5)).ToString("000000000000") '36 　　 〔うち委託元から支払われる金額〕（単位：円）
                    JISYFDW(102, OUTCNT) = If(J0018(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0018(2))).ToString("000000000000") '37 （２）特定保健指導終了者数（法第19条第３項）
                    JISYFDW(103, OUTCNT) = If(J0019(2) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0019(2))).ToString("000000000000") '38 （２）上記のうち委託者数 
                    JISYFDW(050, OUTCNT) = If(LenB(J0001(3)) < 10, J0001(3) & New String(" ", 10 - LenB(J0001(3))), J0001(3)) '39 ４  委託元都道府県名

                    ' Item 4 numbers come from block t3 (DIV 4).
                    JISYFDW(104, OUTCNT) = If(J0011(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0011(3))).ToString("000000000000") '40 （１）特定健診受診者数（法第19条第２項）
                    JISYFDW(105, OUTCNT) = If(J0012(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0012(3))).ToString("000000000000") '41 （１）数のうち表４－３の保険者番号５の健診を受診した者の数(法第19条第２項)（再掲）
                    JISYFDW(106, OUTCNT) = If(J0013(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0013(3))).ToString("000000000000") '42 （１）特定健診受診率（％）（法第18条第３項第１号）
                    JISYFDW(107, OUTCNT) = If(J0014(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0014(3))).ToString("000000000000") '43 〔内訳〕委託件数
                    JISYFDW(108, OUTCNT) = If(J0015(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0015(3))).ToString("000000000000") '44 　　 〔うち表４－３の保険者番号５の健診分〕（再掲）
                    JISYFDW(109, OUTCNT) = If(J0016(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0016(3))).ToString("000000000000") '45 　　 〔うち表４－３の保険者番号５のうち特定健診以外 〕（再掲）
                    JISYFDW(110, OUTCNT) = If(J0017(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0017(3) * 10 ^ 5)).ToString("000000000000") '46 　　 〔うち委託元から支払われる金額〕（単位：円）
                    JISYFDW(111, OUTCNT) = If(J0018(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0018(3))).ToString("000000000000") '47 （２）特定保健指導終了者数（法第19条第３項）
                    JISYFDW(112, OUTCNT) = If(J0019(3) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0019(3))).ToString("000000000000") '48 （２）上記のうち委託者数 
                    JISYFDW(051, OUTCNT) = If(LenB(J0001(4)) < 10, J0001(4) & New String(" ", 10 - LenB(J0001(4))), J0001(4)) '49 ５  委託元都道府県名

                    ' Item 5 numbers come from block t4 (DIV 5), in fields 113 to 121.
                    JISYFDW(113, OUTCNT) = If(J0011(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0011(4))).ToString("000000000000") '50 （１）特定健診受診者数（法第19条第２項）
                    JISYFDW(114, OUTCNT) = If(J0012(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0012(4))).ToString("000000000000") '51 （１）数のうち表４－３の保険者番号５の健診を受診した者の数(法第19条第２項)（再掲）
                    JISYFDW(115, OUTCNT) = If(J0013(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0013(4))).ToString("000000000000") '52 （１）特定健診受診率（％）（法第18条第３項第１号）
                    JISYFDW(116, OUTCNT) = If(J0014(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0014(4))).ToString("000000000000") '53 〔内訳〕委託件数
                    JISYFDW(117, OUTCNT) = If(J0015(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0015(4))).ToString("000000000000") '54 　　 〔うち表４－３の保険者番号５の健診分〕（再掲）
                    JISYFDW(118, OUTCNT) = If(J0016(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0016(4))).ToString("000000000000") '55 　　 〔うち表４－３の保険者番号５のうち特定健診以外 〕（再掲）
                    JISYFDW(119, OUTCNT) = If(J0017(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0017(4) * 10 ^ 5)).ToString("000000000000") '56 　　 〔うち委託元から支払われる金額〕（単位：円）
                    JISYFDW(120, OUTCNT) = If(J0018(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0018(4))).ToString("000000000000") '57 （２）特定保健指導終了者数（法第19条第３項）
                    JISYFDW(121, OUTCNT) = If(J0019(4) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0019(4))).ToString("000000000000") '58 （２）上記のうち委託者数 
                    JISYFDW(052, OUTCNT) = If(LenB(J0001(5)) < 10, J0001(5) & New String(" ", 10 - LenB(J0001(5))), J0001(5)) '59 ６  委託元都道府県名

                    ' Item 6 numbers come from block t5 (DIV 6), in fields 122 to 130.
                    JISYFDW(122, OUTCNT) = If(J0011(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0011(5))).ToString("000000000000") '60 （１）特定健診受診者数（法第19条第２項）
                    JISYFDW(123, OUTCNT) = If(J0012(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0012(5))).ToString("000000000000") '61 （１）数のうち表４－３の保険者番号５の健診を受診した者の数(法第19条第２項)（再掲）
                    JISYFDW(124, OUTCNT) = If(J0013(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0013(5))).ToString("000000000000") '62 （１）特定健診受診率（％）（法第18条第３項第１号）
                    JISYFDW(125, OUTCNT) = If(J0014(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0014(5))).ToString("000000000000") '63 〔内訳〕委託件数
                    JISYFDW(126, OUTCNT) = If(J0015(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0015(5))).ToString("000000000000") '64 　　 〔うち表４－３の保険者番号５の健診分〕（再掲）
                    JISYFDW(127, OUTCNT) = If(J0016(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0016(5))).ToString("000000000000") '65 　　 〔うち表４－３の保険者番号５のうち特定健診以外 〕（再掲）
                    JISYFDW(128, OUTCNT) = If(J0017(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0017(5) * 10 ^ 5)).ToString("000000000000") '66 　　 〔うち委託元から支払われる金額〕（単位：円）
                    JISYFDW(129, OUTCNT) = If(J0018(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0018(5))).ToString("000000000000") '67 （２）特定保健指導終了者数（法第19条第３項）
                    JISYFDW(130, OUTCNT) = If(J0019(5) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0019(5))).ToString("000000000000") '68 （２）上記のうち委託者数 
                    JISYFDW(053, OUTCNT) = If(LenB(J0001(6)) < 10, J0001(6) & New String(" ", 10 - LenB(J0001(6))), J0001(6)) '69 ７  委託元都道府県名

                    ' Item 7 numbers come from block t6 (DIV 7), in fields 131 to 139, which
                    ' closes the run just before field 140.
                    JISYFDW(131, OUTCNT) = If(J0011(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0011(6))).ToString("000000000000") '70 （１）特定健診受診者数（法第19条第２項）
                    JISYFDW(132, OUTCNT) = If(J0012(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0012(6))).ToString("000000000000") '71 （１）数のうち表４－３の保険者番号５の健診を受診した者の数(法第19条第２項)（再掲）
                    JISYFDW(133, OUTCNT) = If(J0013(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0013(6))).ToString("000000000000") '72 （１）特定健診受診率（％）（法第18条第３項第１号）
                    JISYFDW(134, OUTCNT) = If(J0014(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0014(6))).ToString("000000000000") '73 〔内訳〕委託件数
                    JISYFDW(135, OUTCNT) = If(J0015(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0015(6))).ToString("000000000000") '74 　　 〔うち表４－３の保険者番号５の健診分〕（再掲）
                    JISYFDW(136, OUTCNT) = If(J0016(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0016(6))).ToString("000000000000") '75 　　 〔うち表４－３の保険者番号５のうち特定健診以外 〕（再掲）
                    JISYFDW(137, OUTCNT) = If(J0017(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0017(6) * 10 ^ 5)).ToString("000000000000") '76 　　 〔うち委託元から支払われる金額〕（単位：円）
                    JISYFDW(138, OUTCNT) = If(J0018(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0018(6))).ToString("000000000000") '77 （２）特定保健指導終了者数（法第19条第３項）
                    JISYFDW(139, OUTCNT) = If(J0019(6) >= 0, "0", "-") & Math.Abs(Decimal.Parse(J0019(6))).ToString("000000000000") '78 （２）上記のうち委託者数 

                End While
            End If

        Catch ex As Exception
            ' Any query or conversion error is rethrown with the method name prefixed and the
            ' original kept as the inner exception. Records already written to JISYFDW remain, and
            ' OUTCNT counts them.
            Throw New Exception("DJOY07035F01 " & ex.Message, ex)
        Finally
            ' Runs on both the success path and the error path, so neither reader outlives the
            ' call.
            If rs1 IsNot Nothing Then rs1.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try

        ' Reached only when nothing was thrown, so the return value is always True.
        FLAG = True
        Return FLAG
    End Function

End Class
