' Builds fixed-width output records for one TCD, and optionally one HCD, over a range of NENDO
' values. For each matching DIV 10 row in JISY08F21A, it also reads the six rows with DIV 11 to 16
' that share the same NENDO, TCD and HCD. An outer reader walks the qualifying DIV 10 rows. For
' each of those rows, a second query joins the table to itself six times, and the resulting 60
' values are staged in a string array before being reshaped into named values. Every record is
' appended as a new column of the class-level array JISYFDW, with OUTCNT counting records; numbers
' are written as a sign character plus twelve zero-padded digits, and text as space-padded fields.
' Failures inside the query loop are rethrown with the method name prefixed, and both readers are
' disposed on every exit.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once every matching row has been written into JISYFDW; failures are thrown
    ''' rather than reported as False. g開始年度 and g終了年度 bound NENDO inclusively, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    ''' must parse as a whole number. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD under that TCD instead
    ''' of a single one.
    ''' </summary>
    Public Function DJOY07025F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays False until the final assignment after the Try block.
        DJOY07025F03 = False

        ' Reader over the DIV 10 rows; it stays open while the inner queries run, and the Finally
        ' block disposes it.
        Dim rsTmp As OdbcDataReader = Nothing
        ' Reader for the per-row six-way join; it is replaced on each outer row, and the last one
        ' is disposed in Finally.
        Dim rsTmp2 As OdbcDataReader = Nothing

        ' mySQL holds the outer query; mySQL2 is rebuilt for every outer row.
        Dim mySQL As String = ""
        Dim mySQL2 As String = ""

        ' Outer query: one DIV 10 row per NENDO, TCD and HCD, supplying the J0001 text and the
        ' nine numbers J0011 to J0019 that fill the first output group.
        mySQL = "Select "
        mySQL += " tb1.NENDO As tb1_NENDO"
        mySQL += ", tb1.TCD As tb1_TCD"
        mySQL += ", tb1.HCD As tb1_HCD"
        ' J0001 is read as text and J0011 to J0019 as numbers, matching fields 47 and 77 to 85 of
        ' the record.
        mySQL += ", tb1.J0001 As tb1_J0001"
        mySQL += ", tb1.J0011 As tb1_J0011"
        mySQL += ", tb1.J0012 As tb1_J0012"
        mySQL += ", tb1.J0013 As tb1_J0013"
        mySQL += ", tb1.J0014 As tb1_J0014"
        mySQL += ", tb1.J0015 As tb1_J0015"
        mySQL += ", tb1.J0016 As tb1_J0016"
        mySQL += ", tb1.J0017 As tb1_J0017"
        mySQL += ", tb1.J0018 As tb1_J0018"
        mySQL += ", tb1.J0019 As tb1_J0019"

        mySQL += ", tb1.NENDO  As tb1_NENDO "
        mySQL += ", tb1.TCD  As tb1_TCD "
        mySQL += ", tb1.HCD  As tb1_HCD "

        ' tb1 is the alias the subqueries in the where clause use to tie back to the outer row.
        mySQL += " from JISY08F21A As tb1 "

        ' Single quotes are doubled because the years go inside quoted SQL literals; a value a'b
        ' becomes a''b, so the quote stays within the literal.
        Dim w開始年度 As String = Replace(g開始年度, "'", "''")
        Dim w終了年度 As String = Replace(g終了年度, "'", "''")
        ' Long.Parse turns the code into a plain integer string, so 01 becomes 1 and can be placed
        ' unquoted in the SQL. A non-numeric value throws FormatException here, before the Try, so
        ' it reaches the caller without the method-name prefix.
        Dim wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String = Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString

        ' VB treats Nothing as equal to "", so both a missing and an empty HCD argument take this
        ' all-HCD branch.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row qualifies only when all of these hold: NENDO lies in the range, DIV is 10, a
            ' 保険者マスタ row exists for the same HCD and TCD, the 報告マスタ row for that pair has J_FPD
            ' equal to 1, and HCD is not one of 901 to 914. The J_FPD test is a scalar subquery. A
            ' pair with no 報告マスタ row therefore yields NULL and is dropped, and a pair with more
            ' than one such row makes the database reject the query.
            mySQL += " where " _
            & " tb1.NENDO between '" & w開始年度 & "' and '" & w終了年度 & "'" _
            & "   and   tb1.TCD=" & wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "" _
            & "  and   tb1.DIV=10" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
            & " tb1.HCD" _
            & " and TCD=tb1.TCD)" _
            & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
            & "   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                    & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                    & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the other branch plus one HCD, parsed with Long.Parse like TCD, so
            ' 012 is sent as 12. Asking for an HCD from 901 to 914 returns no rows, because the
            ' exclusion still applies. This Long.Parse also runs before the Try.
            mySQL += " where " _
            & " tb1.NENDO between '" & w開始年度 & "' and '" & w終了年度 & "'" _
            & "   and   tb1.TCD=" & wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "" _
            & "   and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString).ToString & "" _
            & "   and   tb1.DIV=10" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
            & " tb1.HCD" _
            & " and TCD=tb1.TCD)" _
            & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
            & "   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                    & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                    & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Everything from here on runs inside the Try, so any failure is rethrown with the method
        ' name and both readers are disposed.
        Try
            ' The reader returned here stays open for the whole loop, while a second reader is
            ' opened for each of its rows.
            rsTmp = dbj.ExecuteSql2(mySQL)
            ' With no rows, no records are added and OUTCNT is unchanged; the method still returns
            ' True.
            If rsTmp.HasRows = True Then
                ' Each Read advances to the next DIV 10 row, and every iteration adds exactly one
                ' record to JISYFDW.
                Do Until rsTmp.Read = False
                    ' NENDO is held as a Date so it can be written back into the inner query in a
                    ' fixed yyyy/MM/dd form.
                    Dim wkNENDO As Date
                    wkNENDO = rsTmp.Item("tb1_NENDO")

                    ' Reset for each outer row, so every inner query is built from scratch.
                    mySQL2 = ""

                    ' Aliases follow the pattern t<n>_<column>, which are the names the IsDBNull
                    ' reads below use; t1 to t6 are pinned to DIV 11 to 16.
                    mySQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' All six aliases refer to the same table; the WHERE clause pins each alias to
                    ' one DIV and to the outer row's key.
                    mySQL2 += " FROM JISY08F21A As t1,JISY08F21A As t2,JISY08F21A As t3,JISY08F21A As t4,JISY08F21A As t5,JISY08F21A As t6"

                    ' The six-way self-join returns a row only if all six category rows exist for
                    ' the same year, prefecture and insurer. If any one is missing there is no
                    ' row, and every myWork slot keeps its start value, so the amounts are written
                    ' as zero.
                    mySQL2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                            & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                            & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                            & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                            & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                            & " AND  t1.NENDO='" & wkNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rsTmp("tb1_TCD") & " AND t1.HCD=" & rsTmp("tb1_HCD")

                    ' The database evaluates 01+10 as 11, and so on up to 06+10 = 16, so t1 reads
                    ' DIV 11 and t6 reads DIV 16. The NENDO literal uses yyyy/MM/dd, where / is
                    ' the current culture's date separator; under a culture using a slash,
                    ' 2018-04-01 is sent as 2018/04/01. TCD and HCD come from the outer reader and
                    ' are placed unquoted.
                    mySQL2 += " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' Disposes the previous outer row's reader before a new one opens, so at most
                    ' one inner reader exists at a time; the Finally block disposes whichever is
                    ' left.
                    If rsTmp2 IsNot Nothing Then rsTmp2.Dispose()
                    ' Runs the six-way join for the current outer row; its result is read at most
                    ' once below.
                    rsTmp2 = dbj.ExecuteSql2(mySQL2)

                    ' These locals give each myWork slot a name; they start empty and are all
                    ' overwritten from myWork after the read.
                    Dim t規制外 As String = ""
                    Dim p規制外 As String = ""
                    Dim encb規制外 As String = ""
                    Dim nou01b規制外 As String = ""
                    Dim nou06b規制外 As String = ""
                    Dim com01b規制外 As String = ""
                    Dim com06b規制外 As String = ""
                    Dim com01計規制外 As String = ""
                    Dim com06計規制外 As String = ""
                    Dim t習慣 As String = ""
                    Dim p習慣 As String = ""
                    Dim encb習慣 As String = ""
                    Dim nou01b習慣 As String = ""
                    Dim nou06b習慣 As String = ""
                    Dim com01b習慣 As String = ""
                    Dim com06b習慣 As String = ""
                    Dim com01計習慣 As String = ""
                    Dim com06計習慣 As String = ""
                    Dim t特定 As String = ""
                    Dim p特定 As String = ""
                    Dim encb特定 As String = ""
                    Dim nou01b特定 As String = ""
                    Dim nou06b特定 As String = ""
                    Dim com01b特定 As String = ""
                    Dim com06b特定 As String = ""
                    Dim com01計特定 As String = ""
                    Dim com06計特定 As String = ""
                    Dim t特保等 As String = ""
                    Dim p特保等 As String = ""
                    Dim encb特保等 As String = ""
                    Dim nou01b特保等 As String = ""
                    Dim nou06b特保等 As String = ""
                    Dim com01b特保等 As String = ""
                    Dim com06b特保等 As String = ""
                    Dim com01計特保等 As String = ""
                    Dim com06計特保等 As String = ""

                    ' Staging area for the joined row, where slot = 10 × (table number − 1) +
                    ' column position, with J0001 at position 0 and J0011 to J0019 at positions 1
                    ' to 9. For example, t3_J0014 lands in slot 20 + 4 = 24. Slots 0 to 59 are
                    ' used, and slot 60 is not touched here.
                    Dim myWork(60) As String
                    ' Only the numeric slots start as "0": positions 1 to 6, 8 and 9 in each block
                    ' of ten. Positions 0 (J0001) and 7 (J0017) stay Nothing unless the join
                    ' supplies a value. Position 7 is only used after multiplying by 100000, where
                    ' Nothing converts to 0.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        myWork(k) = "0"
                    Next

                    ' When the join finds no row, this block is skipped and the formatting below
                    ' runs on the start values.
                    If rsTmp2.HasRows = True Then
                        ' Only the first joined row is read; if duplicate rows for one DIV
                        ' multiply the join, the remaining rows are ignored.
                        rsTmp2.Read()

                        ' A NULL column leaves its slot at its start value ("0" for the amounts).
                        If IsDBNull(rsTmp2("t1_J0001")) = False Then
                            ' Slot 0 is the t1 (DIV 11) J0001 text, later padded into output field
                            ' 48.
                            myWork(0) = rsTmp2("t1_J0001")
                        End If

                        ' Slots 1 to 9 take t1's J0011 to J0019 in order; the same pattern repeats
                        ' for each table at the next multiple of ten.
                        If IsDBNull(rsTmp2("t1_J0011")) = False Then
                            myWork(1) = rsTmp2("t1_J0011")
                        End If
                        If IsDBNull(rsTmp2("t1_J0012")) = False Then
                            myWork(2) = rsTmp2("t1_J0012")
                        End If
                        If IsDBNull(rsTmp2("t1_J0013")) = False Then
                            myWork(3) = rsTmp2("t1_J0013")
                        End If
                        If IsDBNull(rsTmp2("t1_J0014")) = False Then
                            myWork(4) = rsTmp2("t1_J0014")
                        End If
                        If IsDBNull(rsTmp2("t1_J0015")) = False Then
                            myWork(5) = rsTmp2("t1_J0015")
                        End If
                        If IsDBNull(rsTmp2("t1_J0016")) = False Then
                            myWork(6) = rsTmp2("t1_J0016")
                        End If
                        If IsDBNull(rsTmp2("t1_J0017")) = False Then
                            myWork(7) = rsTmp2("t1_J0017")
                        End If
                        If IsDBNull(rsTmp2("t1_J0018")) = False Then
                            myWork(8) = rsTmp2("t1_J0018")
                        End If
                        If IsDBNull(rsTmp2("t1_J0019")) = False Then
                            myWork(9) = rsTmp2("t1_J0019")
                        End If

                        ' t2 (DIV 12) fills slots 10 to 19.
                        If IsDBNull(rsTmp2("t2_J0001")) = False Then
                            myWork(10) = rsTmp2("t2_J0001")
                        End If
                        If IsDBNull(rsTmp2("t2_J0011")) = False Then
                            myWork(11) = rsTmp2("t2_J0011")
                        End If
                        If IsDBNull(rsTmp2("t2_J0012")) = False Then
                            myWork(12) = rsTmp2("t2_J0012")
                        End If
                        If IsDBNull(rsTmp2("t2_J0013")) = False Then
                            myWork(13) = rsTmp2("t2_J0013")
                        End If
                        If IsDBNull(rsTmp2("t2_J0014")) = False Then
                            myWork(14) = rsTmp2("t2_J0014")
                        End If
                        If IsDBNull(rsTmp2("t2_J0015")) = False Then
                            myWork(15) = rsTmp2("t2_J0015")
                        End If
                        If IsDBNull(rsTmp2("t2_J0016")) = False Then
                            myWork(16) = rsTmp2("t2_J0016")
                        End If
                        If IsDBNull(rsTmp2("t2_J0017")) = False Then
                            myWork(17) = rsTmp2("t2_J0017")
                        End If
                        If IsDBNull(rsTmp2("t2_J0018")) = False Then
                            myWork(18) = rsTmp2("t2_J0018")
                        End If
                        If IsDBNull(rsTmp2("t2_J0019")) = False Then
                            myWork(19) = rsTmp2("t2_J0019")
                        End If

                        ' t3 (DIV 13) fills slots 20 to 29.
                        If IsDBNull(rsTmp2("t3_J0001")) = False Then
                            myWork(20) = rsTmp2("t3_J0001")
                        End If
                        If IsDBNull(rsTmp2("t3_J0011")) = False Then
                            myWork(21) = rsTmp2("t3_J0011")
                        End If
                        If IsDBNull(rsTmp2("t3_J0012")) = False Then
                            myWork(22) = rsTmp2("t3_J0012")
                        End If
                        If IsDBNull(rsTmp2("t3_J0013")) = False Then
                            myWork(23) = rsTmp2("t3_J0013")
                        End If
                        If IsDBNull(rsTmp2("t3_J0014")) = False Then
                            myWork(24) = rsTmp2("t3_J0014")
                        End If
                        If IsDBNull(rsTmp2("t3_J0015")) = False Then
                            myWork(25) = rsTmp2("t3_J0015")
                        End If
                        If IsDBNull(rsTmp2("t3_J0016")) = False Then
                            myWork(26) = rsTmp2("t3_J0016")
                        End If
                        If IsDBNull(rsTmp2("t3_J0017")) = False Then
                            myWork(27) = rsTmp2("t3_J0017")
                        End If
                        If IsDBNull(rsTmp2("t3_J0018")) = False Then
                            myWork(28) = rsTmp2("t3_J0018")
                        End If
                        If IsDBNull(rsTmp2("t3_J0019")) = False Then
                            myWork(29) = rsTmp2("t3_J0019")
                        End If

                        ' t4 (DIV 14) fills slots 30 to 39.
                        If IsDBNull(rsTmp2("t4_J0001")) = False Then
                            myWork(30) = rsTmp2("t4_J0001")
                        End If
                        If IsDBNull(rsTmp2("t4_J0011")) = False Then
                            myWork(31) = rsTmp2("t4_J0011")
                        End If
                        If IsDBNull(rsTmp2("t4_J0012")) = False Then
                            myWork(32) = rsTmp2("t4_J0012")
                        End If
                        If IsDBNull(rsTmp2("t4_J0013")) = False Then
                            myWork(33) = rsTmp2("t4_J0013")
                        End If
                        If IsDBNull(rsTmp2("t4_J0014")) = False Then
                            myWork(34) = rsTmp2("t4_J0014")
                        End If
                        If IsDBNull(rsTmp2("t4_J0015")) = False Then
                            myWork(35) = rsTmp2("t4_J0015")
                        End If
                        If IsDBNull(rsTmp2("t4_J0016")) = False Then
                            myWork(36) = rsTmp2("t4_J0016")
                        End If
                        If IsDBNull(rsTmp2("t4_J0017")) = False Then
                            myWork(37) = rsTmp2("t4_J0017")
                        End If
                        If IsDBNull(rsTmp2("t4_J0018")) = False Then
                            myWork(38) = rsTmp2("t4_J0018")
                        End If
                        If IsDBNull(rsTmp2("t4_J0019")) = False Then
                            myWork(39) = rsTmp2("t4_J0019")
                        End If

                        ' t5 (DIV 15) fills slots 40 to 49.
                        If IsDBNull(rsTmp2("t5_J0001")) = False Then
                            myWork(40) = rsTmp2("t5_J0001")
                        End If
                        If IsDBNull(rsTmp2("t5_J0011")) = False Then
                            myWork(41) = rsTmp2("t5_J0011")
                        End If
                        If IsDBNull(rsTmp2("t5_J0012")) = False Then
                            myWork(42) = rsTmp2("t5_J0012")
                        End If
                        If IsDBNull(rsTmp2("t5_J0013")) = False Then
                            myWork(43) = rsTmp2("t5_J0013")
                        End If
                        If IsDBNull(rsTmp2("t5_J0014")) = False Then
                            myWork(44) = rsTmp2("t5_J0014")
                        End If
                        If IsDBNull(rsTmp2("t5_J0015")) = False Then
                            myWork(45) = rsTmp2("t5_J0015")
                        End If
                        If IsDBNull(rsTmp2("t5_J0016")) = False Then
                            myWork(46) = rsTmp2("t5_J0016")
                        End If
                        If IsDBNull(rsTmp2("t5_J0017")) = False Then
                            myWork(47) = rsTmp2("t5_J0017")
                        End If
                        If IsDBNull(rsTmp2("t5_J0018")) = False Then
                            myWork(48) = rsTmp2("t5_J0018")
                        End If
                        If IsDBNull(rsTmp2("t5_J0019")) = False Then
                            myWork(49) = rsTmp2("t5_J0019")
                        End If

                        ' t6 (DIV 16) fills slots 50 to 59.
                        If IsDBNull(rsTmp2("t6_J0001")) = False Then
                            myWork(50) = rsTmp2("t6_J0001")
                        End If
                        If IsDBNull(rsTmp2("t6_J0011")) = False Then
                            myWork(51) = rsTmp2("t6_J0011")
                        End If
                        If IsDBNull(rsTmp2("t6_J0012")) = False Then
                            myWork(52) = rsTmp2("t6_J0012")
                        End If
                        If IsDBNull(rsTmp2("t6_J0013")) = False Then
                            myWork(53) = rsTmp2("t6_J0013")
                        End If
                        If IsDBNull(rsTmp2("t6_J0014")) = False Then
                            myWork(54) = rsTmp2("t6_J0014")
                        End If
                        If IsDBNull(rsTmp2("t6_J0015")) = False Then
                            myWork(55) = rsTmp2("t6_J0015")
                        End If
                        If IsDBNull(rsTmp2("t6_J0016")) = False Then
                            myWork(56) = rsTmp2("t6_J0016")
                        End If
                        If IsDBNull(rsTmp2("t6_J0017")) = False Then
                            myWork(57) = rsTmp2("t6_J0017")
                        End If
                        If IsDBNull(rsTmp2("t6_J0018")) = False Then
                            myWork(58) = rsTmp2("t6_J0018")
                        End If
                        If IsDBNull(rsTmp2("t6_J0019")) = False Then
                            myWork(59) = rsTmp2("t6_J0019")
                        End If

                    End If


                    ' Each family of names takes the same column position from every table, one
                    ' suffix per table. For example, the t family takes position 0 from slots 0,
                    ' 10, 20, 30, 40 and 50; each output group below then gathers the names
                    ' sharing one suffix, which all come from a single table.
                    t規制外 = myWork(0)
                    t習慣 = myWork(10)
                    t特定 = myWork(20)
                    t特保等 = myWork(30)
                    ' The 計 and 再掲 suffixes come from t5 and t6; unlike the other four suffixes,
                    ' they are declared here rather than with the locals above.
                    Dim t計 As String = myWork(40)
                    Dim t再掲 As String = myWork(50)

                    ' The p names hold position 1 (J0011) of each table, and each following family
                    ' moves one position along.
                    p規制外 = myWork(1)
                    p習慣 = myWork(11)
                    p特定 = myWork(21)
                    p特保等 = myWork(31)
                    Dim p計 As String = myWork(41)
                    Dim p再掲 As String = myWork(51)

                    encb規制外 = myWork(2)
                    encb習慣 = myWork(12)
                    encb特定 = myWork(22)
                    encb特保等 = myWork(32)
                    Dim encb計 As String = myWork(42)
                    Dim encb再掲 As String = myWork(52)

                    nou01b規制外 = myWork(3)
                    nou01b習慣 = myWork(13)
                    nou01b特定 = myWork(23)
                    nou01b特保等 = myWork(33)
                    Dim nou01b計 As String = myWork(43)
                    Dim nou01b再掲 As String = myWork(53)

                    nou06b規制外 = myWork(4)
                    nou06b習慣 = myWork(14)
                    nou06b特定 = myWork(24)
                    nou06b特保等 = myWork(34)
                    Dim nou06b計 As String = myWork(44)
                    Dim nou06b再掲 As String = myWork(54)

                    com01b規制外 = myWork(5)
                    com01b習慣 = myWork(15)
                    com01b特定 = myWork(25)
                    com01b特保等 = myWork(35)
                    Dim com01b計 As String = myWork(45)
                    Dim com01b再掲 As String = myWork(55)

                    com06b規制外 = myWork(6)
                    com06b習慣 = myWork(16)
                    com06b特定 = myWork(26)
                    com06b特保等 = myWork(36)
                    Dim com06b計 As String = myWork(46)
                    Dim com06b再掲 As String = myWork(56)

                    ' The position 7 (J0017) families are the ones later scaled by 100000.
                    com01計規制外 = myWork(7)
                    com01計習慣 = myWork(17)
                    com01計特定 = myWork(27)
                    com01計特保等 = myWork(37)
                    Dim com01計計 As String = myWork(47)
                    Dim com01計再掲 As String = myWork(57)

                    ' Position 8 (J0018) values are written without scaling, unlike position 7
                    ' just above.
                    com06計規制外 = myWork(8)
                    com06計習慣 = myWork(18)
                    com06計特定 = myWork(28)
                    com06計特保等 = myWork(38)
                    Dim com06計計 As String = myWork(48)
                    Dim com06計再掲 As String = myWork(58)

                    ' Position 9 (J0019) of each table gets its own name and becomes the last
                    ' number of that table's output group.
                    Dim BUSU As String = myWork(9)
                    Dim BYOUSYO As String = myWork(19)
                    Dim HITUYOU As String = myWork(29)
                    Dim KUURYOU As String = myWork(39)
                    Dim SYOUKI As String = myWork(49)
                    Dim RUISEKI As String = myWork(59)

                    ' OUTCNT is incremented before use, so each record is stored at the new OUTCNT
                    ' column; this method never resets it, so records from earlier calls remain.
                    OUTCNT = OUTCNT + 1

                    ' Preserve keeps earlier records while growing only the record dimension. VB
                    ' allows only the last bound to change under Preserve, so the first bound of
                    ' 200 has to match how JISYFDW is already sized. Within a record, indexes 0 to
                    ' 6 are the header and filler, 47 to 53 are the seven text fields, and 77 to
                    ' 139 are the sixty-three numbers, nine per group.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Fields 0 to 5 form the record header. They hold the two-digit year of NENDO
                    ' (for example, a fiscal year starting 2018-04-01 gives "18"), TCD padded to 2
                    ' digits, HCD padded to 3 digits, the fixed file type "03", today's date as
                    ' yyMMdd, and a one-digit division looked up by TCD and HCD. Val gives 0 for
                    ' non-numeric text, so a bad code is written as zeros rather than failing.
                    JISYFDW(0, OUTCNT) = Date.Parse(rsTmp("tb1_NENDO")).ToString("yy")

                    '3都道府県コード 4~5
                    JISYFDW(1, OUTCNT) = Val(rsTmp("tb1_TCD")).ToString("00")

                    '4保険者コード 6~8
                    JISYFDW(2, OUTCNT) = Val(rsTmp("tb1_HCD")).ToString("000")

                    '5データファイル区分(K6-K7)
                    JISYFDW(3, OUTCNT) = "03"

                    '6データ作成年月日(K8-K13)
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '7保険者別区分(K14)
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsTmp("tb1_HCD") & " and TCD=" & rsTmp("tb1_TCD"))).ToString("0")

                    'ダミー
                    JISYFDW(6, OUTCNT) = Space(84)

                    'K15~24
                    JISYFDW(47, OUTCNT) = If(LenB(rsTmp("tb1_J0001")) < 10, rsTmp("tb1_J0001") & Space(10 - LenB(rsTmp("tb1_J0001"))), rsTmp("tb1_J0001"))
                    ' Each number becomes a sign character plus its absolute value in twelve
                    ' zero-padded digits, 13 characters in all: 1234 gives 0000000001234, -1234
                    ' gives -000000001234, and 0 takes the 0 sign. The format has no decimal
                    ' places, so no fractional part appears. Fields 77 to 85 come straight from
                    ' the outer DIV 10 row. The J0001 text just above is padded with spaces when
                    ' its LenB is below 10 (LenB 6 gets 4 spaces), and longer values pass through
                    ' uncut.
                    JISYFDW(77, OUTCNT) = If(rsTmp("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rsTmp("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rsTmp("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rsTmp("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rsTmp("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rsTmp("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as digits: 0.25 becomes 25000, written 0000000025000, and -0.5 becomes
                    ' -000000050000.
                    JISYFDW(83, OUTCNT) = If(rsTmp("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rsTmp("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0018"))).ToString("000000000000"))
                    ' Field 85 closes the first group; the next group starts at text field 48 and
                    ' numbers 86 to 94 from the DIV 11 row.
                    JISYFDW(85, OUTCNT) = If(rsTmp("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsTmp("tb1_J0019"))).ToString("000000000000"))

                    'K25~34
                    JISYFDW(48, OUTCNT) = If(LenB(t規制外) < 10, t規制外 & Space(10 - LenB(t規制外)), t規制外)
                    ' From here on, values come from the myWork strings: CDbl picks the sign and
                    ' Decimal.Parse supplies the digits. A slot left at "0" by a missing join row
                    ' or a NULL column writes 0000000000000. Group two holds t1's values: text
                    ' field 48, then numbers 86 to 94.
                    JISYFDW(86, OUTCNT) = If(CDbl(p規制外) >= 0, "0" & Math.Abs(Decimal.Parse(p規制外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(p規制外)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(encb規制外) >= 0, "0" & Math.Abs(Decimal.Parse(encb規制外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(encb規制外)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(nou01b規制外) >= 0, "0" & Math.Abs(Decimal.Parse(nou01b規制外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou01b規制外)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(nou06b規制外) >= 0, "0" & Math.Abs(Decimal.Parse(nou06b規制外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou06b規制外)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(com01b規制外) >= 0, "0" & Math.Abs(Decimal.Parse(com01b規制外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01b規制外)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(com06b規制外) >= 0, "0" & Math.Abs(Decimal.Parse(com06b規制外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06b規制外)).ToString("000000000000"))
                    ' As with J0017 above, position 7 is multiplied by 100000 before parsing; a
                    ' Nothing slot multiplies as 0, giving 0000000000000.
                    JISYFDW(92, OUTCNT) = If(CDbl(com01計規制外) >= 0, "0" & Math.Abs(Decimal.Parse(com01計規制外 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01計規制外 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(com06計規制外) >= 0, "0" & Math.Abs(Decimal.Parse(com06計規制外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06計規制外)).ToString("000000000000"))
                    ' BUSU is t1's J0019, the last number of this group.
                    JISYFDW(94, OUTCNT) = If(CDbl(BUSU) >= 0, "0" & Math.Abs(Decimal.Parse(BUSU)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(BUSU)).ToString("000000000000"))

                    'K35~44
                    JISYFDW(49, OUTCNT) = If(LenB(t習慣) < 10, t習慣 & Space(10 - LenB(t習慣)), t習慣)
                    ' Group three holds t2 (DIV 12) values: text field 49, then numbers 95 to 103.
                    JISYFDW(95, OUTCNT) = If(CDbl(p習慣) >= 0, "0" & Math.Abs(Decimal.Parse(p習慣)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(p習慣)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(encb習慣) >= 0, "0" & Math.Abs(Decimal.Parse(encb習慣)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(encb習慣)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(nou01b習慣) >= 0, "0" & Math.Abs(Decimal.Parse(nou01b習慣)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou01b習慣)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(nou06b習慣) >= 0, "0" & Math.Abs(Decimal.Parse(nou06b習慣)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou06b習慣)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(com01b習慣) >= 0, "0" & Math.Abs(Decimal.Parse(com01b習慣)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01b習慣)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(com06b習慣) >= 0, "0" & Math.Abs(Decimal.Parse(com06b習慣)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06b習慣)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(com01計習慣) >= 0, "0" & Math.Abs(Decimal.Parse(com01計習慣 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01計習慣 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(com06計習慣) >= 0, "0" & Math.Abs(Decimal.Parse(com06計習慣)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06計習慣)).ToString("000000000000"))
                    ' BYOUSYO is t2's J0019.
                    JISYFDW(103, OUTCNT) = If(CDbl(BYOUSYO) >= 0, "0" & Math.Abs(Decimal.Parse(BYOUSYO)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(BYOUSYO)).ToString("000000000000"))

                    'K45~54
                    JISYFDW(50, OUTCNT) = If(LenB(t特定) < 10, t特定 & Space(10 - LenB(t特定)), t特定)
                    ' Group four holds t3 (DIV 13) values: text field 50, then numbers 104 to 112;
                    ' field 112 takes HITUYOU, t3's J0019.
                    JISYFDW(104, OUTCNT) = If(CDbl(p特定) >= 0, "0" & Math.Abs(Decimal.Parse(p特定)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(p特定)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(encb特定) >= 0, "0" & Math.Abs(Decimal.Parse(encb特定)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(encb特定)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(nou01b特定) >= 0, "0" & Math.Abs(Decimal.Parse(nou01b特定)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou01b特定)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(nou06b特定) >= 0, "0" & Math.Abs(Decimal.Parse(nou06b特定)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou06b特定)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(com01b特定) >= 0, "0" & Math.Abs(Decimal.Parse(com01b特定)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01b特定)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(com06b特定) >= 0, "0" & Math.Abs(Decimal.Parse(com06b特定)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06b特定)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(com01計特定) >= 0, "0" & Math.Abs(Decimal.Parse(com01計特定 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01計特定 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(com06計特定) >= 0, "0" & Math.Abs(Decimal.Parse(com06計特定)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06計特定)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(HITUYOU) >= 0, "0" & Math.Abs(Decimal.Parse(HITUYOU)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HITUYOU)).ToString("000000000000"))

                    'K55~64
                    JISYFDW(51, OUTCNT) = If(LenB(t特保等) < 10, t特保等 & Space(10 - LenB(t特保等)), t特保等)
                    ' Group five holds t4 (DIV 14) values: text field 51, then numbers 113 to 121,
                    ' ending with KUURYOU (t4's J0019).
                    JISYFDW(113, OUTCNT) = If(CDbl(p特保等) >= 0, "0" & Math.Abs(Decimal.Parse(p特保等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(p特保等)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(encb特保等) >= 0, "0" & Math.Abs(Decimal.Parse(encb特保等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(encb特保等)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(nou01b特保等) >= 0, "0" & Math.Abs(Decimal.Parse(nou01b特保等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou01b特保等)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(nou06b特保等) >= 0, "0" & Math.Abs(Decimal.Parse(nou06b特保等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou06b特保等)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(com01b特保等) >= 0, "0" & Math.Abs(Decimal.Parse(com01b特保等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01b特保等)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(com06b特保等) >= 0, "0" & Math.Abs(Decimal.Parse(com06b特保等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06b特保等)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(com01計特保等) >= 0, "0" & Math.Abs(Decimal.Parse(com01計特保等 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01計特保等 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(com06計特保等) >= 0, "0" & Math.Abs(Decimal.Parse(com06計特保等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06計特保等)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(KUURYOU) >= 0, "0" & Math.Abs(Decimal.Parse(KUURYOU)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KUURYOU)).ToString("000000000000"))

                    'K65~74
                    JISYFDW(52, OUTCNT) = If(LenB(t計) < 10, t計 & Space(10 - LenB(t計)), t計)
                    ' Group six holds t5 (DIV 15) values: text field 52, then numbers 122 to 130,
                    ' ending with SYOUKI (t5's J0019).
                    JISYFDW(122, OUTCNT) = If(CDbl(p計) >= 0, "0" & Math.Abs(Decimal.Parse(p計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(p計)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(encb計) >= 0, "0" & Math.Abs(Decimal.Parse(encb計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(encb計)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(nou01b計) >= 0, "0" & Math.Abs(Decimal.Parse(nou01b計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou01b計)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(nou06b計) >= 0, "0" & Math.Abs(Decimal.Parse(nou06b計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou06b計)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(com01b計) >= 0, "0" & Math.Abs(Decimal.Parse(com01b計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01b計)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(com06b計) >= 0, "0" & Math.Abs(Decimal.Parse(com06b計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06b計)).ToString("000000000000"))
                    ' Field 128 repeats the ×100000 scaling for t5's J0017.
                    JISYFDW(128, OUTCNT) = If(CDbl(com01計計) >= 0, "0" & Math.Abs(Decimal.Parse(com01計計 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01計計 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(com06計計) >= 0, "0" & Math.Abs(Decimal.Parse(com06計計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06計計)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(SYOUKI) >= 0, "0" & Math.Abs(Decimal.Parse(SYOUKI)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SYOUKI)).ToString("000000000000"))

                    'K75~84
                    JISYFDW(53, OUTCNT) = If(LenB(t再掲) < 10, t再掲 & Space(10 - LenB(t再掲)), t再掲)
                    ' Group seven holds t6 (DIV 16) values: text field 53, then numbers 131 to
                    ' 139; field 139 is RUISEKI, t6's J0019 and the last field this method writes
                    ' for a record.
                    JISYFDW(131, OUTCNT) = If(CDbl(p再掲) >= 0, "0" & Math.Abs(Decimal.Parse(p再掲)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(p再掲)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(encb再掲) >= 0, "0" & Math.Abs(Decimal.Parse(encb再掲)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(encb再掲)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(nou01b再掲) >= 0, "0" & Math.Abs(Decimal.Parse(nou01b再掲)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou01b再掲)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(nou06b再掲) >= 0, "0" & Math.Abs(Decimal.Parse(nou06b再掲)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(nou06b再掲)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(com01b再掲) >= 0, "0" & Math.Abs(Decimal.Parse(com01b再掲)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01b再掲)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(com06b再掲) >= 0, "0" & Math.Abs(Decimal.Parse(com06b再掲)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06b再掲)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(com01計再掲) >= 0, "0" & Math.Abs(Decimal.Parse(com01計再掲 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com01計再掲 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(com06計再掲) >= 0, "0" & Math.Abs(Decimal.Parse(com06計再掲)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(com06計再掲)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(RUISEKI) >= 0, "0" & Math.Abs(Decimal.Parse(RUISEKI)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RUISEKI)).ToString("000000000000"))

                Loop
            End If

        Catch ex As System.Exception
            ' Wraps any failure from the queries or formatting with the method name and keeps the
            ' original as InnerException. Records added before the failure stay in JISYFDW and
            ' OUTCNT, including a record that failed midway with only its earlier fields set.
            Throw New System.Exception("DJOY07025F03 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; the inner reader is disposed first, then the outer
            ' one.
            If rsTmp2 IsNot Nothing Then rsTmp2.Dispose()
            If (Not rsTmp Is Nothing) Then
                rsTmp.Dispose()
            End If
        End Try



        ' Reached only when the loop finishes without an exception.
        DJOY07025F03 = True

    End Function

End Class
