' Turns rows of the 事業実績報告 tables into fixed-width record fields for form "06". An outer query
' picks the DIV 30 rows of JISY08F121 for a NENDO range and one TCD, optionally narrowed to one
' HCD. For each such row, two lookup queries fetch the J0161 values of DIV 16 to 30 and nine
' amounts from JISY08F122. Each outer row becomes one new column of the shared two-dimensional
' JISYFDW array, at the shared counter OUTCNT after it is incremented, so repeated calls append
' records. JOY0701CodeLiteral turns the code arguments into plain integer text before they go into
' the SQL.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the first and last NENDO, a TCD and an HCD, where an empty HCD means every insurer of
    ''' that TCD. The TCD, and a non-empty HCD, must parse as Long. Otherwise JOY0701CodeLiteral
    ''' throws while the SQL text is built, which is before the Try, so that exception reaches the
    ''' caller without the method-name prefix.
    ''' </summary>
    Public Function DJOY07011F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '    名称：事業実績報告ＤＢからデータを取得

        Dim dbREAD01 As OdbcDataReader = Nothing
        ' dbREAD02 is reused for both lookup queries of every outer row, and each use disposes the
        ' previous reader first.
        Dim dbREAD02 As OdbcDataReader = Nothing
        ' StrSql holds the outer query, and Sql holds the per-row lookup queries rebuilt on every
        ' pass.
        Dim StrSql As String = ""
        Dim Sql As String = ""

        ''ＳＥＬＥＣＴ項目セット （必須検索項目）
        StrSql = "Select "

        ' The tb1_ aliases are the names the loop reads back through dbREAD01, so renaming an
        ' alias needs the matching read below changed too.
        StrSql = StrSql & " tb1.NENDO As tb1_NENDO"
        StrSql = StrSql & ", tb1.TCD As tb1_TCD"
        StrSql = StrSql & ", tb1.HCD As tb1_HCD"

        ' J0001 becomes the padded name in field 47, and J0011 to J0019 feed fields 77 to 85 in
        ' that order.
        StrSql = StrSql & ", tb1.J0001 As tb1_J0001"
        StrSql = StrSql & ", tb1.J0011 As tb1_J0011"
        StrSql = StrSql & ", tb1.J0012 As tb1_J0012"
        StrSql = StrSql & ", tb1.J0013 As tb1_J0013"
        StrSql = StrSql & ", tb1.J0014 As tb1_J0014"
        StrSql = StrSql & ", tb1.J0015 As tb1_J0015"
        StrSql = StrSql & ", tb1.J0016 As tb1_J0016"
        StrSql = StrSql & ", tb1.J0017 As tb1_J0017"
        StrSql = StrSql & ", tb1.J0018 As tb1_J0018"
        StrSql = StrSql & ", tb1.J0019 As tb1_J0019"

        StrSql = StrSql & ", tb1.NENDO  As tb1_NENDO "
        StrSql = StrSql & ", tb1.TCD  As tb1_TCD "
        StrSql = StrSql & ", tb1.HCD  As tb1_HCD "

        ' The DIV=30 condition below makes each outer row one NENDO, TCD and HCD combination, and
        ' each such row yields one record.
        StrSql = StrSql & " from JISY08F121 As tb1 "

        ' In Visual Basic a Nothing string compares equal to "", so Nothing also takes this
        ' branch. The two branches differ only by the HCD equality.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then       ''保険者未選択時は全てを対象

            ' BETWEEN includes both bounds, and each bound is quoted with any single quote
            ' doubled. TCD goes in as an unquoted integer. The insurer must exist in 保険者マスタ under
            ' the same TCD. The 報告マスタ subquery must give 1, and a missing 報告マスタ row yields NULL,
            ' which drops the row. HCD values 901 through 914 are left out.
            StrSql = StrSql & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & " " _
                & " and " & " " _
                & " tb1.TCD=" & JOY0701CodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & " and " & " " _
                & " tb1.DIV=30" _
                & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and " _
                & "  HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else      ''保険者選択時は選択値まで

            ' Same filter plus HCD equality, so only one insurer's rows within the NENDO range
            ' come back.
            StrSql = StrSql & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & " " _
                & " and " & " " _
                & " tb1.TCD=" & JOY0701CodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and " & " " _
                & " tb1.HCD=" & JOY0701CodeLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                & "  and " & " " _
                & " tb1.DIV=30" _
                & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and " _
                & "  HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The result starts False, but the Catch always rethrows, so a caller gets either True or
        ' an exception.
        DJOY07011F06 = False

        Try
            ' dbREAD01 stays open for the whole loop while the per-row lookups run through
            ' dbREAD02.
            dbREAD01 = dbj.ExecuteSql2(StrSql)

            ' With no matching rows nothing is appended, OUTCNT and JISYFDW keep their values, and
            ' the method still returns True.
            If dbREAD01.HasRows = True Then

                ' Each pass handles one outer row and produces exactly one record, whether or not
                ' the lookup queries find anything.
                Do Until Not dbREAD01.Read

                    Dim gsch01年度 As Date

                    ' The column is turned into a Date by implicit conversion under Option Strict
                    ' Off, so a value that is not a date fails here. The Date is the key for both
                    ' lookup queries.
                    gsch01年度 = dbREAD01("tb1_NENDO")

                    Sql = ""
                    ' Fifteen aliases of the same table give one J0161 per DIV in a single result
                    ' row, t1 to t15 in DIV order.
                    Sql = Sql & "SELECT t1.J0161 As t1_J0161,t2.J0161 As t2_J0161,t3.J0161 As t3_J0161,t4.J0161 As t4_J0161,t5.J0161 As t5_J0161,t6.J0161 As t6_J0161,t7.J0161 As t7_J0161,t8.J0161 As t8_J0161,t9.J0161 As t9_J0161,t10.J0161 As t10_J0161,t11.J0161 As t11_J0161,t12.J0161 As t12_J0161,t13.J0161 As t13_J0161,t14.J0161 As t14_J0161,t15.J0161 As t15_J0161"
                    ' The aliases are listed as a comma join, so the WHERE clause below does all
                    ' the matching.
                    Sql = Sql & " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6,JISY08F121 As t7,JISY08F121 As t8,JISY08F121 As t9,JISY08F121 As t10,JISY08F121 As t11,JISY08F121 As t12,JISY08F121 As t13,JISY08F121 As t14,JISY08F121 As t15"


                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is tied to the
                    ' current outer row. In a .NET custom format "/" is the current culture's date
                    ' separator, so the NENDO literal follows the culture settings.
                    Sql = Sql & " WHERE " _
                        & "t1.NENDO = t2.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t2.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t2.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t3.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t3.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t3.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t4.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t4.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t4.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t5.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t5.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t5.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t6.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t6.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t6.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t7.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t7.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t7.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t8.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t8.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t8.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t9.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t9.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t9.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t10.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t10.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t10.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t11.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t11.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t11.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t12.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t12.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t12.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t13.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t13.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t13.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t14.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t14.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t14.HCD" & " " _
                        & "AND" & " " _
                        & "t1.NENDO = t15.NENDO" & " " _
                        & "AND" & " " _
                        & "t1.TCD   = t15.TCD" & " " _
                        & "AND" & " " _
                        & "t1.HCD   = t15.HCD" & " " _
                        & "AND" & " " _
                        & " t1.NENDO='" & gsch01年度.ToString("yyyy/MM/dd") & "' " _
                        & "AND" & " " _
                        & "t1.TCD=" & dbREAD01("tb1_TCD") & " " _
                        & "AND" & " " _
                        & "t1.HCD=" & dbREAD01("tb1_HCD")

                    ' The DIV values work out to 16 through 30, for example 10+15=25 for t10.
                    ' Because every alias must match, one missing DIV among 16 to 30 makes the
                    ' whole query empty, and then all fifteen values stay "0", not only the
                    ' missing one.
                    Sql = Sql & " AND " _
                        & "t1.DIV=01+15 AND t2.DIV=02+15 AND t3.DIV=03+15 AND t4.DIV=04+15 AND t5.DIV=05+15 AND t6.DIV=06+15 AND t7.DIV=07+15 AND t8.DIV=08+15 AND t9.DIV=09+15 AND t10.DIV=10+15 AND t11.DIV=11+15 AND t12.DIV=12+15 AND t13.DIV=13+15 AND t14.DIV=14+15 AND t15.DIV=15+15"


                    ' On the first pass dbREAD02 is still Nothing, so the Dispose is skipped.
                    If dbREAD02 IsNot Nothing Then dbREAD02.Dispose()
                    dbREAD02 = dbj.ExecuteSql2(Sql)
                    ' j0161(k) holds the value for DIV k+16, so index 0 is DIV 16 and index 14 is
                    ' DIV 30.
                    Dim j0161(15) As String
                    ' Presetting "0" lets absent values pass CDbl and Decimal.Parse later as zero.
                    For k As Integer = 0 To 14
                        j0161(k) = "0"
                    Next

                    ' Only the first row is read. When no row comes back, or a column is NULL,
                    ' that element keeps its start value "0".
                    If dbREAD02.HasRows = True AndAlso dbREAD02.Read() Then

                        ' A non-NULL value is stored as text by implicit conversion and parsed
                        ' again when formatted, so a value that is not numeric fails at that later
                        ' CDbl.
                        If Not IsDBNull(dbREAD02("t1_J0161")) Then
                            j0161(0) = dbREAD02("t1_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t2_J0161")) Then
                            j0161(1) = dbREAD02("t2_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t3_J0161")) Then
                            j0161(2) = dbREAD02("t3_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t4_J0161")) Then
                            j0161(3) = dbREAD02("t4_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t5_J0161")) Then
                            j0161(4) = dbREAD02("t5_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t6_J0161")) Then
                            j0161(5) = dbREAD02("t6_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t7_J0161")) Then
                            j0161(6) = dbREAD02("t7_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t8_J0161")) Then
                            j0161(7) = dbREAD02("t8_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t9_J0161")) Then
                            j0161(8) = dbREAD02("t9_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t10_J0161")) Then
                            j0161(9) = dbREAD02("t10_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t11_J0161")) Then
                            j0161(10) = dbREAD02("t11_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t12_J0161")) Then
                            j0161(11) = dbREAD02("t12_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t13_J0161")) Then
                            j0161(12) = dbREAD02("t13_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t14_J0161")) Then
                            j0161(13) = dbREAD02("t14_J0161")
                        End If

                        If Not IsDBNull(dbREAD02("t15_J0161")) Then
                            j0161(14) = dbREAD02("t15_J0161")
                        End If

                    End If

                    ' The second lookup reuses the same NENDO, TCD and HCD key as the first.
                    Sql = ""
                    Sql = Sql & "SELECT t1.J2311 As t1_J2311,t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    ' JISY08F122 is read with no DIV condition, unlike JISY08F121.
                    Sql = Sql & " FROM JISY08F122 As t1"


                    ' The keys are the same formatted NENDO and unquoted TCD and HCD as in the
                    ' first lookup.
                    Sql = Sql & " WHERE " _
                       & " t1.NENDO='" & gsch01年度.ToString("yyyy/MM/dd") & "' " _
                       & "AND" & " " _
                       & "t1.TCD=" & dbREAD01("tb1_TCD") & " " _
                       & "AND" & " " _
                       & "t1.HCD=" & dbREAD01("tb1_HCD")


                    If dbREAD02 IsNot Nothing Then dbREAD02.Dispose()
                    dbREAD02 = dbj.ExecuteSql2(Sql)
                    ' Index 0 holds J2311, indexes 1 to 6 hold J2501 to J2506, and indexes 7 and 8
                    ' hold J2508 and J2509.
                    Dim j2311(9) As String
                    For k As Integer = 0 To 8
                        j2311(k) = "0"
                    Next

                    ' As above, no row or a NULL column leaves the element at "0".
                    If dbREAD02.HasRows = True AndAlso dbREAD02.Read() Then

                        If Not IsDBNull(dbREAD02("t1_J2311")) Then
                            j2311(0) = dbREAD02("t1_J2311")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2501")) Then
                            j2311(1) = dbREAD02("t1_J2501")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2502")) Then
                            j2311(2) = dbREAD02("t1_J2502")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2503")) Then
                            j2311(3) = dbREAD02("t1_J2503")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2504")) Then
                            j2311(4) = dbREAD02("t1_J2504")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2505")) Then
                            j2311(5) = dbREAD02("t1_J2505")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2506")) Then
                            j2311(6) = dbREAD02("t1_J2506")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2508")) Then
                            j2311(7) = dbREAD02("t1_J2508")
                        End If

                        If Not IsDBNull(dbREAD02("t1_J2509")) Then
                            j2311(8) = dbREAD02("t1_J2509")
                        End If

                    End If

                    ' j0161_01..j0161_15 fill fields 86–100 in order, so field = 70 + DIV: DIV
                    ' 16 goes to 86 and DIV 30 to 100. An absent breakdown value is written as
                    ' zero.
                    Dim j0161_01 As String = j0161(0)
                    Dim j0161_02 As String = j0161(1)
                    Dim j0161_03 As String = j0161(2)
                    Dim j0161_04 As String = j0161(3)
                    Dim j0161_05 As String = j0161(4)
                    Dim j0161_06 As String = j0161(5)
                    Dim j0161_07 As String = j0161(6)
                    Dim j0161_08 As String = j0161(7)
                    Dim j0161_09 As String = j0161(8)
                    Dim j0161_10 As String = j0161(9)
                    Dim j0161_11 As String = j0161(10)
                    Dim j0161_12 As String = j0161(11)
                    Dim j0161_13 As String = j0161(12)
                    Dim j0161_14 As String = j0161(13)
                    Dim j0161_15 As String = j0161(14)

                    ' j2311_01 to j2311_09 fill fields 101 to 109 in order, so field = 101 + array
                    ' index: J2311 goes to 101 and J2509 to 109.
                    Dim j2311_01 As String = j2311(0)
                    ' Header fields: 0 is the two-digit year of NENDO. 1 is TCD through Val with
                    ' two digits, so 5 gives "05". 2 is HCD with three digits, so 7 gives "007". 3
                    ' is the fixed "06". 4 is today's date as yyMMdd.
                    Dim j2311_02 As String = j2311(1)
                    ' Field 5 is the DIV that Refer2 returns for the insurer, put through Val and
                    ' formatted with no padding, so 2 gives "2" and text that is not numeric gives
                    ' "0". Field 6 is 84 spaces.
                    Dim j2311_03 As String = j2311(2)
                    ' Field 47 pads J0001 on the right with spaces up to a LenB of 10, so a LenB
                    ' of 6 adds 4 spaces. At 10 or more the value is kept whole, not cut.
                    Dim j2311_04 As String = j2311(3)
                    ' Every amount in fields 77 to 109 is a sign character followed by twelve
                    ' digits of the absolute value: "0" for zero or more, "-" for negatives. So
                    ' 1234 gives "0000000001234", -1234 gives "-000000001234", and the preset "0"
                    ' gives "0000000000000".
                    Dim j2311_05 As String = j2311(4)
                    ' The twelve-zero pattern has no decimal places, so any fraction is rounded
                    ' off. A value with more than twelve integer digits prints all of them, which
                    ' makes the field longer than 13 characters.
                    Dim j2311_06 As String = j2311(5)
                    ' Field 83 (J0017) alone is multiplied by 100000 before formatting, so 1.5
                    ' gives 150000 and the text "0000000150000". Every other amount is formatted
                    ' as stored.
                    Dim j2311_07 As String = j2311(6)
                    ' Fields 77 to 85 use the tb1 columns directly, with no DBNull check, and
                    ' their sign test is a late-bound comparison of the column object with 0.
                    Dim j2311_08 As String = j2311(7)
                    ' For fields 86 to 109, CDbl picks the sign character and Decimal.Parse
                    ' supplies the digits. Both read the text with the current culture.
                    Dim j2311_09 As String = j2311(8)

                    ' OUTCNT is raised before the ReDim, so the new record's column is the old
                    ' count plus one. Columns are never reused within or across calls.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may change only the last bound, so the first bound must stay
                    ' 200 wherever else JISYFDW is resized. Earlier columns keep their contents.
                    ' This method fills only fields 0 to 6, 47 and 77 to 109 of the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ''レコード識別 =====================
                    JISYFDW(0, OUTCNT) = Date.Parse(dbREAD01("tb1_NENDO")).ToString("yy")
                    ''都道府県コード =====================
                    JISYFDW(1, OUTCNT) = Val(dbREAD01("tb1_TCD")).ToString("00")
                    ''保険者コード =====================================
                    JISYFDW(2, OUTCNT) = Val(dbREAD01("tb1_HCD")).ToString("000")
                    ''様式番号 =====================================
                    JISYFDW(3, OUTCNT) = "06"
                    ''処理年月日 =====================================
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ''帳票区分 =====================================
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbREAD01("tb1_HCD") & " and TCD=" & dbREAD01("tb1_TCD"))).ToString("0")
                    ''未定義領域 =====================================
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ''↓データ部
                    ''保険者名 =====================================
                    JISYFDW(47, OUTCNT) = If(LenB(dbREAD01("tb1_J0001")) < 10,
                                             dbREAD01("tb1_J0001") & New String(" "c, 10 - LenB(dbREAD01("tb1_J0001"))),
                                             dbREAD01("tb1_J0001"))
                    ''高額療養費 =====================================
                    JISYFDW(77, OUTCNT) = If(dbREAD01("tb1_J0011") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0011"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0011"))).ToString("000000000000"))

                    ''高額介護合算療養費 =====================================
                    JISYFDW(78, OUTCNT) = If(dbREAD01("tb1_J0012") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0012"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0012"))).ToString("000000000000"))

                    ''その他の療養の給付費 =====================================
                    JISYFDW(79, OUTCNT) = If(dbREAD01("tb1_J0013") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0013"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0013"))).ToString("000000000000"))

                    ''移送費 =====================================
                    JISYFDW(80, OUTCNT) = If(dbREAD01("tb1_J0014") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0014"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0014"))).ToString("000000000000"))

                    ''その他の保険給付費 =====================================
                    JISYFDW(81, OUTCNT) = If(dbREAD01("tb1_J0015") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0015"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0015"))).ToString("000000000000"))

                    ''葬祭費 =====================================
                    JISYFDW(82, OUTCNT) = If(dbREAD01("tb1_J0016") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0016"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0016"))).ToString("000000000000"))

                    ''保険者の徴収金等 =====================================
                    JISYFDW(83, OUTCNT) = If(dbREAD01("tb1_J0017") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0017") * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0017") * 100000)).ToString("000000000000"))

                    ''一部負担金等 =====================================
                    JISYFDW(84, OUTCNT) = If(dbREAD01("tb1_J0018") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0018"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0018"))).ToString("000000000000"))

                    ''保険料・施設利用料その他 =====================================
                    JISYFDW(85, OUTCNT) = If(dbREAD01("tb1_J0019") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0019"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dbREAD01("tb1_J0019"))).ToString("000000000000"))

                    ''北海道  =====================================
                    JISYFDW(86, OUTCNT) = If(CDbl(j0161_01) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_01)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_01)).ToString("000000000000"))

                    ''青森県  =====================================
                    JISYFDW(87, OUTCNT) = If(CDbl(j0161_02) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_02)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_02)).ToString("000000000000"))

                    ''岩手県  =====================================
                    JISYFDW(88, OUTCNT) = If(CDbl(j0161_03) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_03)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_03)).ToString("000000000000"))

                    ''宮城県  =====================================
                    JISYFDW(89, OUTCNT) = If(CDbl(j0161_04) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_04)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_04)).ToString("000000000000"))

                    ''秋田県  =====================================
                    JISYFDW(90, OUTCNT) = If(CDbl(j0161_05) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_05)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_05)).ToString("000000000000"))

                    ''山形県  =====================================
                    JISYFDW(91, OUTCNT) = If(CDbl(j0161_06) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_06)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_06)).ToString("000000000000"))

                    ''福島県  =====================================
                    JISYFDW(92, OUTCNT) = If(CDbl(j0161_07) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_07)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_07)).ToString("000000000000"))

                    ''茨城県  =====================================
                    JISYFDW(93, OUTCNT) = If(CDbl(j0161_08) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_08)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_08)).ToString("000000000000"))

                    ''栃木県  =====================================
                    JISYFDW(94, OUTCNT) = If(CDbl(j0161_09) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_09)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_09)).ToString("000000000000"))

                    ''群馬県  =====================================
                    JISYFDW(95, OUTCNT) = If(CDbl(j0161_10) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_10)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_10)).ToString("000000000000"))

                    ''埼玉県  =====================================
                    JISYFDW(96, OUTCNT) = If(CDbl(j0161_11) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_11)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_11)).ToString("000000000000"))

                    ''千葉県  =====================================
                    JISYFDW(97, OUTCNT) = If(CDbl(j0161_12) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_12)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_12)).ToString("000000000000"))

                    ''東京都  =====================================
                    JISYFDW(98, OUTCNT) = If(CDbl(j0161_13) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_13)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_13)).ToString("000000000000"))

                    ''神奈川県  =====================================
                    JISYFDW(99, OUTCNT) = If(CDbl(j0161_14) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_14)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_14)).ToString("000000000000"))

                    ''保険者事務経費等  =====================================
                    JISYFDW(100, OUTCNT) = If(CDbl(j0161_15) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j0161_15)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j0161_15)).ToString("000000000000"))

                    ''交付金の額｛国保｝ =====================================
                    JISYFDW(101, OUTCNT) = If(CDbl(j2311_01) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_01)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_01)).ToString("000000000000"))

                    ''療養給付及び家族療養費等負担金｛標準（月）｝ =====================================
                    JISYFDW(102, OUTCNT) = If(CDbl(j2311_02) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_02)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_02)).ToString("000000000000"))

                    ''療養給付及び家族療養費等負担金｛標準（日）｝ =====================================
                    JISYFDW(103, OUTCNT) = If(CDbl(j2311_03) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_03)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_03)).ToString("000000000000"))

                    ''療養給付及び家族療養費等負担金｛特定｝ =====================================
                    JISYFDW(104, OUTCNT) = If(CDbl(j2311_04) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_04)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_04)).ToString("000000000000"))

                    ''公費負担金｛国費｝ =====================================
                    JISYFDW(105, OUTCNT) = If(CDbl(j2311_05) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_05)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_05)).ToString("000000000000"))

                    ''公費負担金｛一部負担金｝ =====================================
                    JISYFDW(106, OUTCNT) = If(CDbl(j2311_06) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_06)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_06)).ToString("000000000000"))

                    ''補助金 =====================================
                    JISYFDW(107, OUTCNT) = If(CDbl(j2311_07) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_07)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_07)).ToString("000000000000"))

                    ''国民健康保険、老人保健及び原爆医療の返納金 =====================================
                    JISYFDW(108, OUTCNT) = If(CDbl(j2311_08) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_08)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_08)).ToString("000000000000"))

                    ''その他の歳入 =====================================
                    JISYFDW(109, OUTCNT) = If(CDbl(j2311_09) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(j2311_09)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(j2311_09)).ToString("000000000000"))

                Loop

            End If
        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as
            ' InnerException with its stack trace.
            Throw New Exception("DJOY07011F06 " & ex.Message, ex)
        Finally
            ' Finally runs after both success and the rethrow. The last per-row reader is still
            ' open here, because the loop disposes it only before reusing the variable.
            If dbREAD02 IsNot Nothing Then dbREAD02.Dispose()
            ' The readers are released here.
            If dbREAD01 IsNot Nothing Then dbREAD01.Dispose()
        End Try

        ' Reached only when no exception occurred, including the case where the outer query found
        ' no rows.
        DJOY07011F06 = True

    End Function

    ''' <summary>
    ''' Turns a code string into integer text for direct, unquoted use in the SQL conditions.
    ''' </summary>
    Private Shared Function JOY0701CodeLiteral(ByVal code As String) As String
        ' NumberStyles.Integer allows surrounding white space and a leading sign, so " 013 " gives
        ' "13" and "-3" gives "-3". An empty string or "1a" throws FormatException, Nothing throws
        ' ArgumentNullException, and a value outside the Long range throws OverflowException. The
        ' output holds only digits and an optional leading minus.
        Return Long.Parse(code, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
