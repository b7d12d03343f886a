' Builds fixed-width report records of type "07" from table JISY08F21E and appends them to the
' class-level array JISYFDW, one record per matching DIV 28 row. DJOY07024F07 first reads the DIV
' 28 rows for a year range, a prefecture and an optional insurer. For each such row it runs a
' second query that joins the six rows with DIV 29 to 34 for the same year, prefecture and
' insurer. It then writes the DIV 28 values and the six joined sets into fixed field positions of
' a new record. Records are appended by advancing the class counter OUTCNT, so repeated calls add
' to earlier output. The two private helpers turn caller arguments into SQL literals before they
' are placed in the first query's text.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports System
Imports System.Linq
Imports System.Globalization
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True after appending one JISYFDW record per matching DIV 28 row. g開始年度 and g終了年度 are
    ''' compared with NENDO as quoted text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and any non-empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, must
    ''' parse as integers because they pass through SqlNumberLiteral3. Those parsing errors happen
    ''' while the SQL is built, before the Try block, so they reach the caller without the
    ''' method-name prefix that the catch adds.
    ''' </summary>
    Public Function DJOY07024F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim OUTSTR As String = ""
        ' Outer reader over the DIV 28 rows; it stays open for the whole loop while TEMPR2 is
        ' replaced for each row, and the Finally block disposes both.
        Dim TEMPR1 As OdbcDataReader = Nothing
        ' Reader for the six-way join; a new one is created for every outer row after the previous
        ' one is disposed.
        Dim TEMPR2 As OdbcDataReader = Nothing
        Dim SQLSTRING2 As String = ""

        '集計表(3月診療分)のみ　年度繰り返し

        OUTSTR = "Select "
        ' The key columns NENDO, TCD and HCD are read back by alias to build the second query and
        ' to fill header fields 0, 1, 2 and 5.
        OUTSTR &= " tb1.NENDO As tb1_NENDO"
        OUTSTR &= ", tb1.TCD As tb1_TCD"
        OUTSTR &= ", tb1.HCD As tb1_HCD"

        ' J0001 is copied as text into field 47 and space-padded, while J0011 to J0019 become
        ' signed 13-character numbers in fields 77 to 84.
        OUTSTR &= ", tb1.J0001 As tb1_J0001" '計
        OUTSTR &= ", tb1.J0011 As tb1_J0011" '【点数】診療費 計  
        OUTSTR &= ", tb1.J0012 As tb1_J0012" '【点数】  1.入院時食事療養費
        OUTSTR &= ", tb1.J0013 As tb1_J0013" '【点数】  2.入院時生活療養費
        OUTSTR &= ", tb1.J0014 As tb1_J0014" '【点数】  3. おむつ代
        OUTSTR &= ", tb1.J0015 As tb1_J0015" '【点数】  4. 療養対価
        ' J0017 is the only column multiplied by 100000 before it is formatted; every other amount
        ' is written at face value.
        OUTSTR &= ", tb1.J0017 As tb1_J0017" '【件数】療養の給付および訪問看護療養費に係わる診療実日数 計
        OUTSTR &= ", tb1.J0018 As tb1_J0018" '【件数】上記のうち訪問看護療養費
        OUTSTR &= ", tb1.J0019 As tb1_J0019" '【件数】在宅患者訪問看護療養費に係わる実訪問日数

        OUTSTR &= ", tb1.NENDO  As tb1_NENDO "
        OUTSTR &= ", tb1.TCD  As tb1_TCD "
        OUTSTR &= ", tb1.HCD  As tb1_HCD "


        ' The DIV test in the WHERE clause below limits this driving query to DIV 28 rows; the six
        ' joined rows come from the same table with other DIV values.
        OUTSTR &= " from JISY08F21E As tb1 "

        ' VB string equality treats Nothing as equal to "", so a Nothing insurer number also takes
        ' this all-insurers branch. Both branches keep only rows whose (HCD, TCD) pair exists in
        ' 保険者マスタ and whose 報告マスタ J_FPD equals 1. A pair with no 報告マスタ row yields NULL there and is
        ' dropped, because NULL = 1 is not true. Insurer codes '901' to '914' are excluded as text
        ' values.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Example: a prefecture argument of " 07" becomes tb1.TCD=7, and a start year
            ' containing a quote, a'b, becomes 'a''b'.
            OUTSTR &= " where " & " tb1.NENDO between " & SqlTextLiteral3(g開始年度) & " and " & SqlTextLiteral3(g終了年度) & " " & "  and " & " tb1.TCD=" & SqlNumberLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
               & " and " & "  tb1.DIV=28 " _
               & "and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " _
               & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
               & " and " & "  HCD=tb1.HCD)=1 " _
               & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Adds the insurer filter with the parsed number, so leading zeros are dropped: "0123"
            ' becomes tb1.HCD=123.
            OUTSTR &= " where " & " tb1.NENDO between " & SqlTextLiteral3(g開始年度) & " and " & SqlTextLiteral3(g終了年度) & " " & "  and " & " tb1.TCD=" & SqlNumberLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
             & "  and " & "  tb1.HCD=" & SqlNumberLiteral3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " " _
             & " and " & "  tb1.DIV=28 " _
               & "and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " _
               & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
               & " and " & "  HCD=tb1.HCD)=1 " _
               & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Only an exception could leave this False in place, and the catch rethrows, so any value
        ' a caller actually receives is True. An empty result also returns True, with OUTCNT
        ' unchanged.
        DJOY07024F07 = False

        ' Everything from running the first query onward is inside this Try, so the Finally block
        ' disposes whichever readers exist on both success and failure.
        Try
            ' dbj.ExecuteSql2 returns an OdbcDataReader over the first query; a failure here or
            ' anywhere in the loop is wrapped by the catch below.
            TEMPR1 = dbj.ExecuteSql2(OUTSTR)
            If TEMPR1.HasRows Then
                'データあり

                Do Until TEMPR1.Read <> True

                    ' The loop runs while Read returns True and produces one output record per DIV
                    ' 28 row. NENDO is converted with CDate and reformatted as yyyy/MM/dd, so the
                    ' second query compares it as a quoted text literal.
                    Dim W_Datetime01 As DateTime = CDate(TEMPR1("tb1_NENDO"))

                    SQLSTRING2 = ""

                    ' Selects the nine columns J0001, J0011 to J0015 and J0017 to J0019 from each
                    ' of the aliases t1 to t6. Each column is aliased tN_column so it can be read
                    ' by name. Within each alias, the column order matches the slot order used in
                    ' w_JISS.
                    SQLSTRING2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six copies of the same table are joined, one per DIV value, so six rows
                    ' become one wide result row.
                    SQLSTRING2 &= " FROM JISY08F21E As t1,JISY08F21E As t2,JISY08F21E As t3,JISY08F21E As t4,JISY08F21E As t5,JISY08F21E As t6"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is fixed to the
                    ' current outer row's key, so the join covers only that key. TCD and HCD are
                    ' inserted as the outer reader's values converted to text.
                    SQLSTRING2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & W_Datetime01.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & TEMPR1("tb1_TCD") & " AND t1.HCD=" & TEMPR1("tb1_HCD")
                    ' The DIV values are written as sums: 01+28 through 06+28 give 29 through 34
                    ' for t1 through t6, so alias tN always holds DIV N+28.
                    SQLSTRING2 &= " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' Disposes the reader left from the previous outer row before a new one
                    ' replaces it.
                    If TEMPR2 IsNot Nothing Then TEMPR2.Dispose()
                    ' Executes the join for the current key while TEMPR1 is still positioned on
                    ' its row.
                    TEMPR2 = dbj.ExecuteSql2(SQLSTRING2)
                    ' An upper bound of 54 gives slots 0 to 54. Slot (N-1)*9 + p holds column p of
                    ' alias tN, where p counts J0001, J0011, J0012, J0013, J0014, J0015, J0017,
                    ' J0018 and J0019 as 0 to 8. Example: t3.J0012 lands in slot 2*9+2 = 20.
                    Dim w_JISS(54) As String
                    ' Seeds every slot with "0" except the J0001 positions 0, 9, 18, 27, 36 and
                    ' 45, the J0017 positions 6, 15, 24, 33, 42 and 51, and slot 54. Those keep
                    ' Nothing unless the joined row supplies a non-null value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        w_JISS(k) = "0"
                    Next
                    ' The six-way join yields a row only when all six monthly rows (DIV 29 to 34)
                    ' exist for this year, prefecture and insurer. If any of them is missing, or a
                    ' column is NULL, the matching w_JISS amount slots stay "0" and are written as
                    ' zero. Only the
                    ' first row returned is read.
                    If TEMPR2.HasRows AndAlso TEMPR2.Read() Then
                        ' The t1 (DIV 29) block fills slots 0 to 8. Each value is copied only when
                        ' it is not DBNull, so a null keeps the slot's seed from above. The
                        ' reader's object is stored in the String array by implicit conversion.
                        If IsDBNull(TEMPR2("t1_J0001")) = False Then
                            w_JISS(0) = TEMPR2("t1_J0001")
                        End If
                        If IsDBNull(TEMPR2("t1_J0011")) = False Then
                            w_JISS(1) = TEMPR2("t1_J0011")
                        End If
                        If IsDBNull(TEMPR2("t1_J0012")) = False Then
                            w_JISS(2) = TEMPR2("t1_J0012")
                        End If
                        If IsDBNull(TEMPR2("t1_J0013")) = False Then
                            w_JISS(3) = TEMPR2("t1_J0013")
                        End If
                        If IsDBNull(TEMPR2("t1_J0014")) = False Then
                            w_JISS(4) = TEMPR2("t1_J0014")
                        End If
                        If IsDBNull(TEMPR2("t1_J0015")) = False Then
                            w_JISS(5) = TEMPR2("t1_J0015")
                        End If
                        If IsDBNull(TEMPR2("t1_J0017")) = False Then
                            w_JISS(6) = TEMPR2("t1_J0017")
                        End If
                        If IsDBNull(TEMPR2("t1_J0018")) = False Then
                            w_JISS(7) = TEMPR2("t1_J0018")
                        End If
                        If IsDBNull(TEMPR2("t1_J0019")) = False Then
                            w_JISS(8) = TEMPR2("t1_J0019")
                        End If
                        ' t2 (DIV 30) fills slots 9 to 17, in the same column order.
                        If IsDBNull(TEMPR2("t2_J0001")) = False Then
                            w_JISS(9) = TEMPR2("t2_J0001")
                        End If
                        If IsDBNull(TEMPR2("t2_J0011")) = False Then
                            w_JISS(10) = TEMPR2("t2_J0011")
                        End If
                        If IsDBNull(TEMPR2("t2_J0012")) = False Then
                            w_JISS(11) = TEMPR2("t2_J0012")
                        End If
                        If IsDBNull(TEMPR2("t2_J0013")) = False Then
                            w_JISS(12) = TEMPR2("t2_J0013")
                        End If
                        If IsDBNull(TEMPR2("t2_J0014")) = False Then
                            w_JISS(13) = TEMPR2("t2_J0014")
                        End If
                        If IsDBNull(TEMPR2("t2_J0015")) = False Then
                            w_JISS(14) = TEMPR2("t2_J0015")
                        End If
                        If IsDBNull(TEMPR2("t2_J0017")) = False Then
                            w_JISS(15) = TEMPR2("t2_J0017")
                        End If
                        If IsDBNull(TEMPR2("t2_J0018")) = False Then
                            w_JISS(16) = TEMPR2("t2_J0018")
                        End If
                        If IsDBNull(TEMPR2("t2_J0019")) = False Then
                            w_JISS(17) = TEMPR2("t2_J0019")
                        End If
                        ' t3 (DIV 31) fills slots 18 to 26.
                        If IsDBNull(TEMPR2("t3_J0001")) = False Then
                            w_JISS(18) = TEMPR2("t3_J0001")
                        End If
                        If IsDBNull(TEMPR2("t3_J0011")) = False Then
                            w_JISS(19) = TEMPR2("t3_J0011")
                        End If
                        If IsDBNull(TEMPR2("t3_J0012")) = False Then
                            w_JISS(20) = TEMPR2("t3_J0012")
                        End If
                        If IsDBNull(TEMPR2("t3_J0013")) = False Then
                            w_JISS(21) = TEMPR2("t3_J0013")
                        End If
                        If IsDBNull(TEMPR2("t3_J0014")) = False Then
                            w_JISS(22) = TEMPR2("t3_J0014")
                        End If
                        If IsDBNull(TEMPR2("t3_J0015")) = False Then
                            w_JISS(23) = TEMPR2("t3_J0015")
                        End If
                        If IsDBNull(TEMPR2("t3_J0017")) = False Then
                            w_JISS(24) = TEMPR2("t3_J0017")
                        End If
                        If IsDBNull(TEMPR2("t3_J0018")) = False Then
                            w_JISS(25) = TEMPR2("t3_J0018")
                        End If
                        If IsDBNull(TEMPR2("t3_J0019")) = False Then
                            w_JISS(26) = TEMPR2("t3_J0019")
                        End If
                        ' t4 (DIV 32) fills slots 27 to 35.
                        If IsDBNull(TEMPR2("t4_J0001")) = False Then
                            w_JISS(27) = TEMPR2("t4_J0001")
                        End If
                        If IsDBNull(TEMPR2("t4_J0011")) = False Then
                            w_JISS(28) = TEMPR2("t4_J0011")
                        End If
                        If IsDBNull(TEMPR2("t4_J0012")) = False Then
                            w_JISS(29) = TEMPR2("t4_J0012")
                        End If
                        If IsDBNull(TEMPR2("t4_J0013")) = False Then
                            w_JISS(30) = TEMPR2("t4_J0013")
                        End If
                        If IsDBNull(TEMPR2("t4_J0014")) = False Then
                            w_JISS(31) = TEMPR2("t4_J0014")
                        End If
                        If IsDBNull(TEMPR2("t4_J0015")) = False Then
                            w_JISS(32) = TEMPR2("t4_J0015")
                        End If
                        If IsDBNull(TEMPR2("t4_J0017")) = False Then
                            w_JISS(33) = TEMPR2("t4_J0017")
                        End If
                        If IsDBNull(TEMPR2("t4_J0018")) = False Then
                            w_JISS(34) = TEMPR2("t4_J0018")
                        End If
                        If IsDBNull(TEMPR2("t4_J0019")) = False Then
                            w_JISS(35) = TEMPR2("t4_J0019")
                        End If
                        ' t5 (DIV 33) fills slots 36 to 44.
                        If IsDBNull(TEMPR2("t5_J0001")) = False Then
                            w_JISS(36) = TEMPR2("t5_J0001")
                        End If
                        If IsDBNull(TEMPR2("t5_J0011")) = False Then
                            w_JISS(37) = TEMPR2("t5_J0011")
                        End If
                        If IsDBNull(TEMPR2("t5_J0012")) = False Then
                            w_JISS(38) = TEMPR2("t5_J0012")
                        End If
                        If IsDBNull(TEMPR2("t5_J0013")) = False Then
                            w_JISS(39) = TEMPR2("t5_J0013")
                        End If
                        If IsDBNull(TEMPR2("t5_J0014")) = False Then
                            w_JISS(40) = TEMPR2("t5_J0014")
                        End If
                        If IsDBNull(TEMPR2("t5_J0015")) = False Then
                            w_JISS(41) = TEMPR2("t5_J0015")
                        End If
                        If IsDBNull(TEMPR2("t5_J0017")) = False Then
                            w_JISS(42) = TEMPR2("t5_J0017")
                        End If
                        If IsDBNull(TEMPR2("t5_J0018")) = False Then
                            w_JISS(43) = TEMPR2("t5_J0018")
                        End If
                        If IsDBNull(TEMPR2("t5_J0019")) = False Then
                            w_JISS(44) = TEMPR2("t5_J0019")
                        End If
                        ' t6 (DIV 34) fills slots 45 to 53.
                        If IsDBNull(TEMPR2("t6_J0001")) = False Then
                            w_JISS(45) = TEMPR2("t6_J0001")
                        End If
                        If IsDBNull(TEMPR2("t6_J0011")) = False Then
                            w_JISS(46) = TEMPR2("t6_J0011")
                        End If
                        If IsDBNull(TEMPR2("t6_J0012")) = False Then
                            w_JISS(47) = TEMPR2("t6_J0012")
                        End If
                        If IsDBNull(TEMPR2("t6_J0013")) = False Then
                            w_JISS(48) = TEMPR2("t6_J0013")
                        End If
                        If IsDBNull(TEMPR2("t6_J0014")) = False Then
                            w_JISS(49) = TEMPR2("t6_J0014")
                        End If
                        If IsDBNull(TEMPR2("t6_J0015")) = False Then
                            w_JISS(50) = TEMPR2("t6_J0015")
                        End If
                        If IsDBNull(TEMPR2("t6_J0017")) = False Then
                            w_JISS(51) = TEMPR2("t6_J0017")
                        End If
                        If IsDBNull(TEMPR2("t6_J0018")) = False Then
                            w_JISS(52) = TEMPR2("t6_J0018")
                        End If
                        If IsDBNull(TEMPR2("t6_J0019")) = False Then
                            w_JISS(53) = TEMPR2("t6_J0019")
                        End If
                    End If

                    ' Each name is w_JISS followed by two digits. The first digit is the column
                    ' position (0 J0001, 1 J0011, 2 J0012, 3 J0013, 4 J0014, 5 J0015, 6 J0017, 7
                    ' J0018, 8 J0019) and the second is the alias number 1 to 6. So w_JISSab is
                    ' slot (b-1)*9 + a; for example, w_JISS23 is slot 20, t3.J0012.
                    Dim w_JISS01 As String = w_JISS(0)
                    Dim w_JISS02 As String = w_JISS(9)
                    Dim w_JISS03 As String = w_JISS(18)
                    Dim w_JISS04 As String = w_JISS(27)
                    Dim w_JISS05 As String = w_JISS(36)
                    Dim w_JISS06 As String = w_JISS(45)
                    Dim w_JISS11 As String = w_JISS(1)
                    Dim w_JISS12 As String = w_JISS(10)
                    Dim w_JISS13 As String = w_JISS(19)
                    Dim w_JISS14 As String = w_JISS(28)
                    Dim w_JISS15 As String = w_JISS(37)
                    Dim w_JISS16 As String = w_JISS(46)
                    Dim w_JISS21 As String = w_JISS(2)
                    Dim w_JISS22 As String = w_JISS(11)
                    Dim w_JISS23 As String = w_JISS(20)
                    Dim w_JISS24 As String = w_JISS(29)
                    Dim w_JISS25 As String = w_JISS(38)
                    Dim w_JISS26 As String = w_JISS(47)
                    Dim w_JISS31 As String = w_JISS(3)
                    Dim w_JISS32 As String = w_JISS(12)
                    Dim w_JISS33 As String = w_JISS(21)
                    Dim w_JISS34 As String = w_JISS(30)
                    Dim w_JISS35 As String = w_JISS(39)
                    Dim w_JISS36 As String = w_JISS(48)
                    Dim w_JISS41 As String = w_JISS(4)
                    Dim w_JISS42 As String = w_JISS(13)
                    Dim w_JISS43 As String = w_JISS(22)
                    Dim w_JISS44 As String = w_JISS(31)
                    Dim w_JISS45 As String = w_JISS(40)
                    Dim w_JISS46 As String = w_JISS(49)
                    Dim w_JISS51 As String = w_JISS(5)
                    Dim w_JISS52 As String = w_JISS(14)
                    Dim w_JISS53 As String = w_JISS(23)
                    Dim w_JISS54 As String = w_JISS(32)
                    Dim w_JISS55 As String = w_JISS(41)
                    Dim w_JISS56 As String = w_JISS(50)
                    ' The w_JISS6x names carry J0017, the column that is multiplied by 100000 when
                    ' it is written below.
                    Dim w_JISS61 As String = w_JISS(6)
                    Dim w_JISS62 As String = w_JISS(15)
                    Dim w_JISS63 As String = w_JISS(24)
                    Dim w_JISS64 As String = w_JISS(33)
                    Dim w_JISS65 As String = w_JISS(42)
                    Dim w_JISS66 As String = w_JISS(51)
                    Dim w_JISS71 As String = w_JISS(7)
                    Dim w_JISS72 As String = w_JISS(16)
                    Dim w_JISS73 As String = w_JISS(25)
                    Dim w_JISS74 As String = w_JISS(34)
                    Dim w_JISS75 As String = w_JISS(43)
                    Dim w_JISS76 As String = w_JISS(52)
                    Dim w_JISS81 As String = w_JISS(8)
                    Dim w_JISS82 As String = w_JISS(17)
                    Dim w_JISS83 As String = w_JISS(26)
                    Dim w_JISS84 As String = w_JISS(35)
                    Dim w_JISS85 As String = w_JISS(44)
                    Dim w_JISS86 As String = w_JISS(53)

                    '=================================
                    '　ヘッダーにデータセット
                    '================================
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is a class-level counter advanced before use, so this record goes one
                    ' past its current value and records accumulate across calls. ReDim Preserve
                    ' may only change the last dimension, which is why the record index is the
                    ' second subscript and the fields stay fixed at 0 to 200. In the header that
                    ' follows: field 0 is the two-digit year of NENDO. Fields 1 and 2 are the
                    ' prefecture and insurer numbers zero-padded to 2 and 3 digits (5 gives
                    ' "005"). Field 4 is today as yyMMdd. Field 5 is the DIV fetched through
                    ' Refer2, where Val turns non-numeric text into 0.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '保健者集約表　提出年月日の元号年（2桁）
                    JISYFDW(0, OUTCNT) = DateTime.Parse(TEMPR1("tb1_NENDO")).ToString("yy")
                    '都道府県番号（2桁）
                    JISYFDW(1, OUTCNT) = Val(TEMPR1("tb1_TCD")).ToString("00")
                    '保険者番号（3桁）
                    JISYFDW(2, OUTCNT) = Val(TEMPR1("tb1_HCD")).ToString("000")
                    '帳票種別(2桁)
                    JISYFDW(3, OUTCNT) = "07"
                    '更新日付(6桁)
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '保険者種別(1桁)
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & TEMPR1("tb1_HCD") & " and TCD=" & TEMPR1("tb1_TCD"))).ToString("0")
                    'レコード長((3桁))
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    '費用額　計１
                    JISYFDW(47, OUTCNT) = If(LenB(TEMPR1("tb1_J0001")) < 10, TEMPR1("tb1_J0001") & New String(" "c, 10 - (LenB(TEMPR1("tb1_J0001")))), TEMPR1("tb1_J0001"))
                    '１合計
                    JISYFDW(77, OUTCNT) = If(TEMPR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0011"))).ToString("000000000000"))
                    '１入院時食事療養費
                    JISYFDW(78, OUTCNT) = If(TEMPR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0012"))).ToString("000000000000"))
                    '１入院時生活療養費
                    JISYFDW(79, OUTCNT) = If(TEMPR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0013"))).ToString("000000000000"))
                    '１おむつ代
                    JISYFDW(80, OUTCNT) = If(TEMPR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0014"))).ToString("000000000000"))
                    '１療養対価
                    JISYFDW(81, OUTCNT) = If(TEMPR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0015"))).ToString("000000000000"))
                    '件数１療養に係る診療日数
                    JISYFDW(82, OUTCNT) = If(TEMPR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '１訪問看護療養費に係る実日数
                    JISYFDW(83, OUTCNT) = If(TEMPR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0018"))).ToString("000000000000"))
                    '1在宅患者訪問に係る訪問日数
                    JISYFDW(84, OUTCNT) = If(TEMPR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TEMPR1("tb1_J0019"))).ToString("000000000000"))


                    ' Fields 48 to 53 take J0001 of t1 to t6 in turn and are padded the same way
                    ' as field 47. When LenB of the text is below 10, spaces are appended to bring
                    ' that measure to 10; for example, if LenB gives 3, seven spaces are added.
                    ' Longer text is kept whole, not cut. Fields 85 to 92 carry t1's eight values,
                    ' so alias tN owns fields 85 + 8*(N-1) through 92 + 8*(N-1), after the DIV 28
                    ' block at 77 to 84.
                    JISYFDW(48, OUTCNT) = If(LenB(w_JISS01) < 10, w_JISS01 & New String(" "c, 10 - (LenB(w_JISS01))), w_JISS01)
                    '２合計
                    JISYFDW(85, OUTCNT) = If(w_JISS11 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS11)).ToString("000000000000"))
                    '２入院時食事療養費
                    JISYFDW(86, OUTCNT) = If(w_JISS21 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS21)).ToString("000000000000"))
                    '２入院時生活療養費
                    JISYFDW(87, OUTCNT) = If(w_JISS31 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS31)).ToString("000000000000"))
                    '２おむつ代
                    JISYFDW(88, OUTCNT) = If(w_JISS41 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS41)).ToString("000000000000"))
                    '２療養対価
                    JISYFDW(89, OUTCNT) = If(w_JISS51 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS51)).ToString("000000000000"))
                    '件数２療養に係る診療日数
                    JISYFDW(90, OUTCNT) = If(w_JISS61 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS61 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS61 * 100000)).ToString("000000000000"))
                    '２訪問看護療養費に係る実日数
                    JISYFDW(91, OUTCNT) = If(w_JISS71 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS71)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS71)).ToString("000000000000"))
                    '2在宅患者訪問に係る訪問日数
                    JISYFDW(92, OUTCNT) = If(w_JISS81 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS81)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS81)).ToString("000000000000"))

                    ' Every signed field shares one format. It starts with a sign character, "0"
                    ' for zero or positive and "-" for negative, followed by the absolute value as
                    ' 12 zero-padded digits, 13 characters in all. Examples: 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". Decimal.Parse reads the text
                    ' under the current culture, and a value wider than 12 digits is written in
                    ' full, which makes the field longer.
                    JISYFDW(49, OUTCNT) = If(LenB(w_JISS02) < 10, w_JISS02 & New String(" "c, 10 - (LenB(w_JISS02))), w_JISS02)
                    '３合計
                    JISYFDW(93, OUTCNT) = If(w_JISS12 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS12)).ToString("000000000000"))
                    '３入院時食事療養費
                    JISYFDW(94, OUTCNT) = If(w_JISS22 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS22)).ToString("000000000000"))
                    '３入院時生活療養費
                    JISYFDW(95, OUTCNT) = If(w_JISS32 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS32)).ToString("000000000000"))
                    '３おむつ代
                    JISYFDW(96, OUTCNT) = If(w_JISS42 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS42)).ToString("000000000000"))
                    '３療養対価
                    JISYFDW(97, OUTCNT) = If(w_JISS52 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS52)).ToString("000000000000"))
                    '件数３療養に係る診療日数
                    JISYFDW(98, OUTCNT) = If(w_JISS62 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS62 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS62 * 100000)).ToString("000000000000"))
                    '３訪問看護療養費に係る実日数
                    JISYFDW(99, OUTCNT) = If(w_JISS72 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS72)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS72)).ToString("000000000000"))
                    '3在宅患者訪問に係る訪問日数
                    JISYFDW(100, OUTCNT) = If(w_JISS82 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS82)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS82)).ToString("000000000000"))


                    ' The sixth field of each block (82, 90, 98, 106, 114, 122, 130) multiplies
                    ' J0017 by 100000 before formatting. Because the custom format has no decimal
                    ' point, any remaining fraction is rounded to a whole number. Example: 3.5
                    ' becomes 350000 and is written as "0000000350000".
                    JISYFDW(50, OUTCNT) = If(LenB(w_JISS03) < 10, w_JISS03 & New String(" "c, 10 - (LenB(w_JISS03))), w_JISS03)
                    '４合計
                    JISYFDW(101, OUTCNT) = If(w_JISS13 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS13)).ToString("000000000000"))
                    '４入院時食事療養費
                    JISYFDW(102, OUTCNT) = If(w_JISS23 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS23)).ToString("000000000000"))
                    '４入院時生活療養費
                    JISYFDW(103, OUTCNT) = If(w_JISS33 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS33)).ToString("000000000000"))
                    '４おむつ代
                    JISYFDW(104, OUTCNT) = If(w_JISS43 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS43)).ToString("000000000000"))
                    '４療養対価
                    JISYFDW(105, OUTCNT) = If(w_JISS53 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS53)).ToString("000000000000"))
                    '件数４療養に係る診療日数
                    JISYFDW(106, OUTCNT) = If(w_JISS63 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS63 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS63 * 100000)).ToString("000000000000"))
                    '４訪問看護療養費に係る実日数
                    JISYFDW(107, OUTCNT) = If(w_JISS73 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS73)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS73)).ToString("000000000000"))
                    '4在宅患者訪問に係る訪問日数
                    JISYFDW(108, OUTCNT) = If(w_JISS83 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS83)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS83)).ToString("000000000000"))


                    ' The sign test compares each String slot with 0 through late-bound conversion
                    ' to a number, so a slot still holding its "0" seed gives "0000000000000".
                    ' Text that does not convert raises an exception, which the catch wraps.
                    JISYFDW(51, OUTCNT) = If(LenB(w_JISS04) < 10, w_JISS04 & New String(" "c, 10 - (LenB(w_JISS04))), w_JISS04)
                    '５合計
                    JISYFDW(109, OUTCNT) = If(w_JISS14 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS14)).ToString("000000000000"))
                    '５入院時食事療養費
                    JISYFDW(110, OUTCNT) = If(w_JISS24 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS24)).ToString("000000000000"))
                    '５入院時生活療養費
                    JISYFDW(111, OUTCNT) = If(w_JISS34 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS34)).ToString("000000000000"))
                    '５おむつ代
                    JISYFDW(112, OUTCNT) = If(w_JISS44 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS44)).ToString("000000000000"))
                    '５療養対価
                    JISYFDW(113, OUTCNT) = If(w_JISS54 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS54)).ToString("000000000000"))
                    '件数５療養に係る診療日数
                    JISYFDW(114, OUTCNT) = If(w_JISS64 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS64 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS64 * 100000)).ToString("000000000000"))
                    '５訪問看護療養費に係る実日数
                    JISYFDW(115, OUTCNT) = If(w_JISS74 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS74)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS74)).ToString("000000000000"))
                    '5在宅患者訪問に係る訪問日数
                    JISYFDW(116, OUTCNT) = If(w_JISS84 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS84)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS84)).ToString("000000000000"))

                    ' t5 (DIV 33) writes its padded J0001 to field 52 and its eight values to
                    ' fields 117 to 124. The layout stays aligned only while each block keeps
                    ' exactly eight consecutive fields.
                    JISYFDW(52, OUTCNT) = If(LenB(w_JISS05) < 10, w_JISS05 & New String(" "c, 10 - (LenB(w_JISS05))), w_JISS05)
                    '６合計
                    JISYFDW(117, OUTCNT) = If(w_JISS15 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS15)).ToString("000000000000"))
                    '６入院時食事療養費
                    JISYFDW(118, OUTCNT) = If(w_JISS25 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS25)).ToString("000000000000"))
                    '６入院時生活療養費
                    JISYFDW(119, OUTCNT) = If(w_JISS35 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS35)).ToString("000000000000"))
                    '６おむつ代
                    JISYFDW(120, OUTCNT) = If(w_JISS45 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS45)).ToString("000000000000"))
                    '６療養対価
                    JISYFDW(121, OUTCNT) = If(w_JISS55 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS55)).ToString("000000000000"))
                    '件数６療養に係る診療日数
                    JISYFDW(122, OUTCNT) = If(w_JISS65 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS65 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS65 * 100000)).ToString("000000000000"))
                    '６訪問看護療養費に係る実日数
                    JISYFDW(123, OUTCNT) = If(w_JISS75 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS75)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS75)).ToString("000000000000"))
                    '6在宅患者訪問に係る訪問日数
                    JISYFDW(124, OUTCNT) = If(w_JISS85 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS85)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS85)).ToString("000000000000"))

                    ' t6 (DIV 34) fills field 53 and fields 125 to 132, the highest positions
                    ' written for a record.
                    JISYFDW(53, OUTCNT) = If(LenB(w_JISS06) < 10, w_JISS06 & New String(" "c, 10 - (LenB(w_JISS06))), w_JISS06)
                    '計１合計
                    JISYFDW(125, OUTCNT) = If(w_JISS16 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS16)).ToString("000000000000"))
                    '計１入院時食事療養費
                    JISYFDW(126, OUTCNT) = If(w_JISS26 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS26)).ToString("000000000000"))
                    '計１入院時生活療養費
                    JISYFDW(127, OUTCNT) = If(w_JISS36 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS36)).ToString("000000000000"))
                    '計１おむつ代
                    JISYFDW(128, OUTCNT) = If(w_JISS46 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS46)).ToString("000000000000"))
                    '計１療養対価
                    JISYFDW(129, OUTCNT) = If(w_JISS56 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS56)).ToString("000000000000"))
                    '件数計１療養に係る診療日数
                    JISYFDW(130, OUTCNT) = If(w_JISS66 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS66 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS66 * 100000)).ToString("000000000000"))
                    '計１訪問看護療養費に係る実日数
                    JISYFDW(131, OUTCNT) = If(w_JISS76 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS76)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS76)).ToString("000000000000"))
                    '計1在宅患者訪問に係る訪問日数
                    JISYFDW(132, OUTCNT) = If(w_JISS86 >= 0, "0" & Math.Abs(Decimal.Parse(w_JISS86)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JISS86)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Wraps any failure with the method name in front of the original message and keeps
            ' the original as InnerException. The Finally block still disposes both readers as the
            ' new exception leaves.
            Throw New Exception("DJOY07024F07 " & ex.Message, ex)
        Finally
            ' Disposes the inner reader before the outer one; each null check covers a failure
            ' that happened before that reader was created.
            If TEMPR2 IsNot Nothing Then TEMPR2.Dispose()
            If TEMPR1 IsNot Nothing Then TEMPR1.Dispose()
        End Try
        ' Reached only when no exception escaped, whether or not any rows were found.
        DJOY07024F07 = True

    End Function

    ''' <summary>
    ''' Quotes a value as an SQL text literal by doubling each single quote, so a'b becomes 'a''b';
    ''' Nothing becomes the empty literal ''.
    ''' </summary>
    Private Shared Function SqlTextLiteral3(ByVal value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Turns a caller's number into canonical integer text, so only digits and an optional leading
    ''' sign reach the SQL. Nothing or blank input becomes "" and makes Long.Parse throw
    ''' FormatException. " 013 " gives "13" and "-5" gives "-5". "1,000" and "1.0" are rejected, and
    ''' values beyond the Long range throw OverflowException.
    ''' </summary>
    Private Shared Function SqlNumberLiteral3(ByVal value As String) As String
        Return Long.Parse(If(value, "").Trim(), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function


End Class
