' Turns JISY08KF711 rows into fixed-width records of type "06" and appends them, one per matching
' DIV 30 row, to the shared JISYFDW array. The outer query filters by year range, prefecture,
' optional insurer and KBN, and keeps only insurers present in 保険者マスタ that have J_FPD = 1 in
' 報告マスタ. It skips HCD 901 to 914. For each row, two more queries fetch the fifteen J0161 values
' for DIV 16 to 30 and nine summary columns from JISY08KF712. Every number is then written as a
' sign character plus twelve digits. OUTCNT and JISYFDW keep their contents between calls, since
' nothing here resets them, and Option Strict Off lets strings and reader values be compared with
' numbers directly.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads the report rows for the given year range, prefecture and KBN, for one insurer when
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is given and for every insurer otherwise. It adds one JISYFDW column per row.
    ''' The two year arguments are quoted as text, while the prefecture and insurer numbers must
    ''' parse as whole numbers.
    ''' </summary>
    Public Function DJOY070111F06(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gKBN As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '    JPNY070111F06	５年目以降計画書
        '    JISY08KF711	事業量報告データ

        Dim rs As OdbcDataReader = Nothing     'レコードセット
        ' Reused for both inner queries of each outer row. It is disposed before each reuse and
        ' again in Finally, so at most one inner reader is open at a time.
        Dim rs1 As OdbcDataReader = Nothing
        Dim strSQL As String = ""       'SQL文
        Dim strSQL1 As String = ""       'SQL文

        ' The alias names chosen here (tb1_NENDO, tb1_TCD, tb1_J0011 and so on) are the keys the
        ' loop below reads back by name, so renaming one means changing both places.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += ", tb1.KBN  As tb1_KBN "

        strSQL += ", tb1.KBN As tb1_KBN"

        strSQL += " from JISY08KF711 As tb1 "

        ' VB treats Nothing as equal to "", so a missing insurer number also takes this
        ' all-insurers branch, and ToNumericLiteral is never called on it.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both end years. Doubling each quote keeps a value such as A'B
            ' inside its literal as 'A''B'. If 報告マスタ has no row for the TCD and HCD pair, the
            ' subquery yields NULL, the "=1" test is not true, and the row is dropped.
            strSQL = strSQL & " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") _
                   & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & ToNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & "  and " _
                   & "  tb1.DIV=30" _
                   & " and " _
                   & "  EXISTS(" _
                   & "SELECT " _
                   & "HCD " _
                   & "FROM " _
                   & "保険者マスタ " _
                   & "WHERE " _
                   & "HCD =  tb1.HCD and " _
                   & "TCD=tb1.TCD" _
                   & ") " _
                   & " and   " _
                   & "(select " _
                   & "J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                   & " and   " _
                   & "HCD=tb1.HCD)=1" _
                   & " and " _
                   & " " _
                   & "(" _
                   & "tb1.HCD<>'901' and " _
                   & "tb1.HCD<>'902' and " _
                   & "tb1.HCD<>'903' and " _
                   & "tb1.HCD<>'904' and " _
                   & "tb1.HCD<>'905' and " _
                   & "tb1.HCD<>'906' and " _
                   & "tb1.HCD<>'907' and " _
                   & "tb1.HCD<>'908' and " _
                   & "tb1.HCD<>'909' and " _
                   & "tb1.HCD<>'910' and " _
                   & "tb1.HCD<>'911' and " _
                   & "tb1.HCD<>'912' and " _
                   & "tb1.HCD<>'913' and " _
                   & "tb1.HCD<>'914')" _
                   & " " _
                   & "  and " _
                   & "  tb1.KBN='" _
                   & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the other branch, plus an exact HCD match. This SQL is built before
            ' the Try, so a non-numeric or out-of-range number from ToNumericLiteral escapes
            ' without the method-name prefix added in Catch.
            strSQL = strSQL & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") _
                    & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & ToNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & " " _
                    & "  and " _
                    & "  tb1.HCD=" & ToNumericLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                    & " " _
                    & "  and " _
                    & "  tb1.DIV=30" _
                    & " and " _
                    & "  EXISTS(" _
                    & "SELECT " _
                    & "HCD " _
                    & "FROM " _
                    & "保険者マスタ " _
                    & "WHERE " _
                    & "HCD =  tb1.HCD and " _
                    & "TCD=tb1.TCD" _
                    & ") " _
                    & " and   " _
                    & "(select " _
                    & "J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and   " _
                    & "HCD=tb1.HCD)=1" _
                    & " and " _
                    & " " _
                    & "(" _
                    & "tb1.HCD<>'901' and " _
                    & "tb1.HCD<>'902' and " _
                    & "tb1.HCD<>'903' and " _
                    & "tb1.HCD<>'904' and " _
                    & "tb1.HCD<>'905' and " _
                    & "tb1.HCD<>'906' and " _
                    & "tb1.HCD<>'907' and " _
                    & "tb1.HCD<>'908' and " _
                    & "tb1.HCD<>'909' and " _
                    & "tb1.HCD<>'910' and " _
                    & "tb1.HCD<>'911' and " _
                    & "tb1.HCD<>'912' and " _
                    & "tb1.HCD<>'913' and " _
                    & "tb1.HCD<>'914')" _
                    & " " _
                    & "  and " _
                    & "  tb1.KBN='" _
                    & Replace(gKBN, "'", "''") & "'"
        End If

        ' The only return path below sets True, because Catch rethrows. Callers learn of a failure
        ' from the exception, not from a False result.
        DJOY070111F06 = False

        Try
            '該当データの件数取得
            rs = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            '該当データ無し
            If rs.HasRows = True Then
                ' Read returns False after the last row, which ends the loop, so each outer row
                ' yields exactly one output record. The query has no ORDER BY, so records come in
                ' whatever order the database returns.
                Do Until rs.Read <> True     'データの無い印字処理しないまで繰り返し

                    ' arrInp_1 holds the 15 supply values in slots 0 to 14, and arrInp_2 holds the
                    ' 9 summary values in slots 0 to 8. The last slot of each is never filled. A
                    ' slot keeps its start value when no row came back or its column was DBNull.
                    Dim arrInp_1(15) As String
                    ' These arrays are declared inside the loop, so every outer row starts from
                    ' fresh "0" values and never inherits numbers from the previous insurer or
                    ' year.
                    For k As Integer = 0 To 14
                        arrInp_1(k) = "0"
                    Next
                    Dim arrInp_2(9) As String
                    For k As Integer = 0 To 8
                        arrInp_2(k) = "0"
                    Next

                    '----　累積事業量　----
                    Dim gNENDO1 As Date = CType(rs("tb1_NENDO"), Date)
                    '******************************************
                    strSQL1 = ""
                    ' The same table is joined fifteen times. Alias tN contributes the J0161 of
                    ' one DIV, giving one row with fifteen columns instead of fifteen rows.
                    strSQL1 += "SELECT " + "t1.J0161 As t1_J0161,t2.J0161 As t2_J0161,t3.J0161 As t3_J0161,t4.J0161 As t4_J0161,t5.J0161 As t5_J0161,t6.J0161 As t6_J0161,t7.J0161 As t7_J0161,t8.J0161 As t8_J0161,t9.J0161 As t9_J0161,t10.J0161 As t10_J0161,t11.J0161 As t11_J0161,t12.J0161 As t12_J0161,t13.J0161 As t13_J0161,t14.J0161 As t14_J0161,t15.J0161 As t15_J0161"
                    strSQL1 += " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6,JISY08KF711 As t7,JISY08KF711 As t8,JISY08KF711 As t9,JISY08KF711 As t10,JISY08KF711 As t11,JISY08KF711 As t12,JISY08KF711 As t13,JISY08KF711 As t14,JISY08KF711 As t15"
                    ' Every alias is tied to t1 on all four keys, and t1 is pinned to the current
                    ' outer row. The slash in "yyyy/MM/dd" is the current culture's date
                    ' separator, and TCD and HCD go in unquoted, exactly as the reader returns
                    ' them.
                    strSQL1 = strSQL1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND t1.NENDO = t7.NENDO AND t1.TCD   = t7.TCD AND t1.HCD   = t7.HCD AND t1.KBN = t7.KBN AND t1.NENDO = t8.NENDO AND t1.TCD   = t8.TCD AND t1.HCD   = t8.HCD AND t1.KBN = t8.KBN AND t1.NENDO = t9.NENDO AND t1.TCD   = t9.TCD AND t1.HCD   = t9.HCD AND t1.KBN = t9.KBN AND t1.NENDO = t10.NENDO AND t1.TCD   = t10.TCD AND t1.HCD   = t10.HCD AND t1.KBN = t10.KBN AND t1.NENDO = t11.NENDO AND t1.TCD   = t11.TCD AND t1.HCD   = t11.HCD AND t1.KBN = t11.KBN AND t1.NENDO = t12.NENDO AND t1.TCD   = t12.TCD AND t1.HCD   = t12.HCD AND t1.KBN = t12.KBN AND t1.NENDO = t13.NENDO AND t1.TCD   = t13.TCD AND t1.HCD   = t13.HCD AND t1.KBN = t13.KBN AND t1.NENDO = t14.NENDO AND t1.TCD   = t14.TCD AND t1.HCD   = t14.HCD AND t1.KBN = t14.KBN AND t1.NENDO = t15.NENDO AND t1.TCD   = t15.TCD AND t1.HCD   = t15.HCD AND t1.KBN = t15.KBN AND " _
                       & " t1.NENDO='" & gNENDO1.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD") & " AND t1.KBN   = '" & Replace(CStr(rs("tb1_KBN")), "'", "''") & "'"
                    ' Each alias reads its own DIV, from 01+15 = 16 for t1 up to 15+15 = 30 for
                    ' t15, so t15 has the same DIV as the outer row. All fifteen are inner-joined,
                    ' so if one DIV row is missing the query returns nothing and every supply slot
                    ' stays "0".
                    strSQL1 += " AND t1.DIV=01+15 AND t2.DIV=02+15 AND t3.DIV=03+15 AND t4.DIV=04+15 AND t5.DIV=05+15 AND t6.DIV=06+15 AND t7.DIV=07+15 AND t8.DIV=08+15 AND t9.DIV=09+15 AND t10.DIV=10+15 AND t11.DIV=11+15 AND t12.DIV=12+15 AND t13.DIV=13+15 AND t14.DIV=14+15 AND t15.DIV=15+15"

                    ' Closes the reader left by the previous outer row before dbj runs the next
                    ' query.
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = CType(dbj.ExecuteSql2(strSQL1), OdbcDataReader)
                    '該当データ無し
                    If rs1.HasRows = True AndAlso rs1.Read() Then
                        ' Only the first result row is read. CType turns each non-null value into
                        ' its string form, which Decimal.Parse later reads back.
                        If Not IsDBNull(rs1("t1_J0161")) Then
                            arrInp_1(0) = CType(rs1("t1_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t2_J0161")) Then
                            arrInp_1(1) = CType(rs1("t2_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t3_J0161")) Then
                            arrInp_1(2) = CType(rs1("t3_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t4_J0161")) Then
                            arrInp_1(3) = CType(rs1("t4_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t5_J0161")) Then
                            arrInp_1(4) = CType(rs1("t5_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t6_J0161")) Then
                            arrInp_1(5) = CType(rs1("t6_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t7_J0161")) Then
                            arrInp_1(6) = CType(rs1("t7_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t8_J0161")) Then
                            arrInp_1(7) = CType(rs1("t8_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t9_J0161")) Then
                            arrInp_1(8) = CType(rs1("t9_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t10_J0161")) Then
                            arrInp_1(9) = CType(rs1("t10_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t11_J0161")) Then
                            arrInp_1(10) = CType(rs1("t11_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t12_J0161")) Then
                            arrInp_1(11) = CType(rs1("t12_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t13_J0161")) Then
                            arrInp_1(12) = CType(rs1("t13_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t14_J0161")) Then
                            arrInp_1(13) = CType(rs1("t14_J0161"), String)
                        End If
                        If Not IsDBNull(rs1("t15_J0161")) Then
                            arrInp_1(14) = CType(rs1("t15_J0161"), String)
                        End If
                    End If

                    '----　総括情報　----
                    '******************************************
                    strSQL1 = ""
                    ' The summary columns come from JISY08KF712 with no DIV condition, matched
                    ' only on year, prefecture, insurer and KBN.
                    strSQL1 += "SELECT " + "t1.J2311 As t1_J2311,t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    strSQL1 += " FROM JISY08KF712 As t1"
                    strSQL1 = strSQL1 & " WHERE " _
                       & " t1.NENDO='" & gNENDO1.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD") & " AND t1.KBN   = '" & Replace(CStr(rs("tb1_KBN")), "'", "''") & "'"

                    ' Disposes the supply-query reader before the summary query reuses the
                    ' variable.
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = CType(dbj.ExecuteSql2(strSQL1), OdbcDataReader)

                    '該当データ無し
                    If rs1.HasRows = True AndAlso rs1.Read() Then
                        ' Same rule as the supply block: any column that is null or missing keeps
                        ' "0", so the output field becomes 0000000000000.
                        If Not IsDBNull(rs1("t1_J2311")) Then
                            arrInp_2(0) = CType(rs1("t1_J2311"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2501")) Then
                            arrInp_2(1) = CType(rs1("t1_J2501"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2502")) Then
                            arrInp_2(2) = CType(rs1("t1_J2502"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2503")) Then
                            arrInp_2(3) = CType(rs1("t1_J2503"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2504")) Then
                            arrInp_2(4) = CType(rs1("t1_J2504"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2505")) Then
                            arrInp_2(5) = CType(rs1("t1_J2505"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2506")) Then
                            arrInp_2(6) = CType(rs1("t1_J2506"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2508")) Then
                            arrInp_2(7) = CType(rs1("t1_J2508"), String)
                        End If
                        If Not IsDBNull(rs1("t1_J2509")) Then
                            arrInp_2(8) = CType(rs1("t1_J2509"), String)
                        End If
                    End If
                    '<<<20200608 ADD START for 外だし対応
                    Dim gJ0161_1 As String
                    Dim gJ0161_2 As String
                    Dim gJ0161_3 As String
                    Dim gJ0161_4 As String
                    Dim gJ0161_5 As String
                    Dim gJ0161_6 As String
                    Dim gJ0161_7 As String
                    Dim gJ0161_8 As String
                    Dim gJ0161_9 As String
                    Dim gJ0161_10 As String
                    Dim gJ0161_11 As String
                    Dim gJ0161_12 As String
                    Dim gJ0161_13 As String
                    Dim gJ0161_14 As String
                    Dim gJ0161_15 As String
                    ' Copies the supply strings into named locals in the same slot order, so
                    ' gJ0161_1 feeds index 86 and gJ0161_15 feeds index 100.
                    gJ0161_1 = arrInp_1(0)
                    gJ0161_2 = arrInp_1(1)
                    gJ0161_3 = arrInp_1(2)
                    gJ0161_4 = arrInp_1(3)
                    gJ0161_5 = arrInp_1(4)
                    gJ0161_6 = arrInp_1(5)
                    gJ0161_7 = arrInp_1(6)
                    gJ0161_8 = arrInp_1(7)
                    gJ0161_9 = arrInp_1(8)
                    gJ0161_10 = arrInp_1(9)
                    gJ0161_11 = arrInp_1(10)
                    gJ0161_12 = arrInp_1(11)
                    gJ0161_13 = arrInp_1(12)
                    gJ0161_14 = arrInp_1(13)
                    gJ0161_15 = arrInp_1(14)
                    Dim gJ2311_1 As String
                    Dim gJ2501_1 As String
                    Dim gJ2502_1 As String
                    Dim gJ2503_1 As String
                    Dim gJ2504_1 As String
                    Dim gJ2505_1 As String
                    Dim gJ2506_1 As String
                    Dim gJ2508_1 As String
                    Dim gJ2509_1 As String
                    ' Slot order here fixes the output order: J2311 goes to index 101, then J2501
                    ' to J2509 go to 102 to 109 in turn, with J2507 absent.
                    gJ2311_1 = arrInp_2(0)
                    gJ2501_1 = arrInp_2(1)
                    gJ2502_1 = arrInp_2(2)
                    gJ2503_1 = arrInp_2(3)
                    gJ2504_1 = arrInp_2(4)
                    gJ2505_1 = arrInp_2(5)
                    gJ2506_1 = arrInp_2(6)
                    gJ2508_1 = arrInp_2(7)
                    gJ2509_1 = arrInp_2(8)

                    '---- 情報レコード　----
                    OUTCNT = OUTCNT + 1
                    ' Preserve may only grow the last dimension, so the first dimension stays 0 to
                    ' 200 as field positions, and OUTCNT picks the record column. Indices 7 to 46,
                    ' 48 to 76 and 110 to 200 are not set here.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year goes through string and back to Date, then keeps its last two
                    ' digits; for example, year 2019 gives "19".
                    JISYFDW(0, OUTCNT) = (Date.Parse(CStr(rs("tb1_NENDO")))).ToString("yy") '2    年度（２桁）	AN(2)
                    ' Val reads the prefecture number and pads it to two digits, so 1 becomes "01"
                    ' while 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00") '3	都道府県番号	N(2)	根拠都道府県番号
                    ' The insurer number is padded to three digits, so 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000") '4	保険者番号
                    JISYFDW(3, OUTCNT) = "06" '5	帳票種別	AN(2)	“06”固定

                    ' Stamps the run date, not the data year; for example, the 18th of January
                    ' 2017 gives "170118".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") 'H29.01.18
                    ' Refer2 looks up the DIV of this insurer in 保険者マスタ. Val keeps its leading
                    ' number, which is written without padding, so 2 becomes "2".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0") 'H29.01.18

                    ' A fixed 84-space filler, so the record layout keeps its width.
                    JISYFDW(6, OUTCNT) = Space(84) '7		AN(84)	空白とする

                    '【項目（欄）名】事業量総括情報
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001")) 'MOD H30.01 保険者名称
                    ' A non-negative value gets a "0" sign character and a negative one gets "-",
                    ' followed by the absolute value in twelve digits. So 56 becomes
                    ' "0000000000056", -1234 becomes "-000000001234", and a fraction such as 12.6
                    ' rounds to 000000000013. Values of 10^12 or more print more digits and widen
                    ' the field.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    ' Multiplying by 100000 before formatting keeps five decimal places through
                    ' the whole-number format: a value of 0.12345 becomes "0000000012345".
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031

                    '【項目（欄）名】内訳情報(供給量情報)
                    JISYFDW(86, OUTCNT) = If(gJ0161_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(87, OUTCNT) = If(gJ0161_2 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_2)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(88, OUTCNT) = If(gJ0161_3 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_3)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(89, OUTCNT) = If(gJ0161_4 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_4)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(90, OUTCNT) = If(gJ0161_5 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_5)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(91, OUTCNT) = If(gJ0161_6 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_6)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(92, OUTCNT) = If(gJ0161_7 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_7)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(93, OUTCNT) = If(gJ0161_8 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_8)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(94, OUTCNT) = If(gJ0161_9 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_9)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(95, OUTCNT) = If(gJ0161_10 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_10)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(96, OUTCNT) = If(gJ0161_11 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_11)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(97, OUTCNT) = If(gJ0161_12 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_12)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(98, OUTCNT) = If(gJ0161_13 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_13)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(99, OUTCNT) = If(gJ0161_14 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_14)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(100, OUTCNT) = If(gJ0161_15 >= 0, "0" & Math.Abs(Decimal.Parse(gJ0161_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ0161_15)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031

                    '【項目（欄）名】内訳総括情報
                    JISYFDW(101, OUTCNT) = If(gJ2311_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2311_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2311_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(102, OUTCNT) = If(gJ2501_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2501_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2501_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(103, OUTCNT) = If(gJ2502_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2502_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2502_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(104, OUTCNT) = If(gJ2503_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2503_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2503_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(105, OUTCNT) = If(gJ2504_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2504_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2504_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(106, OUTCNT) = If(gJ2505_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2505_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2505_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(107, OUTCNT) = If(gJ2506_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2506_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2506_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(108, OUTCNT) = If(gJ2508_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2508_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2508_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031
                    JISYFDW(109, OUTCNT) = If(gJ2509_1 >= 0, "0" & Math.Abs(Decimal.Parse(gJ2509_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(gJ2509_1)).ToString("000000000000")) 'MOD START 2018.04.02 INSERT START 20191031

                Loop
            End If

        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException, so the
            ' cause stays visible to the caller.
            Throw New Exception("DJOY070111F06 " + ex.Message, ex)

        Finally
            ' Runs on success and on failure. The inner reader is disposed before the outer one
            ' whose rows it was built from.
            If rs1 IsNot Nothing Then rs1.Dispose()

            '後処理
            If (rs Is Nothing) = False Then
                Call rs.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, including when the outer query matched no
        ' rows and nothing was added.
        DJOY070111F06 = True

    End Function

    ''' <summary>
    ''' Parses with NumberStyles.Integer and the invariant culture, then prints the number back.
    ''' Leading or trailing spaces and a leading sign are accepted and leading zeros vanish, so "
    ''' 013" becomes "13" and "-5" stays "-5". Empty or non-integer text, or a value outside the
    ''' Long range, throws, so only plain digits can reach the SQL text.
    ''' </summary>
    Private Shared Function ToNumericLiteral(ByVal value As String) As String
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
