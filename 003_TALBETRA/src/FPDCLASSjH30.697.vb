' Turns rows of JISY08F41A into fixed-width text fields in the class-level array JISYFDW, one
' column per insurer and year. DJOY07045F01 selects the DIV 1 rows for a prefecture code, a year
' range and, optionally, one insurer. For each of those rows it reads the DIV 2 to 7 rows of the
' same key in one six-way join and one J0151 value from JISY08F42A. It copies them into slot
' arrays, then formats them as sign-and-digit amounts or padded names. NumericCodeLiteral2 accepts
' only integer text for the codes written into the SQL unquoted. OUTCNT and JISYFDW are reset on
' every call.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Fills JISYFDW(0 to 200, column) for every qualifying DIV 1 row and leaves OUTCNT at the last
    ''' column index, or at -1 when no row qualifies. The two year arguments bound NENDO as text in
    ''' a BETWEEN test. The prefecture code is required and must be integer text. An empty insurer
    ''' code means every insurer of the prefecture. The Boolean result carries no information of its
    ''' own: the method either returns True or throws, so callers detect failure only through the
    ''' exception.
    ''' </summary>
    Public Function DJOY07045F01(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        'Variables


        Dim odrA As OdbcDataReader = Nothing
        ' odrB is reused for both lookups of every header row. Each reassignment is preceded by
        ' disposing the previous reader, and the Finally block disposes whichever one is left
        ' open.
        Dim odrB As OdbcDataReader = Nothing

        Dim Ret As Boolean

        Dim sql As String = ""
        ' sql holds the header query. sql1 is cleared and rebuilt for each of the two lookups run
        ' per header row.
        Dim sql1 As String = ""

        ' OUTCNT is shared class state. -1 means no column has been written. It rises by one just
        ' before each column is added, so after the call it equals the number of output columns
        ' minus one.
        OUTCNT = -1

        ' Discards any earlier output. ReDim Preserve can only grow the last dimension, which is
        ' why the field number is the first index and the output column the second. Column 0
        ' exists even when no row qualifies, so callers have to go by OUTCNT, not by the array
        ' bound.
        ReDim JISYFDW(200, 0)

        '事業状況月報

        sql = "Select "
        ' The loop reads back these tb1_ aliases. NENDO, TCD and HCD key the two lookups and
        ' header fields 0 to 2. J0001 becomes name field 47, and J0011 to J0019 become amount
        ' fields 77 to 85 in that order.
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.NENDO  As tb1_NENDO "
        sql = sql & ", tb1.TCD  As tb1_TCD "
        sql = sql & ", tb1.J0001 As tb1_J0001"
        sql = sql & ", tb1.J0011 As tb1_J0011"
        sql = sql & ", tb1.J0012 As tb1_J0012"
        sql = sql & ", tb1.J0013 As tb1_J0013"
        sql = sql & ", tb1.J0014 As tb1_J0014"
        sql = sql & ", tb1.J0015 As tb1_J0015"
        sql = sql & ", tb1.J0016 As tb1_J0016"
        sql = sql & ", tb1.J0017 As tb1_J0017"
        sql = sql & ", tb1.J0018 As tb1_J0018"
        sql = sql & ", tb1.J0019 As tb1_J0019"
        sql = sql & ", tb1.HCD  As tb1_HCD "
        ' Header rows come from this same table with DIV = 1. The later join picks DIV 2 to 7 for
        ' the same NENDO, TCD and HCD.
        sql = sql & " from JISY08F41A As tb1 "
        ' An empty insurer code selects every insurer of the prefecture. A Nothing argument also
        ' takes this branch, because the VB string = operator treats Nothing as an empty string.
        ' Otherwise the code is checked and added as an HCD filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with embedded single quotes doubled, so each one stays a
            ' single literal. TCD goes in unquoted after the integer check. EXISTS keeps only
            ' insurers listed in 保険者マスタ under the same TCD. The J_FPD subquery must yield exactly
            ' 1: with no 報告マスタ row it is NULL and the row is dropped, and in standard SQL more
            ' than one matching row makes the whole query fail. The fourteen <> tests drop HCD 901
            ' to 914.
            sql = sql & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & NumericCodeLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                    & " and " _
                    & "  tb1.DIV=1" _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' These are the same filters plus a single insurer. Both codes pass through
            ' NumericCodeLiteral2 here, before the Try. Non-integer text therefore throws
            ' ArgumentException without the method-name prefix that the Catch adds, and before any
            ' query runs.
            sql = sql & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & NumericCodeLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                    & "  and " _
                    & "  tb1.HCD=" & NumericCodeLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                    & "  and " _
                    & "  tb1.DIV=1" _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Ret is set False before the Try and True after it. It only records that the Try block
        ' ran to its end.
        Ret = False
        ' Everything from the header query to the last field sits in this Try. Any database,
        ' conversion or parse failure is rethrown with the method name in front.
        Try
            ' The header reader stays open for the whole loop while the two lookups and the Refer2
            ' call run for each of its rows.
            odrA = dbj.ExecuteSql2(sql)

            ' With no header rows the loop is skipped, OUTCNT stays -1 and the method still
            ' returns True.
            If odrA.HasRows Then

                ' Each header row produces one output column, in the order the reader returns the
                ' rows. The header query has no ORDER BY, so that order is left to the database.
                Do Until odrA.Read = False

                    Dim HCD As String      'C(002)
                    Dim TCD As String      'C(002)

                    Dim nendo As Date = Nothing

                    ' NENDO is taken as a Date. A NULL or non-date value fails this conversion,
                    ' and the Catch wraps the exception. The Date is used only to rebuild the
                    ' NENDO literal of the two lookups.
                    nendo = odrA("tb1_NENDO")

                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '名称マスタ（特殖法）

                    sql1 = ""
                    ' t1 to t6 each stand for one DIV row and contribute J0001 plus J0011 to
                    ' J0019. That makes ten columns per alias and sixty in all, read back by alias
                    ' name below.
                    sql1 = sql1 & "SELECT " _
                            & "t1.J0001 As t1_J0001," _
                            & "t1.J0011 As t1_J0011," _
                            & "t1.J0012 As t1_J0012," _
                            & "t1.J0013 As t1_J0013," _
                            & "t1.J0014 As t1_J0014," _
                            & "t1.J0015 As t1_J0015," _
                            & "t1.J0016 As t1_J0016," _
                            & "t1.J0017 As t1_J0017," _
                            & "t1.J0018 As t1_J0018," _
                            & "t1.J0019 As t1_J0019," _
                            & "t2.J0001 As t2_J0001," _
                            & "t2.J0011 As t2_J0011," _
                            & "t2.J0012 As t2_J0012," _
                            & "t2.J0013 As t2_J0013," _
                            & "t2.J0014 As t2_J0014," _
                            & "t2.J0015 As t2_J0015," _
                            & "t2.J0016 As t2_J0016," _
                            & "t2.J0017 As t2_J0017," _
                            & "t2.J0018 As t2_J0018," _
                            & "t2.J0019 As t2_J0019," _
                            & "t3.J0001 As t3_J0001," _
                            & "t3.J0011 As t3_J0011," _
                            & "t3.J0012 As t3_J0012," _
                            & "t3.J0013 As t3_J0013," _
                            & "t3.J0014 As t3_J0014," _
                            & "t3.J0015 As t3_J0015," _
                            & "t3.J0016 As t3_J0016," _
                            & "t3.J0017 As t3_J0017," _
                            & "t3.J0018 As t3_J0018," _
                            & "t3.J0019 As t3_J0019," _
                            & "t4.J0001 As t4_J0001," _
                            & "t4.J0011 As t4_J0011," _
                            & "t4.J0012 As t4_J0012," _
                            & "t4.J0013 As t4_J0013," _
                            & "t4.J0014 As t4_J0014," _
                            & "t4.J0015 As t4_J0015," _
                            & "t4.J0016 As t4_J0016," _
                            & "t4.J0017 As t4_J0017," _
                            & "t4.J0018 As t4_J0018," _
                            & "t4.J0019 As t4_J0019," _
                            & "t5.J0001 As t5_J0001," _
                            & "t5.J0011 As t5_J0011," _
                            & "t5.J0012 As t5_J0012," _
                            & "t5.J0013 As t5_J0013," _
                            & "t5.J0014 As t5_J0014," _
                            & "t5.J0015 As t5_J0015," _
                            & "t5.J0016 As t5_J0016," _
                            & "t5.J0017 As t5_J0017," _
                            & "t5.J0018 As t5_J0018," _
                            & "t5.J0019 As t5_J0019," _
                            & "t6.J0001 As t6_J0001," _
                            & "t6.J0011 As t6_J0011," _
                            & "t6.J0012 As t6_J0012," _
                            & "t6.J0013 As t6_J0013," _
                            & "t6.J0014 As t6_J0014," _
                            & "t6.J0015 As t6_J0015," _
                            & "t6.J0016 As t6_J0016," _
                            & "t6.J0017 As t6_J0017," _
                            & "t6.J0018 As t6_J0018," _
                            & "t6.J0019 As t6_J0019"

                    ' The NENDO literal is formatted as yyyy/MM/dd. In a .NET custom date format,
                    ' / is the current culture's date separator, so the literal's text depends on
                    ' the culture the process runs under.
                    sql1 = sql1 & " FROM JISY08F41A As t1,JISY08F41A As t2,JISY08F41A As t3,JISY08F41A As t4,JISY08F41A As t5,JISY08F41A As t6"
                    ' This is an inner join on NENDO, TCD and HCD, so all six DIV rows must exist
                    ' for the insurer and year. If any one is missing, no row comes back and every
                    ' J_DW slot keeps its start value. TCD and HCD go in unquoted, straight from the
                    ' header row.
                    sql1 = sql1 & " WHERE " _
                        & "t1.NENDO = t2.NENDO " _
                        & "AND " _
                        & "t1.TCD   = t2.TCD " _
                        & "AND " _
                        & "t1.HCD   = t2.HCD " _
                        & "AND " _
                        & "t1.NENDO = t3.NENDO " _
                        & "AND " _
                        & "t1.TCD   = t3.TCD " _
                        & "AND " _
                        & "t1.HCD   = t3.HCD " _
                        & "AND " _
                        & "t1.NENDO = t4.NENDO " _
                        & "AND " _
                        & "t1.TCD   = t4.TCD " _
                        & "AND " _
                        & "t1.HCD   = t4.HCD " _
                        & "AND " _
                        & "t1.NENDO = t5.NENDO " _
                        & "AND " _
                        & "t1.TCD   = t5.TCD " _
                        & "AND " _
                        & "t1.HCD   = t5.HCD " _
                        & "AND " _
                        & "t1.NENDO = t6.NENDO " _
                        & "AND " _
                        & "t1.TCD   = t6.TCD " _
                        & "AND " _
                        & "t1.HCD   = t6.HCD " _
                        & "AND " _
                        & " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' " _
                        & "AND " _
                        & "t1.TCD=" & odrA("tb1_TCD") _
                        & " AND " _
                        & "t1.HCD=" & odrA("tb1_HCD")
                    ' SQL evaluates 01+1 through 06+1 as integers, so t1 to t6 match DIV 2 to 7,
                    ' one DIV each. With DIV 1 as the header, each insurer-year spans seven rows
                    ' of this table.
                    sql1 = sql1 & " AND t1.DIV=01+1" & _
                                " AND t2.DIV=02+1" & _
                                " AND t3.DIV=03+1" & _
                                " AND t4.DIV=04+1" & _
                                " AND t5.DIV=05+1" & _
                                " AND t6.DIV=06+1"
                    ' On the first header row odrB is still Nothing. On later rows this closes the
                    ' reader left open by the previous J0151 lookup before a new one is opened.
                    If odrB IsNot Nothing Then odrB.Dispose()
                    odrB = dbj.ExecuteSql2(sql1)

                    ' Slot index = (alias number - 1) * 10 + position, where position 0 is J0001
                    ' and positions 1 to 9 are J0011 to J0019. For example, t4_J0013 lands in 3 *
                    ' 10 + 3 = 33. Index 60 is never filled. A NULL column leaves its slot at its
                    ' start value ("0" for the amounts).
                    Dim J_DW(0 To 60) As String
                    ' The list leaves out 0, 7, 10, 17, 20, 27, 30, 37, 40, 47, 50, 57 and 60.
                    ' Position 0 of each block holds J0001 text and position 7 holds J0017. Those
                    ' slots start as Nothing, not "0", when the join returns no row or the column
                    ' is NULL.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        J_DW(k) = "0"
                    Next

                    ' Only the first joined row is read. When no row comes back, every slot keeps
                    ' its start value.
                    If odrB.HasRows AndAlso odrB.Read() Then
                        ' Skipping NULLs keeps the slot at its start value instead of DBNull, so later
                        ' string handling never sees a DBNull value.
                        If IsDBNull(odrB("t1_J0001")) = False Then
                            ' Slots 0 to 9 come from t1, the DIV 2 row. Slot 0 becomes name field
                            ' 48, and slots 1 to 9 become amount fields 86 to 94.
                            J_DW(0) = odrB("t1_J0001")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0011")) = False Then
                            J_DW(1) = odrB("t1_J0011")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0012")) = False Then
                            J_DW(2) = odrB("t1_J0012")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0013")) = False Then
                            J_DW(3) = odrB("t1_J0013")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0014")) = False Then
                            J_DW(4) = odrB("t1_J0014")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0015")) = False Then
                            J_DW(5) = odrB("t1_J0015")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0016")) = False Then
                            J_DW(6) = odrB("t1_J0016")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0017")) = False Then
                            J_DW(7) = odrB("t1_J0017")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0018")) = False Then
                            J_DW(8) = odrB("t1_J0018")              '収入
                        End If
                        If IsDBNull(odrB("t1_J0019")) = False Then
                            J_DW(9) = odrB("t1_J0019")              '収入
                        End If
                        ' Slots 10 to 19 come from t2, the DIV 3 row. Slot 10 becomes name field
                        ' 49, and slots 11 to 19 become fields 95 to 103.
                        If IsDBNull(odrB("t2_J0001")) = False Then
                            J_DW(10) = odrB("t2_J0001")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0011")) = False Then
                            J_DW(11) = odrB("t2_J0011")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0012")) = False Then
                            J_DW(12) = odrB("t2_J0012")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0013")) = False Then
                            J_DW(13) = odrB("t2_J0013")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0014")) = False Then
                            J_DW(14) = odrB("t2_J0014")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0015")) = False Then
                            J_DW(15) = odrB("t2_J0015")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0016")) = False Then
                            J_DW(16) = odrB("t2_J0016")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0017")) = False Then
                            J_DW(17) = odrB("t2_J0017")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0018")) = False Then
                            J_DW(18) = odrB("t2_J0018")              '収入
                        End If
                        If IsDBNull(odrB("t2_J0019")) = False Then
                            J_DW(19) = odrB("t2_J0019")              '収入
                        End If
                        ' Slots 20 to 29 come from t3, the DIV 4 row. Slot 20 becomes name field
                        ' 50, and slots 21 to 29 become fields 104 to 112.
                        If IsDBNull(odrB("t3_J0001")) = False Then
                            J_DW(20) = odrB("t3_J0001")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0011")) = False Then
                            J_DW(21) = odrB("t3_J0011")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0012")) = False Then
                            J_DW(22) = odrB("t3_J0012")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0013")) = False Then
                            J_DW(23) = odrB("t3_J0013")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0014")) = False Then
                            J_DW(24) = odrB("t3_J0014")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0015")) = False Then
                            J_DW(25) = odrB("t3_J0015")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0016")) = False Then
                            J_DW(26) = odrB("t3_J0016")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0017")) = False Then
                            J_DW(27) = odrB("t3_J0017")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0018")) = False Then
                            J_DW(28) = odrB("t3_J0018")              '収入
                        End If
                        If IsDBNull(odrB("t3_J0019")) = False Then
                            J_DW(29) = odrB("t3_J0019")              '収入
                        End If
                        ' Slots 30 to 39 come from t4, the DIV 5 row. Slot 30 becomes name field
                        ' 51, and slots 31 to 39 become fields 113 to 121.
                        If IsDBNull(odrB("t4_J0001")) = False Then
                            J_DW(30) = odrB("t4_J0001")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0011")) = False Then
                            J_DW(31) = odrB("t4_J0011")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0012")) = False Then
                            J_DW(32) = odrB("t4_J0012")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0013")) = False Then
                            J_DW(33) = odrB("t4_J0013")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0014")) = False Then
                            J_DW(34) = odrB("t4_J0014")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0015")) = False Then
                            J_DW(35) = odrB("t4_J0015")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0016")) = False Then
                            J_DW(36) = odrB("t4_J0016")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0017")) = False Then
                            J_DW(37) = odrB("t4_J0017")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0018")) = False Then
                            J_DW(38) = odrB("t4_J0018")              '収入
                        End If
                        If IsDBNull(odrB("t4_J0019")) = False Then
                            J_DW(39) = odrB("t4_J0019")              '収入
                        End If
                        ' Slots 40 to 49 come from t5, the DIV 6 row. Slot 40 becomes name field
                        ' 52, and slots 41 to 49 become fields 122 to 130.
                        If IsDBNull(odrB("t5_J0001")) = False Then
                            J_DW(40) = odrB("t5_J0001")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0011")) = False Then
                            J_DW(41) = odrB("t5_J0011")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0012")) = False Then
                            J_DW(42) = odrB("t5_J0012")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0013")) = False Then
                            J_DW(43) = odrB("t5_J0013")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0014")) = False Then
                            J_DW(44) = odrB("t5_J0014")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0015")) = False Then
                            J_DW(45) = odrB("t5_J0015")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0016")) = False Then
                            J_DW(46) = odrB("t5_J0016")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0017")) = False Then
                            J_DW(47) = odrB("t5_J0017")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0018")) = False Then
                            J_DW(48) = odrB("t5_J0018")              '収入
                        End If
                        If IsDBNull(odrB("t5_J0019")) = False Then
                            J_DW(49) = odrB("t5_J0019")              '収入
                        End If
                        ' Slots 50 to 59 come from t6, the DIV 7 row, and are the last slots
                        ' written. Slot 50 becomes name field 53, and slots 51 to 59 become fields
                        ' 131 to 139.
                        If IsDBNull(odrB("t6_J0001")) = False Then
                            J_DW(50) = odrB("t6_J0001")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0011")) = False Then
                            J_DW(51) = odrB("t6_J0011")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0012")) = False Then
                            J_DW(52) = odrB("t6_J0012")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0013")) = False Then
                            J_DW(53) = odrB("t6_J0013")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0014")) = False Then
                            J_DW(54) = odrB("t6_J0014")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0015")) = False Then
                            J_DW(55) = odrB("t6_J0015")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0016")) = False Then
                            J_DW(56) = odrB("t6_J0016")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0017")) = False Then
                            J_DW(57) = odrB("t6_J0017")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0018")) = False Then
                            J_DW(58) = odrB("t6_J0018")              '収入
                        End If
                        If IsDBNull(odrB("t6_J0019")) = False Then
                            J_DW(59) = odrB("t6_J0019")              '収入
                        End If
                    End If

                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '住宅貸付金関係計［Ｊ０１５１］

                    sql1 = ""
                    ' J0151 comes from JISY08F42A for the same NENDO, TCD and HCD, with no DIV
                    ' filter. Only this one column is fetched, and only the first returned row is
                    ' used.
                    sql1 = sql1 & "SELECT " _
                            & "t1.J0151 As t1_J0151"


                    sql1 = sql1 & " FROM JISY08F42A As t1"
                    sql1 = sql1 & " WHERE  " _
                                & "t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' " _
                                & "AND " _
                                & "t1.TCD=" & odrA("tb1_TCD") _
                                & " AND " _
                                & "t1.HCD=" & odrA("tb1_HCD")
                    If odrB IsNot Nothing Then odrB.Dispose()
                    odrB = dbj.ExecuteSql2(sql1)

                    ' Two slots are declared, but only index 0 is assigned. It stays Nothing when
                    ' the lookup returns no row or a NULL.
                    Dim J_DWS(0 To 2 - 1) As String

                    If odrB.HasRows AndAlso odrB.Read() Then
                        '現物給付
                        If IsDBNull(odrB("t1_J0151")) = False Then
                            J_DWS(0) = odrB("t1_J0151")
                        End If
                    End If

                    ' J0301 feeds only field 140, where it is multiplied by 100000000 before
                    ' formatting. For example, 1.5 becomes 150000000 and is written as 0 followed
                    ' by 000150000000.
                    Dim J0301 As String = J_DWS(0)      '収入      住宅貸付金関係計
                    ' The locals below only rename J_DW slots, and their trailing labels are no
                    ' guide to where values end up. Slot 10d holds the J0001 text of DIV d+2 and
                    ' goes to name field 48+d; for example, J_DW(30) goes to field 51. Slot 10d+p,
                    ' for p from 1 to 9, holds the p-th of J0011 to J0019 and goes to amount field
                    ' 86+9d+p-1; for example, J_DW(33) goes to field 86+27+2 = 115.
                    Dim J0001 As String = J_DW(0)      '収入      前年度決算済入額
                    ' Every local below except J0301 reaches Decimal.Parse or LenB. An amount slot
                    ' not filled because a DIV row or column was missing is written as zero.
                    Dim J0011 As String = J_DW(10)      '収入      国庫補助金
                    Dim J0012 As String = J_DW(20)      '収入      助成金
                    Dim J0013 As String = J_DW(30)      '収入      諸負担金
                    Dim J0014 As String = J_DW(40)      '収入      借入金
                    Dim J0015 As String = J_DW(50)      '収入      寄附金
                    Dim J0016 As String = J_DW(1)      '収入      登録免許税交付金
                    Dim J0017 As String = J_DW(11)      '収入      資本勘定引揚額
                    Dim J0018 As String = J_DW(21)      '収入      雑収入
                    Dim J0019 As String = J_DW(31)      '収入      計
                    Dim J0201 As String = J_DW(41)      '支出      管理費
                    Dim J0101 As String = J_DW(51)      '支出      事業費
                    Dim J0401 As String = J_DW(2)      '支出      計
                    Dim J0402 As String = J_DW(12)      '支出      当該年度決算済支出額
                    Dim J0102 As String = J_DW(22)      '支出      翌年度繰越額
                    Dim J0140 As String = J_DW(32)      '支出      この欄に数値を記載しないでください
                    Dim J0102z As String = J_DW(42)      '収入      償還金
                    Dim J0101z As String = J_DW(52)      '収入      公社借入金
                    Dim J0007 As String = J_DW(3)      '支出      償還金
                    Dim J0008 As String = J_DW(13)      '支出      資本勘定引揚額
                    Dim J0009 As String = J_DW(23)      '支出      雑支出
                    Dim J0012w As String = J_DW(33)      '支出      計
                    Dim J0001y As String = J_DW(43)      '収入      旧法繰入金
                    Dim J0002y As String = J_DW(53)      '収入      運営・資本費
                    Dim J0038y As String = J_DW(4)      '収入      物件費
                    Dim J0039y As String = J_DW(14)      '収入      人件費
                    Dim J0004y As String = J_DW(24)      '収入      支払利息
                    Dim J0005y As String = J_DW(34)      '収入      雑支出
                    Dim J0009y As String = J_DW(44)      '収入      事業費計
                    Dim J0010y As String = J_DW(54)      '収入      一般管理費
                    Dim J0040y As String = J_DW(5)      '収入      計
                    Dim J0041y As String = J_DW(15)      '収入      国庫分
                    Dim J0042y As String = J_DW(25)      '収入      当年度決算済支出額
                    Dim J0030y As String = J_DW(35)      '収入      翌年度繰越額
                    Dim J0032y As String = J_DW(45)      '収入      　事業費
                    Dim J0033y As String = J_DW(55)      '収入      　資本勘定へ引揚額
                    Dim J0006y As String = J_DW(6)      '収入      雑支出
                    Dim J0034y As String = J_DW(16)      '収入      　計
                    Dim J0036y As String = J_DW(26)      '収入      　事業費
                    Dim J0037y As String = J_DW(36)      '収入      　資本勘定へ引揚額
                    Dim J0007y As String = J_DW(46)      '収入      雑支出
                    Dim J0008y As String = J_DW(56)      '収入      旧事業償還金
                    ' Every position-7 slot (7, 17, 27, 37, 47, 57) is multiplied by 100000 when
                    ' formatted, into fields 92, 101, 110, 119, 128 and 137. Header field 83 gets
                    ' the same treatment for tb1_J0017. For example, 12 becomes 1200000 and is
                    ' written as 0 followed by 000001200000.
                    Dim J0066y As String = J_DW(7)      '収入      新事業借入金
                    Dim J0068y As String = J_DW(17)      '収入      計
                    Dim J0012y As String = J_DW(27)      '収入      新事業償還金
                    Dim J0013y As String = J_DW(37)      '収入      資本勘定へ引揚額
                    Dim J0015y As String = J_DW(47)      '収入      　事業費
                    Dim J0016y As String = J_DW(57)      '収入      　（）
                    Dim J0014y As String = J_DW(8)      '収入      　計
                    Dim J0017y As String = J_DW(18)      '収入      一般管理費
                    Dim J0043y As String = J_DW(28)      '収入      旧事業乙勘定償還金
                    Dim J0069y As String = J_DW(38)      '収入      新事業乙勘定借入金
                    Dim J0044y As String = J_DW(48)      '収入      新事業乙勘定償還金
                    Dim J0045y As String = J_DW(58)      '収入      資本勘定へ引揚額
                    ' The position-9 slots (9, 19, 29, 39, 49, 59) hold J0019 of each DIV. They go
                    ' to fields 94, 103, 112, 121, 130 and 139, the last field of each nine-field
                    ' amount block.
                    Dim J0070y As String = J_DW(9)      '収入      計
                    Dim J0071y As String = J_DW(19)
                    Dim J0072y As String = J_DW(29)
                    Dim J0073y As String = J_DW(39)
                    Dim J0074y As String = J_DW(49)
                    Dim J0075y As String = J_DW(59)


                    ' The column is counted only after both lookups succeed. A failure in them
                    ' adds no column, but a failure while formatting leaves a counted, partly
                    ' filled column. Fields 0 to 6 form the header: the two-digit NENDO year, TCD
                    ' in format 00 (5 gives 05, 123 stays 123), HCD in format 000 (7 gives 007),
                    ' the constant 01, today's date as yyMMdd, this insurer's 保険者マスタ DIV via
                    ' Refer2 and Val, and 84 spaces.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve keeps the earlier columns and adds one empty column. Each
                    ' amount field is a sign character, 0 for zero or more and - below zero,
                    ' followed by the absolute value in 12 digits; for example, -1234 gives - then
                    ' 000000001234. A value of 10^12 or more prints extra digits and lengthens the
                    ' field. Name fields 47 to 53 are padded with trailing spaces to 10 by LenB,
                    ' and longer text is kept whole. Fields this method never assigns stay
                    ' Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '1.   レコード識別
                    JISYFDW(0, OUTCNT) = Date.Parse(odrA("tb1_NENDO")).ToString("yy")
                    '2.   団体コード
                    JISYFDW(1, OUTCNT) = Val(odrA("tb1_TCD")).ToString("00")                                   'C(2)
                    '3.   保険者コード
                    JISYFDW(2, OUTCNT) = Val(odrA("tb1_HCD")).ToString("000")                                   'C(2)
                    '4.   帳票コード
                    JISYFDW(3, OUTCNT) = "01"
                    '5.   作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                          'C(6)

                    '６．審査支払機関コード
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", ("DIV"), "HCD=" & odrA("tb1_HCD") & " and TCD=" & odrA("tb1_TCD"))).ToString("0")
                    '　２･ブランク
                    JISYFDW(6, OUTCNT) = New String(" ", 84)              ''C)84)

                    '住宅貸付金関係計
                    JISYFDW(140, OUTCNT) = If(CDbl(J0301) >= 0, "0" + Abs(Decimal.Parse(CDbl(J0301) * 100000000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(CDbl(J0301) * 100000000)).ToString("000000000000"))
                    '収入 国庫補助金用
                    '２．金額
                    JISYFDW(47, OUTCNT) = If(LenB(odrA("tb1_J0001")) < 10, odrA("tb1_J0001") & New String(" ", 10 - LenB(odrA("tb1_J0001"))), odrA("tb1_J0001"))            ''C)知事など名称
                    '收入 国庫補助金
                    JISYFDW(77, OUTCNT) = If(odrA("tb1_J0011") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0011"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0011"))).ToString("000000000000"))
                    '収入 (新事業 繰越事業費)
                    JISYFDW(78, OUTCNT) = If(odrA("tb1_J0012") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0012"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0012"))).ToString("000000000000"))
                    '収入 （その他の国庫補助金)
                    JISYFDW(79, OUTCNT) = If(odrA("tb1_J0013") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0013"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0013"))).ToString("000000000000"))
                    '収入 助成金
                    JISYFDW(80, OUTCNT) = If(odrA("tb1_J0014") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0014"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0014"))).ToString("000000000000"))
                    '収入 諸負担金
                    JISYFDW(81, OUTCNT) = If(odrA("tb1_J0015") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0015"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0015"))).ToString("000000000000"))
                    '収入 借入金
                    JISYFDW(82, OUTCNT) = If(odrA("tb1_J0016") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0016"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0016"))).ToString("000000000000"))
                    '収入 寄附金
                    JISYFDW(83, OUTCNT) = If(odrA("tb1_J0017") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0017") * 100000)).ToString("000000000000"))         '登録免許税交付金の単位修正
                    '収入 登録免許税交付金
                    JISYFDW(84, OUTCNT) = If(odrA("tb1_J0018") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0018"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0018"))).ToString("000000000000"))
                    '収入 資本勘定引揚額
                    JISYFDW(85, OUTCNT) = If(odrA("tb1_J0019") >= 0, "0" + Abs(Decimal.Parse(odrA("tb1_J0019"))).ToString("000000000000"), "-" + Abs(Decimal.Parse(odrA("tb1_J0019"))).ToString("000000000000"))
                    '支出 他の国庫補助金
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & New String(" ", 10 - LenB(J0001)), J0001)          ''C)知事など名称
                    '支出 国庫補助金
                    JISYFDW(86, OUTCNT) = If(CDbl(J0016) >= 0, "0" + Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0016)).ToString("000000000000"))
                    '支出 新事業（拡大、救保３）:M:
                    JISYFDW(87, OUTCNT) = If(CDbl(J0401) >= 0, "0" + Abs(Decimal.Parse(J0401)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0401)).ToString("000000000000"))
                    '支出 （凍結事業費、救保３）:M:
                    JISYFDW(88, OUTCNT) = If(CDbl(J0007) >= 0, "0" + Abs(Decimal.Parse(J0007)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0007)).ToString("000000000000"))
                    '支出 （事務費、救保３）:M:
                    JISYFDW(89, OUTCNT) = If(CDbl(J0038y) >= 0, "0" + Abs(Decimal.Parse(J0038y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0038y)).ToString("000000000000"))
                    '支出 すべての事業:M:
                    JISYFDW(90, OUTCNT) = If(CDbl(J0040y) >= 0, "0" + Abs(Decimal.Parse(J0040y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0040y)).ToString("000000000000"))
                    '支出 　（救保１）償還金
                    JISYFDW(91, OUTCNT) = If(CDbl(J0006y) >= 0, "0" + Abs(Decimal.Parse(J0006y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0006y)).ToString("000000000000"))
                    '支出 資本勘定引揚額
                    JISYFDW(92, OUTCNT) = If(CDbl(J0066y) >= 0, "0" + Abs(Decimal.Parse(J0066y * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0066y * 100000)).ToString("000000000000")) '返還額の単位修正
                    '支出 雑支出
                    JISYFDW(93, OUTCNT) = If(CDbl(J0014y) >= 0, "0" + Abs(Decimal.Parse(J0014y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0014y)).ToString("000000000000"))
                    '支出 計
                    JISYFDW(94, OUTCNT) = If(CDbl(J0070y) >= 0, "0" + Abs(Decimal.Parse(J0070y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0070y)).ToString("000000000000"))
                    '収入 旧法繰入金
                    JISYFDW(49, OUTCNT) = If(LenB(J0011) < 10, J0011 & New String(" ", 10 - LenB(J0011)), J0011)      ''C)知事など名称
                    '収入 運営・資本費
                    JISYFDW(95, OUTCNT) = If(CDbl(J0017) >= 0, "0" + Abs(Decimal.Parse(J0017)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0017)).ToString("000000000000"))
                    '収入 新施設建設事業EC:M:
                    JISYFDW(96, OUTCNT) = If(CDbl(J0402) >= 0, "0" + Abs(Decimal.Parse(J0402)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0402)).ToString("000000000000"))
                    '収入 医師住宅・資本費
                    JISYFDW(97, OUTCNT) = If(CDbl(J0008) >= 0, "0" + Abs(Decimal.Parse(J0008)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0008)).ToString("000000000000"))
                    '収入 医療資金貸付事業EC:M:
                    JISYFDW(98, OUTCNT) = If(CDbl(J0039y) >= 0, "0" + Abs(Decimal.Parse(J0039y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0039y)).ToString("000000000000"))
                    '収入 　（凍結、特殖法）国庫分
                    JISYFDW(99, OUTCNT) = If(CDbl(J0041y) >= 0, "0" + Abs(Decimal.Parse(J0041y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0041y)).ToString("000000000000"))
                    '収入 　（凍結、特殖法）地方分
                    JISYFDW(100, OUTCNT) = If(CDbl(J0034y) >= 0, "0" + Abs(Decimal.Parse(J0034y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0034y)).ToString("000000000000"))
                    '収入 資本勘定引揚額
                    JISYFDW(101, OUTCNT) = If(CDbl(J0068y) >= 0, "0" + Abs(Decimal.Parse(J0068y * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0068y * 100000)).ToString("000000000000")) '引揚額の単位修正
                    '収入 雑支出
                    JISYFDW(102, OUTCNT) = If(CDbl(J0017y) >= 0, "0" + Abs(Decimal.Parse(J0017y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0017y)).ToString("000000000000"))
                    '収入 計
                    JISYFDW(103, OUTCNT) = If(CDbl(J0071y) >= 0, "0" + Abs(Decimal.Parse(J0071y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0071y)).ToString("000000000000"))
                    '支出 公社短期借入金
                    JISYFDW(50, OUTCNT) = If(LenB(J0012) < 10, J0012 & New String(" ", 10 - LenB(J0012)), J0012)      ''C)知事など名称
                    '支出 旧施設建設事業（償還）:M:
                    JISYFDW(104, OUTCNT) = If(CDbl(J0018) >= 0, "0" + Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    '支出 医療資金貸付事業（償還）:M:
                    JISYFDW(105, OUTCNT) = If(CDbl(J0102) >= 0, "0" + Abs(Decimal.Parse(J0102)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0102)).ToString("000000000000"))
                    '支出 医師住宅（償還）:M:
                    JISYFDW(106, OUTCNT) = If(CDbl(J0009) >= 0, "0" + Abs(Decimal.Parse(J0009)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0009)).ToString("000000000000"))
                    '支出 すべての事業:M:
                    JISYFDW(107, OUTCNT) = If(CDbl(J0004y) >= 0, "0" + Abs(Decimal.Parse(J0004y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0004y)).ToString("000000000000"))
                    '支出 　（救保１）事業費:M:
                    JISYFDW(108, OUTCNT) = If(CDbl(J0042y) >= 0, "0" + Abs(Decimal.Parse(J0042y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0042y)).ToString("000000000000"))
                    '支出 　（凍結、特殖法）国庫分
                    JISYFDW(109, OUTCNT) = If(CDbl(J0036y) >= 0, "0" + Abs(Decimal.Parse(J0036y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0036y)).ToString("000000000000"))
                    '支出 　（救保１）地方分
                    JISYFDW(110, OUTCNT) = If(CDbl(J0012y) >= 0, "0" + Abs(Decimal.Parse(J0012y * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0012y * 100000)).ToString("000000000000")) '返還額の単位修正
                    '支出 　（救保１）事務取扱費:M:
                    JISYFDW(111, OUTCNT) = If(CDbl(J0043y) >= 0, "0" + Abs(Decimal.Parse(J0043y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0043y)).ToString("000000000000"))
                    '支出 　（凍結、特殖法）資本勘定へ引揚額
                    JISYFDW(112, OUTCNT) = If(CDbl(J0072y) >= 0, "0" + Abs(Decimal.Parse(J0072y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0072y)).ToString("000000000000"))
                    '収入 年金住宅資金貸付金
                    JISYFDW(51, OUTCNT) = If(LenB(J0013) < 10, J0013 & New String(" ", 10 - LenB(J0013)), J0013)      ''C)知事など名称
                    '収入 公社長期借入金
                    JISYFDW(113, OUTCNT) = If(CDbl(J0019) >= 0, "0" + Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0019)).ToString("000000000000"))
                    '収入 補助金
                    JISYFDW(114, OUTCNT) = If(CDbl(J0140) >= 0, "0" + Abs(Decimal.Parse(J0140)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0140)).ToString("000000000000"))
                    '収入 操入金
                    JISYFDW(115, OUTCNT) = If(CDbl(J0012w) >= 0, "0" + Abs(Decimal.Parse(J0012w)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0012w)).ToString("000000000000"))
                    '収入 寄附金
                    JISYFDW(116, OUTCNT) = If(CDbl(J0005y) >= 0, "0" + Abs(Decimal.Parse(J0005y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0005y)).ToString("000000000000"))
                    '収入 登録免許税交付金
                    JISYFDW(117, OUTCNT) = If(CDbl(J0030y) >= 0, "0" + Abs(Decimal.Parse(J0030y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0030y)).ToString("000000000000"))
                    '収入 雑収入 :M:
                    JISYFDW(118, OUTCNT) = If(CDbl(J0037y) >= 0, "0" + Abs(Decimal.Parse(J0037y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0037y)).ToString("000000000000"))
                    '収入 資本勘定引揚額
                    JISYFDW(119, OUTCNT) = If(CDbl(J0013y) >= 0, "0" + Abs(Decimal.Parse(J0013y * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0013y * 100000)).ToString("000000000000")) '引揚額の単位修正
                    '支出 公社短期借入金
                    JISYFDW(120, OUTCNT) = If(CDbl(J0069y) >= 0, "0" + Abs(Decimal.Parse(J0069y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0069y)).ToString("000000000000"))
                    '支出 計
                    JISYFDW(121, OUTCNT) = If(CDbl(J0073y) >= 0, "0" + Abs(Decimal.Parse(J0073y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0073y)).ToString("000000000000"))
                    '支出 年金住宅資金貸付金
                    JISYFDW(52, OUTCNT) = If(LenB(J0014) < 10, J0014 & New String(" ", 10 - LenB(J0014)), J0014)          ''C)知事など名称
                    '支出 公社短期借入金
                    JISYFDW(122, OUTCNT) = If(CDbl(J0201) >= 0, "0" + Abs(Decimal.Parse(J0201)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0201)).ToString("000000000000"))
                    '支出 資金操入金
                    JISYFDW(123, OUTCNT) = If(CDbl(J0102z) >= 0, "0" + Abs(Decimal.Parse(J0102z)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0102z)).ToString("000000000000"))
                    '支出 貸付事業費
                    JISYFDW(124, OUTCNT) = If(CDbl(J0001y) >= 0, "0" + Abs(Decimal.Parse(J0001y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0001y)).ToString("000000000000"))
                    '支出 　（救保１）償還金
                    JISYFDW(125, OUTCNT) = If(CDbl(J0009y) >= 0, "0" + Abs(Decimal.Parse(J0009y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0009y)).ToString("000000000000"))
                    '支出 一般管理費
                    JISYFDW(126, OUTCNT) = If(CDbl(J0032y) >= 0, "0" + Abs(Decimal.Parse(J0032y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0032y)).ToString("000000000000"))
                    '支出 　（凍結）資本勘定へ引揚額 :M:
                    JISYFDW(127, OUTCNT) = If(CDbl(J0007y) >= 0, "0" + Abs(Decimal.Parse(J0007y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0007y)).ToString("000000000000"))
                    '支出 1.償還金
                    JISYFDW(128, OUTCNT) = If(CDbl(J0015y) >= 0, "0" + Abs(Decimal.Parse(J0015y * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0015y * 100000)).ToString("000000000000"))
                    '支出 2.雑支出
                    JISYFDW(129, OUTCNT) = If(CDbl(J0044y) >= 0, "0" + Abs(Decimal.Parse(J0044y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0044y)).ToString("000000000000"))
                    '支出 計
                    JISYFDW(130, OUTCNT) = If(CDbl(J0074y) >= 0, "0" + Abs(Decimal.Parse(J0074y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0074y)).ToString("000000000000"))
                    '支出 事業費
                    JISYFDW(53, OUTCNT) = If(LenB(J0015) < 10, J0015 & New String(" ", 10 - LenB(J0015)), J0015)           ''C)知事など名称
                    '支出 国庫補助金
                    JISYFDW(131, OUTCNT) = If(CDbl(J0101) >= 0, "0" + Abs(Decimal.Parse(J0101)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0101)).ToString("000000000000"))
                    '支出 都道府県補助金
                    JISYFDW(132, OUTCNT) = If(CDbl(J0101z) >= 0, "0" + Abs(Decimal.Parse(J0101z)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0101z)).ToString("000000000000"))
                    '支出 繰入金
                    JISYFDW(133, OUTCNT) = If(CDbl(J0002y) >= 0, "0" + Abs(Decimal.Parse(J0002y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0002y)).ToString("000000000000"))
                    '支出 寄附金
                    JISYFDW(134, OUTCNT) = If(CDbl(J0010y) >= 0, "0" + Abs(Decimal.Parse(J0010y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0010y)).ToString("000000000000"))
                    '支出 雑収入 :M:
                    JISYFDW(135, OUTCNT) = If(CDbl(J0033y) >= 0, "0" + Abs(Decimal.Parse(J0033y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0033y)).ToString("000000000000"))
                    '支出 資本勘定へ引揚額
                    JISYFDW(136, OUTCNT) = If(CDbl(J0008y) >= 0, "0" + Abs(Decimal.Parse(J0008y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0008y)).ToString("000000000000"))
                    '支出 計
                    JISYFDW(137, OUTCNT) = If(CDbl(J0016y) >= 0, "0" + Abs(Decimal.Parse(J0016y * 100000)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0016y * 100000)).ToString("000000000000"))
                    '支出 当該年度決算済収入額
                    JISYFDW(138, OUTCNT) = If(CDbl(J0045y) >= 0, "0" + Abs(Decimal.Parse(J0045y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0045y)).ToString("000000000000"))
                    '支出 翌年度繰越額
                    JISYFDW(139, OUTCNT) = If(CDbl(J0075y) >= 0, "0" + Abs(Decimal.Parse(J0075y)).ToString("000000000000"), "-" + Abs(Decimal.Parse(J0075y)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as
            ' InnerException. Columns already written stay in JISYFDW along with OUTCNT, because
            ' nothing here resets them.
            Throw New Exception("DJOY07045F01 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure. odrB is closed before odrA, since every
            ' per-row lookup ran while the header reader was open.
            If odrB IsNot Nothing Then odrB.Dispose()
            If odrA IsNot Nothing Then
                odrA.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception.
        Ret = True

        Return Ret

    End Function

    ''' <summary>
    ''' Checks that a code is integer text before it is pasted into SQL without quotes.
    ''' Long.TryParse with its default style accepts an optional sign and surrounding white space,
    ''' but no decimal point, group separator or letters, and it fails on Nothing and on an empty
    ''' string. For example, "13", " 13" and "-5" pass, while "1.0", "13a" and "" throw
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function NumericCodeLiteral2(ByVal value As String) As String
        Dim n As Long
        ' The rejected text is added to the message. A Nothing value adds nothing after the colon,
        ' since & treats Nothing as empty.
        If value Is Nothing OrElse Not Long.TryParse(value, n) Then
            Throw New ArgumentException("Code must be numeric: " & value)
        End If
        ' Returns the caller's text rather than the parsed n, so leading zeros and white space
        ' pass through unchanged: "013" is written into the SQL as 013, and " 13" keeps its space.
        Return value
    End Function
End Class
