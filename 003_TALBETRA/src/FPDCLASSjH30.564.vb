' Turns rows of JISY08F21E into fixed-width text records held in the two-dimensional array
' JISYFDW, one column per record. An outer query picks the base rows (DIV 19) for a span of fiscal
' years, one prefecture and optionally one insurer. For each base row a second query joins six
' more rows of the same table on year, prefecture and insurer to fetch the six category rows. The
' joined values go into a work array of 55 slots, get readable local names, and are then written
' as 10-character text fields or 13-character signed numeric fields at fixed field indexes.
' JISYFDW and the counter OUTCNT live outside the method and are only extended here, so successive
' calls append their records one after another. Option Strict Off lets the code compare, multiply
' and convert reader Objects and Strings without casts, and errors are rethrown with the method
' name attached.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Interaction
Imports System.Web
Imports System.Web.Mail


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one fixed-width record to JISYFDW for each base row (DIV 19) of JISY08F21E. Rows are
    ''' taken for fiscal years g開始年度 to g終了年度, one prefecture and, if given, one insurer. Each
    ''' record also carries the six category rows DIV 20 to 25 of the same year and insurer. Returns
    ''' True when done; any failure is rethrown with the method name.
    ''' </summary>
    Function DJOY07024F05(ByVal g開始年度 As String, _
                        ByVal g終了年度 As String, _
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Reader over the outer query's base rows. It stays open for the whole loop while the
        ' inner reader is reopened for each row, and Finally disposes it whether the loop ends
        ' normally or throws.
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing        '１レコード
        ' Holds the reader of the per-row joined query. It is replaced on each outer row and
        ' disposed before each replacement and again in Finally.
        Dim cn As System.Data.Odbc.OdbcDataReader = Nothing        '１レコード
        ' SQL is built once for the outer query. SQL2 is rebuilt for every base row, because its
        ' WHERE clause carries that row's year, prefecture and insurer.
        Dim SQL As String = ""
        Dim SQL2 As String = ""

        '-----------------------------------------------------------------
        '   データ
        '-----------------------------------------------------------------

        'FPDF作成処理

        SQL = "Select "
        ' The key columns come first, then the nine J columns J0001, J0011 to J0015 and J0017 to
        ' J0019. The inner query reads the same nine columns for each category, and slot positions
        ' in WorkTABLE follow this order.
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is the only J column written as padded text (field 47 for this base row). The
        ' other eight become signed numeric fields.
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        ' J0017 is the column scaled by 100000 when written to field 82. J0018 and J0019 are
        ' written unscaled.
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"


        ' These three aliases repeat ones already in the list. Both copies come from the same
        ' column, so whichever one the reader resolves by name gives the same value.
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "

        ' This query reads only JISY08F21E. The two master tables appear only in the WHERE
        ' conditions below.
        SQL = SQL & " from JISY08F21E As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise only that
        ' insurer is selected.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The start and end years are quoted with single quotes doubled. The prefecture goes
            ' through Val, so text that is not a number becomes 0. Rows must be DIV 19, have an
            ' insurer in 保険者マスタ under the same TCD, have J_FPD = 1 in 報告マスタ, and have HCD outside
            ' 901 to 914.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                         " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                         " and   tb1.DIV=19" & _
                         " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                         " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                         " and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number also goes through Val, so leading zeros drop ("005" becomes 5)
            ' and non-numeric text becomes 0.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                         " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & _
                         " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " & _
                         " and   tb1.DIV=19" & _
                         " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                         " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                         " and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The method either reaches FPDCREXT and returns True or throws from the Catch. A caller
        ' therefore gets True or an exception, never False.
        DJOY07024F05 = False
SQLEXE:
        Try
            ' The reader returned for SQL is the one iterated below, and each row it yields
            ' becomes exactly one record in JISYFDW.
            dataReader = dbj.ExecuteSql2(SQL)

            ' With no matching base rows the loop is skipped, but control still reaches FPDCREXT.
            ' The method then returns True and leaves JISYFDW and OUTCNT as they were.
            If dataReader.HasRows Then
                ' Each pass handles one base row: it fetches the six category rows, fills the work
                ' slots, and appends one column to JISYFDW.
                Do While dataReader.Read

                    ' NENDO is read as a date and sent back in yyyy/MM/dd form, so the inner query
                    ' selects the same fiscal year as the outer row.
                    Dim dateWork As Date
                    ' Option Strict Off converts the reader's Object to Date implicitly. A NENDO
                    ' value that cannot convert throws, and the Catch below wraps the error.
                    dateWork = dataReader!tb1_NENDO

                    ' SQL2 is cleared first, so no condition from the previous base row carries
                    ' over into this row's query.
                    SQL2 = ""
                    ' Each alias tN contributes the same nine J columns, renamed tN_Jxxxx. The
                    ' slot filling below reads them back by exactly these names, so a column added
                    ' here also needs a slot and a read.
                    SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the one table are needed because each has to be pinned to a
                    ' different DIV value in the same row of the result.
                    SQL2 = SQL2 & " FROM JISY08F21E As t1,JISY08F21E As t2,JISY08F21E As t3,JISY08F21E As t4,JISY08F21E As t5,JISY08F21E As t6"
                    ' All six aliases are joined on the same NENDO, TCD and HCD, so a row comes
                    ' back only when every one of DIV 20 to 25 exists for that year and insurer.
                    SQL2 = SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                                " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                                " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                                " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                                " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                                " AND  t1.NENDO='" & dateWork.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & dataReader!tb1_TCD & " AND t1.HCD=" & dataReader!tb1_HCD
                    ' DIV 19 is the base row read by the outer query. The six categories sit at
                    ' DIV 20 to 25, written as 01+19 to 06+19 so that alias tN pairs with category
                    ' N; t3, for instance, reads DIV 22.
                    SQL2 = SQL2 & " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    ' The previous row's inner reader is released before the next one is opened.
                    ' At most one inner reader is held at a time, next to the outer reader.
                    If cn IsNot Nothing Then cn.Dispose()
                    ' The joined query runs once for every base row, so N base rows cost N extra
                    ' queries.
                    cn = dbj.ExecuteSql2(SQL2)

                    'ワークテーブルよりカウント数をセット

                    Dim WorkTABLE(54) As String
                    ' Only slots that hold number-formatted columns without scaling are pre-set to
                    ' "0". Slots 0, 9, 18, 27, 36 and 45 (the 通所介護 施設数 text) and slots 6, 15, 24,
                    ' 33, 42 and 51 (the scaled 短期生活 施設数) start as Nothing and keep that value
                    ' unless the joined row supplies one.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ' A fresh array is declared on every pass, so values from the previous
                        ' base row never leak into this one.
                        WorkTABLE(k) = "0"
                    Next
                    ' A NULL column, or no joined row at all, leaves an amount slot at "0", and
                    ' the formatting below writes zero.
                    If cn.HasRows AndAlso cn.Read() Then

                        ' The slot index is 9 × (N − 1) plus the column's position, counted from
                        ' 0, in the order J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018,
                        ' J0019. For example t3_J0014 lands in 9 × 2 + 4 = 22. Only the first
                        ' joined row is read; if duplicate DIV rows made the join return several,
                        ' the rest are ignored.
                        If IsDBNull(cn!t1_J0001) = False Then
                            ' Assigning the reader's Object to a String slot converts the value to
                            ' text. Later comparisons and Decimal.Parse convert it back to a
                            ' number.
                            WorkTABLE(0) = cn!t1_J0001
                        End If
                        If IsDBNull(cn!t1_J0011) = False Then
                            WorkTABLE(1) = cn!t1_J0011
                        End If
                        If IsDBNull(cn!t1_J0012) = False Then
                            WorkTABLE(2) = cn!t1_J0012
                        End If
                        If IsDBNull(cn!t1_J0013) = False Then
                            WorkTABLE(3) = cn!t1_J0013
                        End If
                        If IsDBNull(cn!t1_J0014) = False Then
                            WorkTABLE(4) = cn!t1_J0014
                        End If
                        If IsDBNull(cn!t1_J0015) = False Then
                            WorkTABLE(5) = cn!t1_J0015
                        End If
                        If IsDBNull(cn!t1_J0017) = False Then
                            WorkTABLE(6) = cn!t1_J0017
                        End If
                        If IsDBNull(cn!t1_J0018) = False Then
                            WorkTABLE(7) = cn!t1_J0018
                        End If
                        If IsDBNull(cn!t1_J0019) = False Then
                            ' Slot 8 is the last of category 1 (t1, DIV 20). Slots 0 to 8 make up
                            ' its block of nine.
                            WorkTABLE(8) = cn!t1_J0019
                        End If

                        ' Category 2 (t2, DIV 21) starts at slot 9 = 9 × 1 + 0.
                        If IsDBNull(cn!t2_J0001) = False Then
                            WorkTABLE(9) = cn!t2_J0001
                        End If
                        If IsDBNull(cn!t2_J0011) = False Then
                            WorkTABLE(10) = cn!t2_J0011
                        End If
                        If IsDBNull(cn!t2_J0012) = False Then
                            WorkTABLE(11) = cn!t2_J0012
                        End If
                        If IsDBNull(cn!t2_J0013) = False Then
                            WorkTABLE(12) = cn!t2_J0013
                        End If
                        If IsDBNull(cn!t2_J0014) = False Then
                            WorkTABLE(13) = cn!t2_J0014
                        End If
                        If IsDBNull(cn!t2_J0015) = False Then
                            WorkTABLE(14) = cn!t2_J0015
                        End If
                        If IsDBNull(cn!t2_J0017) = False Then
                            WorkTABLE(15) = cn!t2_J0017
                        End If
                        If IsDBNull(cn!t2_J0018) = False Then
                            WorkTABLE(16) = cn!t2_J0018
                        End If
                        If IsDBNull(cn!t2_J0019) = False Then
                            WorkTABLE(17) = cn!t2_J0019
                        End If

                        ' Category 3 (t3, DIV 22) takes slots 18 to 26.
                        If IsDBNull(cn!t3_J0001) = False Then
                            WorkTABLE(18) = cn!t3_J0001
                        End If
                        If IsDBNull(cn!t3_J0011) = False Then
                            WorkTABLE(19) = cn!t3_J0011
                        End If
                        If IsDBNull(cn!t3_J0012) = False Then
                            WorkTABLE(20) = cn!t3_J0012
                        End If
                        If IsDBNull(cn!t3_J0013) = False Then
                            WorkTABLE(21) = cn!t3_J0013
                        End If
                        If IsDBNull(cn!t3_J0014) = False Then
                            WorkTABLE(22) = cn!t3_J0014
                        End If
                        If IsDBNull(cn!t3_J0015) = False Then
                            WorkTABLE(23) = cn!t3_J0015
                        End If
                        If IsDBNull(cn!t3_J0017) = False Then
                            WorkTABLE(24) = cn!t3_J0017
                        End If
                        If IsDBNull(cn!t3_J0018) = False Then
                            WorkTABLE(25) = cn!t3_J0018
                        End If
                        If IsDBNull(cn!t3_J0019) = False Then
                            WorkTABLE(26) = cn!t3_J0019
                        End If

                        ' Category 4 (t4, DIV 23) takes slots 27 to 35.
                        If IsDBNull(cn!t4_J0001) = False Then
                            WorkTABLE(27) = cn!t4_J0001
                        End If
                        If IsDBNull(cn!t4_J0011) = False Then
                            WorkTABLE(28) = cn!t4_J0011
                        End If
                        If IsDBNull(cn!t4_J0012) = False Then
                            WorkTABLE(29) = cn!t4_J0012
                        End If
                        If IsDBNull(cn!t4_J0013) = False Then
                            WorkTABLE(30) = cn!t4_J0013
                        End If
                        If IsDBNull(cn!t4_J0014) = False Then
                            WorkTABLE(31) = cn!t4_J0014
                        End If
                        If IsDBNull(cn!t4_J0015) = False Then
                            WorkTABLE(32) = cn!t4_J0015
                        End If
                        If IsDBNull(cn!t4_J0017) = False Then
                            WorkTABLE(33) = cn!t4_J0017
                        End If
                        If IsDBNull(cn!t4_J0018) = False Then
                            WorkTABLE(34) = cn!t4_J0018
                        End If
                        If IsDBNull(cn!t4_J0019) = False Then
                            WorkTABLE(35) = cn!t4_J0019
                        End If

                        ' Category 5 (t5, DIV 24) takes slots 36 to 44.
                        If IsDBNull(cn!t5_J0001) = False Then
                            WorkTABLE(36) = cn!t5_J0001
                        End If
                        If IsDBNull(cn!t5_J0011) = False Then
                            WorkTABLE(37) = cn!t5_J0011
                        End If
                        If IsDBNull(cn!t5_J0012) = False Then
                            WorkTABLE(38) = cn!t5_J0012
                        End If
                        If IsDBNull(cn!t5_J0013) = False Then
                            WorkTABLE(39) = cn!t5_J0013
                        End If
                        If IsDBNull(cn!t5_J0014) = False Then
                            WorkTABLE(40) = cn!t5_J0014
                        End If
                        If IsDBNull(cn!t5_J0015) = False Then
                            WorkTABLE(41) = cn!t5_J0015
                        End If
                        If IsDBNull(cn!t5_J0017) = False Then
                            WorkTABLE(42) = cn!t5_J0017
                        End If
                        If IsDBNull(cn!t5_J0018) = False Then
                            WorkTABLE(43) = cn!t5_J0018
                        End If
                        If IsDBNull(cn!t5_J0019) = False Then
                            WorkTABLE(44) = cn!t5_J0019
                        End If

                        ' Category 6 (t6, DIV 25) takes slots 45 to 53, the last filled from the
                        ' joined row.
                        If IsDBNull(cn!t6_J0001) = False Then
                            WorkTABLE(45) = cn!t6_J0001
                        End If
                        If IsDBNull(cn!t6_J0011) = False Then
                            WorkTABLE(46) = cn!t6_J0011
                        End If
                        If IsDBNull(cn!t6_J0012) = False Then
                            WorkTABLE(47) = cn!t6_J0012
                        End If
                        If IsDBNull(cn!t6_J0013) = False Then
                            WorkTABLE(48) = cn!t6_J0013
                        End If
                        If IsDBNull(cn!t6_J0014) = False Then
                            WorkTABLE(49) = cn!t6_J0014
                        End If
                        If IsDBNull(cn!t6_J0015) = False Then
                            WorkTABLE(50) = cn!t6_J0015
                        End If
                        If IsDBNull(cn!t6_J0017) = False Then
                            WorkTABLE(51) = cn!t6_J0017
                        End If
                        If IsDBNull(cn!t6_J0018) = False Then
                            WorkTABLE(52) = cn!t6_J0018
                        End If
                        If IsDBNull(cn!t6_J0019) = False Then
                            WorkTABLE(53) = cn!t6_J0019
                        End If

                    End If



                    ' Each group of six takes the same J column from the six categories, 9 slots
                    ' apart. By their names, J0001 to J0019 are three services times 施設数, 件数 and
                    ' 金額. The six DIV rows are 介護専用, 認予, 総合, 合計, 通常規模 and 大規模I.
                    Dim wk通所介護_介護専用_施設数 As String = WorkTABLE(0)
                    ' The 通所介護 施設数 values of all six categories (slots 0, 9, 18, 27, 36 and 45)
                    ' are later written as text, not as numbers.
                    Dim wk通所介護_認予_施設数 As String = WorkTABLE(9)
                    Dim wk通所介護_総合_施設数 As String = WorkTABLE(18)
                    Dim wk通所介護_合計_施設数 As String = WorkTABLE(27)
                    Dim wk通所介護_通常規模_施設数 As String = WorkTABLE(36)
                    Dim wk通所介護_大規模I_施設数 As String = WorkTABLE(45)

                    ' 件数 of 通所介護 sits at offset 1 within each block of nine. For 認予 that is 9 + 1
                    ' = 10.
                    Dim wk通所介護_介護専用_件数 As String = WorkTABLE(1)
                    Dim wk通所介護_認予_件数 As String = WorkTABLE(10)
                    Dim wk通所介護_総合_件数 As String = WorkTABLE(19)
                    Dim wk通所介護_合計_件数 As String = WorkTABLE(28)
                    Dim wk通所介護_通常規模_件数 As String = WorkTABLE(37)
                    Dim wk通所介護_大規模I_件数 As String = WorkTABLE(46)

                    ' 金額 of 通所介護 sits at offset 2, for example 合計 at 27 + 2 = 29.
                    Dim wk通所介護_介護専用_金額 As String = WorkTABLE(2)
                    Dim wk通所介護_認予_金額 As String = WorkTABLE(11)
                    Dim wk通所介護_総合_金額 As String = WorkTABLE(20)
                    Dim wk通所介護_合計_金額 As String = WorkTABLE(29)
                    Dim wk通所介護_通常規模_金額 As String = WorkTABLE(38)
                    Dim wk通所介護_大規模I_金額 As String = WorkTABLE(47)

                    ' The 通所リハ columns sit at offsets 3 to 5. Its 施設数 is written as a number,
                    ' unlike the 通所介護 one.
                    Dim wk通所リハ_介護専用_施設数 As String = WorkTABLE(3)
                    Dim wk通所リハ_認予_施設数 As String = WorkTABLE(12)
                    Dim wk通所リハ_総合_施設数 As String = WorkTABLE(21)
                    Dim wk通所リハ_合計_施設数 As String = WorkTABLE(30)
                    Dim wk通所リハ_通常規模_施設数 As String = WorkTABLE(39)
                    Dim wk通所リハ_大規模I_施設数 As String = WorkTABLE(48)

                    Dim wk通所リハ_介護専用_件数 As String = WorkTABLE(4)
                    Dim wk通所リハ_認予_件数 As String = WorkTABLE(13)
                    Dim wk通所リハ_総合_件数 As String = WorkTABLE(22)
                    Dim wk通所リハ_合計_件数 As String = WorkTABLE(31)
                    Dim wk通所リハ_通常規模_件数 As String = WorkTABLE(40)
                    Dim wk通所リハ_大規模I_件数 As String = WorkTABLE(49)

                    ' Offset 5 in each block, for example 大規模I at 45 + 5 = 50.
                    Dim wk通所リハ_介護専用_金額 As String = WorkTABLE(5)
                    Dim wk通所リハ_認予_金額 As String = WorkTABLE(14)
                    Dim wk通所リハ_総合_金額 As String = WorkTABLE(23)
                    Dim wk通所リハ_合計_金額 As String = WorkTABLE(32)
                    Dim wk通所リハ_通常規模_金額 As String = WorkTABLE(41)
                    Dim wk通所リハ_大規模I_金額 As String = WorkTABLE(50)

                    ' Offsets 6 to 8 hold 短期生活. These 施設数 slots are the ones left Nothing when the
                    ' joined value is NULL or no row came back, because the pre-fill skips them.
                    Dim wk短期生活_介護専用_施設数 As String = WorkTABLE(6)
                    Dim wk短期生活_認予_施設数 As String = WorkTABLE(15)
                    Dim wk短期生活_総合_施設数 As String = WorkTABLE(24)
                    Dim wk短期生活_合計_施設数 As String = WorkTABLE(33)
                    Dim wk短期生活_通常規模_施設数 As String = WorkTABLE(42)
                    Dim wk短期生活_大規模I_施設数 As String = WorkTABLE(51)

                    Dim wk短期生活_介護専用_件数 As String = WorkTABLE(7)
                    Dim wk短期生活_認予_件数 As String = WorkTABLE(16)
                    Dim wk短期生活_総合_件数 As String = WorkTABLE(25)
                    Dim wk短期生活_合計_件数 As String = WorkTABLE(34)
                    Dim wk短期生活_通常規模_件数 As String = WorkTABLE(43)
                    Dim wk短期生活_大規模I_件数 As String = WorkTABLE(52)

                    ' Offset 8 closes each block, so the final local reads slot 8 + 9 × 5 = 53.
                    Dim wk短期生活_介護専用_金額 As String = WorkTABLE(8)
                    Dim wk短期生活_認予_金額 As String = WorkTABLE(17)
                    Dim wk短期生活_総合_金額 As String = WorkTABLE(26)
                    Dim wk短期生活_合計_金額 As String = WorkTABLE(35)
                    Dim wk短期生活_通常規模_金額 As String = WorkTABLE(44)
                    Dim wk短期生活_大規模I_金額 As String = WorkTABLE(53)
                    ' OUTCNT is incremented before use, so this row goes one past whatever JISYFDW
                    ' already held, and rows from earlier calls are kept. ReDim Preserve can only
                    ' grow the last dimension. That is why the record index is the second
                    ' subscript and the field count stays fixed at 201 (0 to 200).
                    OUTCNT = OUTCNT + 1
                    ' With OUTCNT at 0 on entry, the first record goes to column 1, and column 0
                    ' is not written here. Fields this method never assigns (7 to 46, 54 to 76 and
                    ' 133 to 200) stay Nothing in each new column. Each ReDim Preserve copies the
                    ' existing array, so the cost grows with the number of records already held.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO, e.g. 2018/04/01 gives "18". The next fields
                    ' zero-fill TCD to two digits (7 becomes "07") and HCD to three (5 becomes
                    ' "005"), and field 3 is always "05".
                    JISYFDW(0, OUTCNT) = Date.Parse(dataReader!tb1_NENDO).ToString("yy")
                    '都道府県
                    JISYFDW(1, OUTCNT) = Val(dataReader!tb1_TCD).ToString("00")
                    '保険者
                    JISYFDW(2, OUTCNT) = Val(dataReader!tb1_HCD).ToString("000")
                    '区分

                    JISYFDW(3, OUTCNT) = "05"

                    ' This is today's date, not the fiscal year, so the same data produces
                    ' different records on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '地域
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dataReader!tb1_HCD & " and TCD=" & dataReader!tb1_TCD)).ToString("0")

                    ' Field 5 above looks up 保険者マスタ by HCD and TCD, and Val turns a
                    ' non-numeric result into "0". Field 6 is 84 spaces of filler.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Left-justified text of width 10: shorter values are padded with spaces up to
                    ' 10 as measured by LenB. Values of 10 or more pass through untruncated, which
                    ' makes the record longer.
                    JISYFDW(47, OUTCNT) =
                        If(LenB(dataReader!tb1_J0001) < 10,
                            dataReader!tb1_J0001 & New String(" "c, 10 - LenB(dataReader!tb1_J0001)),
                            dataReader!tb1_J0001)

                    ' Every numeric field is 13 characters: a sign character, then the absolute
                    ' value in 12 digits. The sign is "0" for zero or above and "-" below zero.
                    ' For example 345 becomes "0000000000345" and -345 becomes "-000000000345".
                    ' More than 12 integer digits makes the field longer, and any fraction is
                    ' rounded off by the integer format.
                    JISYFDW(77, OUTCNT) =
                        If(dataReader!tb1_J0011 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0011)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0011)).ToString("000000000000"))

                    ' J0012 uses the same 13-character form as J0011. A value of 0 takes the "0"
                    ' sign branch and gives "0000000000000". A value such as -0.4 takes the "-"
                    ' branch but rounds to zero digits, giving "-000000000000".
                    JISYFDW(78, OUTCNT) =
                        If(dataReader!tb1_J0012 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0012)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0012)).ToString("000000000000"))

                    ' The late-bound >= compares the reader's Object with 0 as a number.
                    ' Decimal.Parse then parses the value's text form, so it follows the current
                    ' culture's number format.
                    JISYFDW(79, OUTCNT) =
                        If(dataReader!tb1_J0013 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0013)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0013)).ToString("000000000000"))

                    ' Field 80 is J0014 of the base row. Fields 77 to 84 follow the column order
                    ' of the select list, with J0001 left out.
                    JISYFDW(80, OUTCNT) =
                        If(dataReader!tb1_J0014 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0014)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0014)).ToString("000000000000"))

                    ' J0015 fills field 81, just before the scaled J0017 at 82.
                    JISYFDW(81, OUTCNT) =
                        If(dataReader!tb1_J0015 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0015)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0015)).ToString("000000000000"))

                    ' J0017 is scaled by 100000 first so that five decimal places survive the
                    ' integer format as implied decimals. For example 1.23456 becomes 123456 and
                    ' is written "0000000123456". The same scaling is used for the 短期生活 施設数 field
                    ' of every category, so a reader of those fields has to divide by 100000.
                    JISYFDW(82, OUTCNT) =
                        If(dataReader!tb1_J0017 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0017 * 100000)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0017 * 100000)).ToString("000000000000"))

                    ' J0018 is written unscaled, unlike J0017 right above it, so only field 82 of
                    ' this block carries implied decimals.
                    JISYFDW(83, OUTCNT) =
                        If(dataReader!tb1_J0018 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0018)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0018)).ToString("000000000000"))


                    ' J0019 closes the base row's numeric block at 84. The first category block
                    ' starts at 85.
                    JISYFDW(84, OUTCNT) =
                        If(dataReader!tb1_J0019 >= 0,
                           "0" & Abs(Decimal.Parse(dataReader!tb1_J0019)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(dataReader!tb1_J0019)).ToString("000000000000"))

                    ' Fields 48 to 53 hold the 通所介護 施設数 text of the six categories, after the base
                    ' row's field 47. Numeric fields follow in blocks of eight per DIV: the base
                    ' row fills 77 to 84, and category N starts at 77 + 8*N, so 合計 (t4) starts at
                    ' 109.
                    JISYFDW(48, OUTCNT) =
                        If(LenB(wk通所介護_介護専用_施設数) < 10,
                            wk通所介護_介護専用_施設数 & New String(" "c, 10 - LenB(wk通所介護_介護専用_施設数)),
                            wk通所介護_介護専用_施設数)

                    ' Category 1 (介護専用, t1, DIV 20) fills 85 to 92 in the order 通所介護 件数 and 金額,
                    ' the three 通所リハ fields, then the three 短期生活 fields. Each block has eight
                    ' numeric fields because the ninth column, 通所介護 施設数, goes to text field 48.
                    ' Option Strict Off converts the String local to a number for the >= test, and
                    ' a pre-set "0" writes "0000000000000".
                    JISYFDW(85, OUTCNT) =
                        If(wk通所介護_介護専用_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_介護専用_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_介護専用_件数)).ToString("000000000000"))

                    ' 金額 uses the same sign-plus-12-digit rule. A 金額 of 1234567 becomes
                    ' "0000001234567".
                    JISYFDW(86, OUTCNT) =
                        If(wk通所介護_介護専用_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_介護専用_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_介護専用_金額)).ToString("000000000000"))

                    ' This is the first numeric 施設数 of the block: 通所リハ 施設数 goes through the
                    ' ordinary numeric format without scaling.
                    JISYFDW(87, OUTCNT) =
                        If(wk通所リハ_介護専用_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_介護専用_施設数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_介護専用_施設数)).ToString("000000000000"))

                    ' Field 88 is 通所リハ 件数, slot 4 of the joined row.
                    JISYFDW(88, OUTCNT) =
                        If(wk通所リハ_介護専用_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_介護専用_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_介護専用_件数)).ToString("000000000000"))

                    ' Field 89 is 通所リハ 金額, slot 5.
                    JISYFDW(89, OUTCNT) =
                       If(wk通所リハ_介護専用_金額 >= 0,
                          "0" & Abs(Decimal.Parse(wk通所リハ_介護専用_金額)).ToString("000000000000"),
                           "-" & Abs(Decimal.Parse(wk通所リハ_介護専用_金額)).ToString("000000000000"))

                    ' Same 100000 scaling as field 82; the value is kept to five implied decimal
                    ' places.
                    JISYFDW(90, OUTCNT) =
                        If(wk短期生活_介護専用_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_介護専用_施設数 * 100000)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_介護専用_施設数 * 100000)).ToString("000000000000"))


                    ' 短期生活 件数 is not scaled, even though the 施設数 field just before it is.
                    JISYFDW(91, OUTCNT) =
                        If(wk短期生活_介護専用_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_介護専用_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_介護専用_件数)).ToString("000000000000"))


                    ' Field 92 ends category 1. The next numeric field, 93, belongs to category 2.
                    JISYFDW(92, OUTCNT) =
                        If(wk短期生活_介護専用_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_介護専用_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_介護専用_金額)).ToString("000000000000"))

                    ' Category 2 (認予, t2, DIV 21) puts its 通所介護 施設数 text in field 49 and its
                    ' numbers in 93 to 100.
                    JISYFDW(49, OUTCNT) =
                        If(LenB(wk通所介護_認予_施設数) < 10,
                            wk通所介護_認予_施設数 & New String(" "c, 10 - LenB(wk通所介護_認予_施設数)),
                            wk通所介護_認予_施設数)

                    ' 93 = 77 + 8 × 2. The eight fields keep the same order as in category 1.
                    JISYFDW(93, OUTCNT) =
                        If(wk通所介護_認予_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_認予_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_認予_件数)).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) =
                        If(wk通所介護_認予_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_認予_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_認予_金額)).ToString("000000000000"))

                    ' Field 95 is 通所リハ 施設数 of 認予, slot 12, written unscaled.
                    JISYFDW(95, OUTCNT) =
                        If(wk通所リハ_認予_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_認予_施設数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_認予_施設数)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) =
                        If(wk通所リハ_認予_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_認予_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_認予_件数)).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) =
                       If(wk通所リハ_認予_金額 >= 0,
                          "0" & Abs(Decimal.Parse(wk通所リハ_認予_金額)).ToString("000000000000"),
                           "-" & Abs(Decimal.Parse(wk通所リハ_認予_金額)).ToString("000000000000"))

                    ' Field 98 is the scaled 短期生活 施設数 of 認予 (slot 15). An input of 2 is written as
                    ' "0000000200000".
                    JISYFDW(98, OUTCNT) =
                        If(wk短期生活_認予_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_認予_施設数 * 100000)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_認予_施設数 * 100000)).ToString("000000000000"))


                    JISYFDW(99, OUTCNT) =
                        If(wk短期生活_認予_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_認予_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_認予_件数)).ToString("000000000000"))


                    ' Field 100 ends category 2.
                    JISYFDW(100, OUTCNT) =
                        If(wk短期生活_認予_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_認予_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_認予_金額)).ToString("000000000000"))

                    ' Category 3 (総合, t3, DIV 22) puts its text in field 50 and its numbers in 101
                    ' to 108.
                    JISYFDW(50, OUTCNT) =
                        If(LenB(wk通所介護_総合_施設数) < 10,
                            wk通所介護_総合_施設数 & New String(" "c, 10 - LenB(wk通所介護_総合_施設数)),
                            wk通所介護_総合_施設数)

                    ' 101 = 77 + 8 × 3. 件数 here reads slot 19.
                    JISYFDW(101, OUTCNT) =
                        If(wk通所介護_総合_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_総合_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_総合_件数)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) =
                        If(wk通所介護_総合_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_総合_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_総合_金額)).ToString("000000000000"))

                    ' Field 103 is 通所リハ 施設数 of 総合, slot 21.
                    JISYFDW(103, OUTCNT) =
                        If(wk通所リハ_総合_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_総合_施設数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_総合_施設数)).ToString("000000000000"))

                    JISYFDW(104, OUTCNT) =
                        If(wk通所リハ_総合_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_総合_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_総合_件数)).ToString("000000000000"))

                    JISYFDW(105, OUTCNT) =
                       If(wk通所リハ_総合_金額 >= 0,
                          "0" & Abs(Decimal.Parse(wk通所リハ_総合_金額)).ToString("000000000000"),
                           "-" & Abs(Decimal.Parse(wk通所リハ_総合_金額)).ToString("000000000000"))

                    ' Field 106 is the scaled 短期生活 施設数 of 総合, slot 24.
                    JISYFDW(106, OUTCNT) =
                       If(wk短期生活_総合_施設数 >= 0,
                          "0" & Abs(Decimal.Parse(wk短期生活_総合_施設数 * 100000)).ToString("000000000000"),
                           "-" & Abs(Decimal.Parse(wk短期生活_総合_施設数 * 100000)).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) =
                      If(wk短期生活_総合_件数 >= 0,
                         "0" & Abs(Decimal.Parse(wk短期生活_総合_件数)).ToString("000000000000"),
                          "-" & Abs(Decimal.Parse(wk短期生活_総合_件数)).ToString("000000000000"))


                    ' Field 108 ends category 3.
                    JISYFDW(108, OUTCNT) =
                    If(wk短期生活_総合_金額 >= 0,
                       "0" & Abs(Decimal.Parse(wk短期生活_総合_金額)).ToString("000000000000"),
                        "-" & Abs(Decimal.Parse(wk短期生活_総合_金額)).ToString("000000000000"))


                    ' Category 4 (合計, t4, DIV 23) puts its text in field 51 and its numbers in 109
                    ' to 116.
                    JISYFDW(51, OUTCNT) =
                        If(LenB(wk通所介護_合計_施設数) < 10,
                            wk通所介護_合計_施設数 & New String(" "c, 10 - LenB(wk通所介護_合計_施設数)),
                            wk通所介護_合計_施設数)

                    ' 合計 件数 reads slot 28 = 27 + 1.
                    JISYFDW(109, OUTCNT) =
                        If(wk通所介護_合計_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_合計_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_合計_件数)).ToString("000000000000"))

                    JISYFDW(110, OUTCNT) =
                        If(wk通所介護_合計_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_合計_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_合計_金額)).ToString("000000000000"))

                    ' Field 111 is 通所リハ 施設数 of 合計, slot 30.
                    JISYFDW(111, OUTCNT) =
                        If(wk通所リハ_合計_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_合計_施設数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_合計_施設数)).ToString("000000000000"))

                    JISYFDW(112, OUTCNT) =
                        If(wk通所リハ_合計_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_合計_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_合計_件数)).ToString("000000000000"))

                    JISYFDW(113, OUTCNT) =
                      If(wk通所リハ_合計_金額 >= 0,
                         "0" & Abs(Decimal.Parse(wk通所リハ_合計_金額)).ToString("000000000000"),
                          "-" & Abs(Decimal.Parse(wk通所リハ_合計_金額)).ToString("000000000000"))

                    ' Field 114 is the scaled 短期生活 施設数 of 合計, slot 33.
                    JISYFDW(114, OUTCNT) =
                        If(wk短期生活_合計_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_合計_施設数 * 100000)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_合計_施設数 * 100000)).ToString("000000000000"))

                    JISYFDW(115, OUTCNT) =
                        If(wk短期生活_合計_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_合計_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_合計_件数)).ToString("000000000000"))

                    ' Field 116 ends category 4.
                    JISYFDW(116, OUTCNT) =
                        If(wk短期生活_合計_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk短期生活_合計_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk短期生活_合計_金額)).ToString("000000000000"))

                    ' Category 5 (通常規模, t5, DIV 24) puts its text in field 52 and its numbers in
                    ' 117 to 124.
                    JISYFDW(52, OUTCNT) =
                        If(LenB(wk通所介護_通常規模_施設数) < 10,
                            wk通所介護_通常規模_施設数 & New String(" "c, 10 - LenB(wk通所介護_通常規模_施設数)),
                            wk通所介護_通常規模_施設数)

                    ' 117 = 77 + 8 × 5. 件数 reads slot 37.
                    JISYFDW(117, OUTCNT) =
                        If(wk通所介護_通常規模_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_通常規模_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_通常規模_件数)).ToString("000000000000"))

                    JISYFDW(118, OUTCNT) =
                        If(wk通所介護_通常規模_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_通常規模_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_通常規模_金額)).ToString("000000000000"))

                    JISYFDW(119, OUTCNT) =
                        If(wk通所リハ_通常規模_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_通常規模_施設数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_通常規模_施設数)).ToString("000000000000"))

                    JISYFDW(120, OUTCNT) =
                        If(wk通所リハ_通常規模_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_通常規模_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_通常規模_件数)).ToString("000000000000"))

                    JISYFDW(121, OUTCNT) =
                       If(wk通所リハ_通常規模_金額 >= 0,
                          "0" & Abs(Decimal.Parse(wk通所リハ_通常規模_金額)).ToString("000000000000"),
                           "-" & Abs(Decimal.Parse(wk通所リハ_通常規模_金額)).ToString("000000000000"))

                    ' Field 122 is the scaled 短期生活 施設数 of 通常規模, slot 42.
                    JISYFDW(122, OUTCNT) =
                      If(wk短期生活_通常規模_施設数 >= 0,
                         "0" & Abs(Decimal.Parse(wk短期生活_通常規模_施設数 * 100000)).ToString("000000000000"),
                          "-" & Abs(Decimal.Parse(wk短期生活_通常規模_施設数 * 100000)).ToString("000000000000"))

                    JISYFDW(123, OUTCNT) =
                      If(wk短期生活_通常規模_件数 >= 0,
                         "0" & Abs(Decimal.Parse(wk短期生活_通常規模_件数)).ToString("000000000000"),
                          "-" & Abs(Decimal.Parse(wk短期生活_通常規模_件数)).ToString("000000000000"))

                    ' Field 124 ends category 5.
                    JISYFDW(124, OUTCNT) =
                    If(wk短期生活_通常規模_金額 >= 0,
                       "0" & Abs(Decimal.Parse(wk短期生活_通常規模_金額)).ToString("000000000000"),
                        "-" & Abs(Decimal.Parse(wk短期生活_通常規模_金額)).ToString("000000000000"))

                    ' Category 6 (大規模I, t6, DIV 25) puts its text in field 53, the last text
                    ' field, and its numbers in 125 to 132.
                    JISYFDW(53, OUTCNT) =
                        If(LenB(wk通所介護_大規模I_施設数) < 10,
                            wk通所介護_大規模I_施設数 & New String(" "c, 10 - LenB(wk通所介護_大規模I_施設数)),
                            wk通所介護_大規模I_施設数)

                    ' 125 = 77 + 8 × 6. 件数 reads slot 46.
                    JISYFDW(125, OUTCNT) =
                        If(wk通所介護_大規模I_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_大規模I_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_大規模I_件数)).ToString("000000000000"))

                    JISYFDW(126, OUTCNT) =
                        If(wk通所介護_大規模I_金額 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所介護_大規模I_金額)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所介護_大規模I_金額)).ToString("000000000000"))

                    ' Field 127 is 通所リハ 施設数 of 大規模I, slot 48.
                    JISYFDW(127, OUTCNT) =
                        If(wk通所リハ_大規模I_施設数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_大規模I_施設数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_大規模I_施設数)).ToString("000000000000"))

                    JISYFDW(128, OUTCNT) =
                        If(wk通所リハ_大規模I_件数 >= 0,
                           "0" & Abs(Decimal.Parse(wk通所リハ_大規模I_件数)).ToString("000000000000"),
                            "-" & Abs(Decimal.Parse(wk通所リハ_大規模I_件数)).ToString("000000000000"))

                    JISYFDW(129, OUTCNT) =
                      If(wk通所リハ_大規模I_金額 >= 0,
                         "0" & Abs(Decimal.Parse(wk通所リハ_大規模I_金額)).ToString("000000000000"),
                          "-" & Abs(Decimal.Parse(wk通所リハ_大規模I_金額)).ToString("000000000000"))

                    ' Field 130 is the scaled 短期生活 施設数 of 大規模I, slot 51.
                    JISYFDW(130, OUTCNT) =
                    If(wk短期生活_大規模I_施設数 >= 0,
                       "0" & Abs(Decimal.Parse(wk短期生活_大規模I_施設数 * 100000)).ToString("000000000000"),
                        "-" & Abs(Decimal.Parse(wk短期生活_大規模I_施設数 * 100000)).ToString("000000000000"))

                    JISYFDW(131, OUTCNT) =
                   If(wk短期生活_大規模I_件数 >= 0,
                      "0" & Abs(Decimal.Parse(wk短期生活_大規模I_件数)).ToString("000000000000"),
                       "-" & Abs(Decimal.Parse(wk短期生活_大規模I_件数)).ToString("000000000000"))

                    ' Field 132 is the highest field index written. It reads slot 53, the last
                    ' value taken from the joined row.
                    JISYFDW(132, OUTCNT) =
                    If(wk短期生活_大規模I_金額 >= 0,
                      "0" & Abs(Decimal.Parse(wk短期生活_大規模I_金額)).ToString("000000000000"),
                       "-" & Abs(Decimal.Parse(wk短期生活_大規模I_金額)).ToString("000000000000"))

                Loop
            End If
            ' GoTo leaves the Try through Finally, so the outer reader is disposed before the
            ' result is set.
            GoTo FPDCREXT


        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception(("DJOY07024F05 " + ex.Message), ex)
        Finally
            ' Finally runs both on the GoTo exit and when the Catch rethrows. This dispose covers
            ' the last row's inner reader, since earlier ones were released before each new query.
            If cn IsNot Nothing Then cn.Dispose()
            ' The outer reader is disposed after the inner one, once the loop over its rows is
            ' finished or abandoned.
            If dataReader IsNot Nothing Then dataReader.Dispose()
        End Try
' The only way here is the GoTo inside Try. The Catch always throws, so this label is never
' reached after an error.
FPDCREXT:
        ' The return value is set only at this point, after every base row has been appended to
        ' JISYFDW.
        DJOY07024F05 = True
    End Function

End Class
