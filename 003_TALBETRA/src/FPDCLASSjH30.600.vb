' Builds one fixed-width record per qualifying insurer row and stores the records in the
' class-level array JISYFDW, with OUTCNT holding the index of the last record written. A base
' query picks the DIV=1 rows of JISY08F31 for a year range and prefecture, optionally narrowed to
' one insurer. For each base row, a self-join pulls the same year, prefecture and insurer's rows
' for DIV 2 to 7, and a further query reads J0151 from JISY08F32. Those values are written into
' numbered fields: codes and dates in 0 to 6, ten-wide text in 47 to 53, and signed 13-character
' amounts in 77 to 140. After a successful call, columns 0 to OUTCNT hold the records. Any failure
' is rethrown with the method name in front, and both readers are disposed on every path.
Option Explicit On
Imports System
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '事業状況表
    Public Function DJOY07031F01(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                      ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the DIV=1 base rows. It stays open for the whole loop while dr02 is
        ' opened and disposed once per query for each base row.
        Dim dr As OdbcDataReader = Nothing
        ' Inner reader shared by both per-row queries. Each reuse disposes the previous reader
        ' first, and Finally disposes whichever one is left.
        Dim dr02 As OdbcDataReader = Nothing
        ' The base query text is built by plain string concatenation, with the filter chosen below
        ' by whether an insurer number was given.
        Dim strSQL As String = ""
        ' Holds the SQL for the per-row queries and is reset to "" before each one is built.
        Dim temp As String = ""

        ' OUTCNT is the column index of the last record written. Starting at -1 puts the first
        ' record in column 0, and a run that finds no rows leaves it at -1.
        OUTCNT = -1

        ' Discards any records from an earlier call. The first dimension (0 to 200) is the field
        ' number and the second is the record, because ReDim Preserve can only grow the last
        ' dimension. Fields not written below keep Nothing.
        ReDim JISYFDW(200, 0)

        ' The base query returns the DIV=1 row of JISY08F31. Its J columns fill field 47 and
        ' fields 77 to 85 of each record, and its NENDO, TCD and HCD key both per-row queries.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY08F31 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. The two branches differ
        ' only by the extra tb1.HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year strings are doubled so they stay inside the literals. A
            ' row passes only if a 保険者マスタ row with the same HCD and TCD exists, the matching 報告マスタ
            ' row has J_FPD=1, and HCD is none of '901' to '914'. A missing 報告マスタ row makes the
            ' subquery NULL, so the comparison fails and that insurer is dropped.
            strSQL = strSQL & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & " and   tb1.DIV=1" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
            & " " _
            & "" _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, with an exact HCD match added so only that one
            ' insurer's rows come back.
            strSQL = strSQL & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & "  and   tb1.HCD=" & ToSqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
            & "  and   tb1.DIV=1" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
            & " " _
            & "" _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07031F01 = False
        Try

            '事業状況表
            dr = dbj.ExecuteSql2(strSQL)
            ' When the base query returns nothing, the loop is skipped. OUTCNT stays -1 and
            ' JISYFDW keeps its single empty column.
            If dr.HasRows = True Then
                ' Each base row adds exactly one record, whether or not the per-row queries find
                ' anything.
                Do While dr.Read

                    ' NENDO is read as a date so it can be written back as yyyy/MM/dd text inside
                    ' the quoted literals of the per-row queries.
                    Dim DATE41 As DateTime = dr("tb1_NENDO")

                    ' In the self-join, columns are named tN_Jxxxx, where alias tN reads DIV N+1.
                    ' So t1 is DIV 2 and t6 is DIV 7.
                    temp = ""
                    ' This joins six copies of JISY08F31 on year, prefecture and insurer, each
                    ' pinned to one DIV value. If any one of the six DIV rows is missing, no row
                    ' comes back at all, and all sixty DATA slots keep their start values.
                    temp = temp & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of one table form a self-join. Each alias brings ten columns,
                    ' sixty in all, which map to DATA slots 0 to 59.
                    temp = temp & " FROM JISY08F31 As t1,JISY08F31 As t2,JISY08F31 As t3,JISY08F31 As t4,JISY08F31 As t5,JISY08F31 As t6"
                    ' The join ties t2 to t6 to t1's NENDO, TCD and HCD. t1 is then fixed to the
                    ' current base row: the date text is quoted, while the TCD and HCD values from
                    ' the base reader are spliced in unquoted.
                    temp = temp & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                    & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                    & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                    & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                    & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                    & " AND  t1.NENDO='" & DATE41.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")
                    ' The database evaluates 01+1 through 06+1 as 2 through 7, so t1 reads DIV 2
                    ' and t6 reads DIV 7. DIV 1 itself comes from the base query, not from this
                    ' join.
                    temp = temp & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Frees the J0151 reader left by the previous base row before the variable is
                    ' reused.
                    If dr02 IsNot Nothing Then dr02.Dispose()
                    dr02 = dbj.ExecuteSql2(temp)

                    ' A new array is created on each pass, so no value carries over from the
                    ' previous base row. The slot index is 10 × (alias number − 1) + column
                    ' position, with J0001 at position 0 and J0011 to J0019 at positions 1 to 9.
                    ' For example, t3_J0014 goes to slot 20 + 4 = 24.
                    Dim DATA(60) As String
                    For k0 As Integer = 0 To 59
                        ' Only the numeric slots are preset to "0". The J0001 slots 0, 10, 20, 30,
                        ' 40 and 50 start as Nothing and stay Nothing when the join finds no row
                        ' or that column is null.
                        If k0 Mod 10 <> 0 Then DATA(k0) = "0"
                    Next
                    ' Only the first joined row is read; any further rows for the same key are
                    ' ignored.
                    If dr02.HasRows = True AndAlso dr02.Read() Then
                        ' Each column is checked for DBNull. A null amount leaves its slot at
                        ' "0" instead of failing the conversion to String.
                        If Not IsDBNull(dr02("t1_J0001")) Then
                            ' A non-null value is stored in its String form. The numeric slots are
                            ' later compared with 0 and passed to Decimal.Parse, so their text
                            ' must read as a number.
                            DATA(0) = dr02("t1_J0001")
                        End If
                        If Not IsDBNull(dr02("t1_J0011")) Then
                            DATA(1) = dr02("t1_J0011")
                        End If
                        If Not IsDBNull(dr02("t1_J0012")) Then
                            DATA(2) = dr02("t1_J0012")
                        End If
                        If Not IsDBNull(dr02("t1_J0013")) Then
                            DATA(3) = dr02("t1_J0013")
                        End If
                        If Not IsDBNull(dr02("t1_J0014")) Then
                            DATA(4) = dr02("t1_J0014")
                        End If
                        If Not IsDBNull(dr02("t1_J0015")) Then
                            DATA(5) = dr02("t1_J0015")
                        End If
                        If Not IsDBNull(dr02("t1_J0016")) Then
                            DATA(6) = dr02("t1_J0016")
                        End If
                        If Not IsDBNull(dr02("t1_J0017")) Then
                            DATA(7) = dr02("t1_J0017")
                        End If
                        If Not IsDBNull(dr02("t1_J0018")) Then
                            DATA(8) = dr02("t1_J0018")
                        End If
                        If Not IsDBNull(dr02("t1_J0019")) Then
                            DATA(9) = dr02("t1_J0019")
                        End If
                        ' From here each alias fills the next block of ten slots: t2 fills 10 to
                        ' 19, t3 fills 20 to 29, and so on up to t6 at 50 to 59.
                        If Not IsDBNull(dr02("t2_J0001")) Then
                            DATA(10) = dr02("t2_J0001")
                        End If
                        If Not IsDBNull(dr02("t2_J0011")) Then
                            DATA(11) = dr02("t2_J0011")
                        End If
                        If Not IsDBNull(dr02("t2_J0012")) Then
                            DATA(12) = dr02("t2_J0012")
                        End If
                        If Not IsDBNull(dr02("t2_J0013")) Then
                            DATA(13) = dr02("t2_J0013")
                        End If
                        If Not IsDBNull(dr02("t2_J0014")) Then
                            DATA(14) = dr02("t2_J0014")
                        End If
                        If Not IsDBNull(dr02("t2_J0015")) Then
                            DATA(15) = dr02("t2_J0015")
                        End If
                        If Not IsDBNull(dr02("t2_J0016")) Then
                            DATA(16) = dr02("t2_J0016")
                        End If
                        If Not IsDBNull(dr02("t2_J0017")) Then
                            DATA(17) = dr02("t2_J0017")
                        End If
                        If Not IsDBNull(dr02("t2_J0018")) Then
                            DATA(18) = dr02("t2_J0018")
                        End If
                        If Not IsDBNull(dr02("t2_J0019")) Then
                            DATA(19) = dr02("t2_J0019")
                        End If
                        If Not IsDBNull(dr02("t3_J0001")) Then
                            DATA(20) = dr02("t3_J0001")
                        End If
                        If Not IsDBNull(dr02("t3_J0011")) Then
                            DATA(21) = dr02("t3_J0011")
                        End If
                        If Not IsDBNull(dr02("t3_J0012")) Then
                            DATA(22) = dr02("t3_J0012")
                        End If
                        If Not IsDBNull(dr02("t3_J0013")) Then
                            DATA(23) = dr02("t3_J0013")
                        End If
                        If Not IsDBNull(dr02("t3_J0014")) Then
                            DATA(24) = dr02("t3_J0014")
                        End If
                        If Not IsDBNull(dr02("t3_J0015")) Then
                            DATA(25) = dr02("t3_J0015")
                        End If
                        If Not IsDBNull(dr02("t3_J0016")) Then
                            DATA(26) = dr02("t3_J0016")
                        End If
                        If Not IsDBNull(dr02("t3_J0017")) Then
                            DATA(27) = dr02("t3_J0017")
                        End If
                        If Not IsDBNull(dr02("t3_J0018")) Then
                            DATA(28) = dr02("t3_J0018")
                        End If
                        If Not IsDBNull(dr02("t3_J0019")) Then
                            DATA(29) = dr02("t3_J0019")
                        End If
                        If Not IsDBNull(dr02("t4_J0001")) Then
                            DATA(30) = dr02("t4_J0001")
                        End If
                        If Not IsDBNull(dr02("t4_J0011")) Then
                            DATA(31) = dr02("t4_J0011")
                        End If
                        If Not IsDBNull(dr02("t4_J0012")) Then
                            DATA(32) = dr02("t4_J0012")
                        End If
                        If Not IsDBNull(dr02("t4_J0013")) Then
                            DATA(33) = dr02("t4_J0013")
                        End If
                        If Not IsDBNull(dr02("t4_J0014")) Then
                            DATA(34) = dr02("t4_J0014")
                        End If
                        If Not IsDBNull(dr02("t4_J0015")) Then
                            DATA(35) = dr02("t4_J0015")
                        End If
                        If Not IsDBNull(dr02("t4_J0016")) Then
                            DATA(36) = dr02("t4_J0016")
                        End If
                        If Not IsDBNull(dr02("t4_J0017")) Then
                            DATA(37) = dr02("t4_J0017")
                        End If
                        If Not IsDBNull(dr02("t4_J0018")) Then
                            DATA(38) = dr02("t4_J0018")
                        End If
                        If Not IsDBNull(dr02("t4_J0019")) Then
                            DATA(39) = dr02("t4_J0019")
                        End If
                        If Not IsDBNull(dr02("t5_J0001")) Then
                            DATA(40) = dr02("t5_J0001")
                        End If
                        If Not IsDBNull(dr02("t5_J0011")) Then
                            DATA(41) = dr02("t5_J0011")
                        End If
                        If Not IsDBNull(dr02("t5_J0012")) Then
                            DATA(42) = dr02("t5_J0012")
                        End If
                        If Not IsDBNull(dr02("t5_J0013")) Then
                            DATA(43) = dr02("t5_J0013")
                        End If
                        If Not IsDBNull(dr02("t5_J0014")) Then
                            DATA(44) = dr02("t5_J0014")
                        End If
                        If Not IsDBNull(dr02("t5_J0015")) Then
                            DATA(45) = dr02("t5_J0015")
                        End If
                        If Not IsDBNull(dr02("t5_J0016")) Then
                            DATA(46) = dr02("t5_J0016")
                        End If
                        If Not IsDBNull(dr02("t5_J0017")) Then
                            DATA(47) = dr02("t5_J0017")
                        End If
                        If Not IsDBNull(dr02("t5_J0018")) Then
                            DATA(48) = dr02("t5_J0018")
                        End If
                        If Not IsDBNull(dr02("t5_J0019")) Then
                            DATA(49) = dr02("t5_J0019")
                        End If
                        If Not IsDBNull(dr02("t6_J0001")) Then
                            DATA(50) = dr02("t6_J0001")
                        End If
                        If Not IsDBNull(dr02("t6_J0011")) Then
                            DATA(51) = dr02("t6_J0011")
                        End If
                        If Not IsDBNull(dr02("t6_J0012")) Then
                            DATA(52) = dr02("t6_J0012")
                        End If
                        If Not IsDBNull(dr02("t6_J0013")) Then
                            DATA(53) = dr02("t6_J0013")
                        End If
                        If Not IsDBNull(dr02("t6_J0014")) Then
                            DATA(54) = dr02("t6_J0014")
                        End If
                        If Not IsDBNull(dr02("t6_J0015")) Then
                            DATA(55) = dr02("t6_J0015")
                        End If
                        If Not IsDBNull(dr02("t6_J0016")) Then
                            DATA(56) = dr02("t6_J0016")
                        End If
                        If Not IsDBNull(dr02("t6_J0017")) Then
                            DATA(57) = dr02("t6_J0017")
                        End If
                        If Not IsDBNull(dr02("t6_J0018")) Then
                            DATA(58) = dr02("t6_J0018")
                        End If
                        If Not IsDBNull(dr02("t6_J0019")) Then
                            DATA(59) = dr02("t6_J0019")
                        End If
                    End If

                    ' The second per-row query reads J0151 from JISY08F32 for the same date,
                    ' prefecture and insurer as the base row.
                    temp = ""
                    temp = temp & "SELECT t1.J0151 As t1_J0151"
                    temp = temp & " FROM JISY08F32 As t1"
                    temp = temp & " WHERE  t1.NENDO='" & DATE41.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")
                    ' Frees the self-join reader before the J0151 query reuses the variable.
                    If dr02 IsNot Nothing Then dr02.Dispose()
                    dr02 = dbj.ExecuteSql2(temp)

                    ' Only slot 0 is used. It stays "0" when there is no row or the column is
                    ' null.
                    Dim DATA_J0151(1) As String
                    DATA_J0151(0) = "0"
                    ' As with the self-join, only the first row is read.
                    If dr02.HasRows = True AndAlso dr02.Read() Then
                        If Not IsDBNull(dr02("t1_J0151")) Then
                            DATA_J0151(0) = dr02("t1_J0151")
                        End If
                    End If

                    ' The J0151 text is used once, for field 140, where it is scaled and
                    ' formatted.
                    Dim J0151 As String = DATA_J0151(0)

                    ' The SEQnn names unpack DATA by DIV block: SEQnn reads slot 10 × (nn − 1) +
                    ' offset. So SEQ01 holds the DIV 2 values and SEQ06 the DIV 7 values. J0001 is
                    ' at offset 0 and may be Nothing, as noted at the preset.
                    Dim J0001_SEQ01 As String = DATA(0)
                    Dim J0001_SEQ02 As String = DATA(10)
                    Dim J0001_SEQ03 As String = DATA(20)
                    Dim J0001_SEQ04 As String = DATA(30)
                    Dim J0001_SEQ05 As String = DATA(40)
                    Dim J0001_SEQ06 As String = DATA(50)

                    ' Offset 1 is J0011. J0012 to J0019 follow at offsets 2 to 9 in the groups
                    ' below.
                    Dim J0011_SEQ01 As String = DATA(1)
                    Dim J0011_SEQ02 As String = DATA(11)
                    Dim J0011_SEQ03 As String = DATA(21)
                    Dim J0011_SEQ04 As String = DATA(31)
                    Dim J0011_SEQ05 As String = DATA(41)
                    Dim J0011_SEQ06 As String = DATA(51)

                    Dim J0012_SEQ01 As String = DATA(2)
                    Dim J0012_SEQ02 As String = DATA(12)
                    Dim J0012_SEQ03 As String = DATA(22)
                    Dim J0012_SEQ04 As String = DATA(32)
                    Dim J0012_SEQ05 As String = DATA(42)
                    Dim J0012_SEQ06 As String = DATA(52)

                    Dim J0013_SEQ01 As String = DATA(3)
                    Dim J0013_SEQ02 As String = DATA(13)
                    Dim J0013_SEQ03 As String = DATA(23)
                    Dim J0013_SEQ04 As String = DATA(33)
                    Dim J0013_SEQ05 As String = DATA(43)
                    Dim J0013_SEQ06 As String = DATA(53)

                    Dim J0014_SEQ01 As String = DATA(4)
                    Dim J0014_SEQ02 As String = DATA(14)
                    Dim J0014_SEQ03 As String = DATA(24)
                    Dim J0014_SEQ04 As String = DATA(34)
                    Dim J0014_SEQ05 As String = DATA(44)
                    Dim J0014_SEQ06 As String = DATA(54)

                    Dim J0015_SEQ01 As String = DATA(5)
                    Dim J0015_SEQ02 As String = DATA(15)
                    Dim J0015_SEQ03 As String = DATA(25)
                    Dim J0015_SEQ04 As String = DATA(35)
                    Dim J0015_SEQ05 As String = DATA(45)
                    Dim J0015_SEQ06 As String = DATA(55)

                    Dim J0016_SEQ01 As String = DATA(6)
                    Dim J0016_SEQ02 As String = DATA(16)
                    Dim J0016_SEQ03 As String = DATA(26)
                    Dim J0016_SEQ04 As String = DATA(36)
                    Dim J0016_SEQ05 As String = DATA(46)
                    Dim J0016_SEQ06 As String = DATA(56)

                    Dim J0017_SEQ01 As String = DATA(7)
                    Dim J0017_SEQ02 As String = DATA(17)
                    Dim J0017_SEQ03 As String = DATA(27)
                    Dim J0017_SEQ04 As String = DATA(37)
                    Dim J0017_SEQ05 As String = DATA(47)
                    Dim J0017_SEQ06 As String = DATA(57)

                    Dim J0018_SEQ01 As String = DATA(8)
                    Dim J0018_SEQ02 As String = DATA(18)
                    Dim J0018_SEQ03 As String = DATA(28)
                    Dim J0018_SEQ04 As String = DATA(38)
                    Dim J0018_SEQ05 As String = DATA(48)
                    Dim J0018_SEQ06 As String = DATA(58)

                    Dim J0019_SEQ01 As String = DATA(9)
                    Dim J0019_SEQ02 As String = DATA(19)
                    Dim J0019_SEQ03 As String = DATA(29)
                    Dim J0019_SEQ04 As String = DATA(39)
                    Dim J0019_SEQ05 As String = DATA(49)
                    Dim J0019_SEQ06 As String = DATA(59)

                    ' Advances to the next record, so after the loop OUTCNT + 1 equals the number
                    ' of base rows processed.
                    OUTCNT = OUTCNT + 1
                    ' Grows the array by one record column and keeps all earlier records. The
                    ' field bound stays 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO. For example, a NENDO of 2023/04/01
                    ' gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Field 1 is TCD as a number padded to two digits, so 5 becomes "05". Val
                    ' reads only the leading numeric part of the value.
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    ' Field 2 is HCD padded to three digits, so 7 becomes "007". The zeros set
                    ' only a minimum width, so a longer code prints in full.
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    ' Every record gets the same "01" in field 3.
                    JISYFDW(3, OUTCNT) = "01"
                    ' Field 4 is today's date as yyMMdd, not NENDO, so the same data gives a
                    ' different record on a different day.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The lookup condition names HCD and TCD. The result is reduced to a
                    ' single digit through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Signed amount form used from here on: a sign character ("0" for zero or
                    ' more, "-" for negative), then the absolute value with at least 12 digits.
                    ' J0151 is first scaled by 100000000. For example, "0.5" becomes 50000000 and
                    ' is written "0000050000000", and "-0.5" gives "-000050000000". J0151 is text,
                    ' so both the comparison and the multiplication turn it into a number.
                    JISYFDW(140, OUTCNT) = If(J0151 >= 0, "0" & Math.Abs(Decimal.Parse(J0151 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0151 * 100000000)).ToString("000000000000"))
                    ' Field 47 is the base row's J0001, padded with trailing spaces up to 10 as
                    ' measured by LenB. Text already 10 or more long passes through unchanged, not
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J0001")) < 10, dr("tb1_J0001") & (New String(" ", 10 - LenB(dr("tb1_J0001")))), dr("tb1_J0001"))
                    ' Fields 77 to 85 take J0011 to J0019 of the DIV 1 base row, in order. For
                    ' example, -42 gives "-000000000042" and 0 gives "0000000000000". Values of 13
                    ' or more digits widen the field, since the zero pattern is only a minimum.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 before formatting, here and in every DIV
                    ' block. For example, 1.5 becomes 150000 and is written "0000000150000".
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"))
                    ' DIV block n (1 for DIV 2 through 6 for DIV 7) writes its J0001 text to field
                    ' 47 + n and its nine amounts to fields 77 + 9n through 85 + 9n. This first
                    ' block, DIV 2, uses field 48 and fields 86 to 94.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001_SEQ01) < 10, J0001_SEQ01 & (New String(" ", 10 - LenB(J0001_SEQ01))), J0001_SEQ01)
                    ' The text slot is compared with 0 as a number. A slot that kept its preset
                    ' "0" prints as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J0011_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_SEQ01)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0012_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_SEQ01)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0013_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_SEQ01)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0014_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_SEQ01)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0015_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_SEQ01)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0016_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_SEQ01)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J0017_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_SEQ01 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_SEQ01 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J0018_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_SEQ01)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0019_SEQ01 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_SEQ01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_SEQ01)).ToString("000000000000"))
                    ' DIV 3 block: J0001 text in field 49 and amounts in fields 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_SEQ02) < 10, J0001_SEQ02 & (New String(" ", 10 - LenB(J0001_SEQ02))), J0001_SEQ02)
                    JISYFDW(95, OUTCNT) = If(J0011_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_SEQ02)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J0012_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_SEQ02)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J0013_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_SEQ02)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J0014_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_SEQ02)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J0015_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_SEQ02)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J0016_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_SEQ02)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J0017_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_SEQ02 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_SEQ02 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J0018_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_SEQ02)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J0019_SEQ02 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_SEQ02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_SEQ02)).ToString("000000000000"))
                    ' DIV 4 block: J0001 text in field 50 and amounts in fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_SEQ03) < 10, J0001_SEQ03 & (New String(" ", 10 - LenB(J0001_SEQ03))), J0001_SEQ03)
                    JISYFDW(104, OUTCNT) = If(J0011_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_SEQ03)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J0012_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_SEQ03)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J0013_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_SEQ03)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J0014_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_SEQ03)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J0015_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_SEQ03)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(J0016_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_SEQ03)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J0017_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_SEQ03 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_SEQ03 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J0018_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_SEQ03)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J0019_SEQ03 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_SEQ03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_SEQ03)).ToString("000000000000"))
                    ' DIV 5 block: J0001 text in field 51 and amounts in fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_SEQ04) < 10, J0001_SEQ04 & (New String(" ", 10 - LenB(J0001_SEQ04))), J0001_SEQ04)
                    JISYFDW(113, OUTCNT) = If(J0011_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_SEQ04)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J0012_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_SEQ04)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J0013_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_SEQ04)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J0014_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_SEQ04)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(J0015_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_SEQ04)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J0016_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_SEQ04)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J0017_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_SEQ04 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_SEQ04 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J0018_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_SEQ04)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J0019_SEQ04 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_SEQ04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_SEQ04)).ToString("000000000000"))
                    ' DIV 6 block: J0001 text in field 52 and amounts in fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_SEQ05) < 10, J0001_SEQ05 & (New String(" ", 10 - LenB(J0001_SEQ05))), J0001_SEQ05)
                    JISYFDW(122, OUTCNT) = If(J0011_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_SEQ05)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J0012_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_SEQ05)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J0013_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_SEQ05)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(J0014_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_SEQ05)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J0015_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_SEQ05)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J0016_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_SEQ05)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J0017_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_SEQ05 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_SEQ05 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J0018_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_SEQ05)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J0019_SEQ05 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_SEQ05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_SEQ05)).ToString("000000000000"))
                    ' DIV 7 block: J0001 text in field 53 and amounts in fields 131 to 139. The
                    ' amounts end just before field 140, which J0151 filled earlier.
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_SEQ06) < 10, J0001_SEQ06 & (New String(" ", 10 - LenB(J0001_SEQ06))), J0001_SEQ06)
                    JISYFDW(131, OUTCNT) = If(J0011_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_SEQ06)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J0012_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_SEQ06)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(J0013_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_SEQ06)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(J0014_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_SEQ06)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(J0015_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_SEQ06)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(J0016_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_SEQ06)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(J0017_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_SEQ06 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_SEQ06 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(J0018_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_SEQ06)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(J0019_SEQ06 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_SEQ06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_SEQ06)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Wraps any SQL or conversion failure with the method name in front and keeps the
            ' original as InnerException. Records already added stay in JISYFDW, and OUTCNT still
            ' counts them.
            Throw New Exception("DJOY07031F01 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. dr02 may still hold the J0151 reader of the
            ' last base row.
            If dr02 IsNot Nothing Then dr02.Dispose()
            ' The outer reader is closed last, after every per-row reader.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception. Any failure leaves
        ' through the rethrow in Catch instead of returning a value.
        DJOY07031F01 = True
    End Function

End Class
