' Builds padded text records from the JISY08F31A table for a range of NENDO values and one TCD,
' and optionally one HCD, then appends them to the two-dimensional array JISYFDW. The single
' method first selects base rows with DIV 28 that pass checks against two master tables. For each
' base row it runs a second query that self-joins six more rows of the same table, DIV 29 to 34,
' that share the row's NENDO, TCD and HCD. Values from both readers become zero-padded,
' sign-prefixed text fields in one new column of JISYFDW, and OUTCNT is advanced once per record.
' The Finally block disposes both readers, and errors are rethrown with the method name in front
' of the message.
Imports System.Data.Odbc
Imports TALBETRA.modString

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the NENDO bounds as text placed inside SQL quotes. The TCD and HCD filters are text
    ''' that must parse as Long, and an empty HCD filter selects every HCD the query allows. Its
    ''' effects land on OUTCNT and JISYFDW, neither of which is declared in this method. It returns
    ''' True once the rows are written, and a failure inside the Try reaches the caller as an
    ''' exception, not as False.
    ''' </summary>
    Public Function DJOY07035F07(g開始年度 As String, g終了年度 As String,
                               gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the base rows. It stays open while the inner queries run, because its
        ' current row is read again when the output fields are built.
        Dim READ_JISY08F31 As OdbcDataReader = Nothing
        ' Inner reader for the six-way join. The variable is reused for every base row.
        Dim READ_JISY08F As OdbcDataReader = Nothing

        ' Text of the outer query, built once before the Try.
        Dim T_SQL As String = ""
        ' Text of the inner query, rebuilt for each base row.
        Dim SQL As String = ""

        ' Each column carries the tb1_ prefix because the reads below look up the outer reader by
        ' these alias names.
        T_SQL = "Select "
        T_SQL += " tb1.NENDO As tb1_NENDO"
        T_SQL += ", tb1.TCD As tb1_TCD"
        T_SQL += ", tb1.HCD As tb1_HCD"
        T_SQL += ", tb1.J0001 As tb1_J0001"
        T_SQL += ", tb1.J0011 As tb1_J0011"
        T_SQL += ", tb1.J0012 As tb1_J0012"
        T_SQL += ", tb1.J0013 As tb1_J0013"
        T_SQL += ", tb1.J0014 As tb1_J0014"
        T_SQL += ", tb1.J0015 As tb1_J0015"
        T_SQL += ", tb1.J0017 As tb1_J0017"
        T_SQL += ", tb1.J0018 As tb1_J0018"
        T_SQL += ", tb1.J0019 As tb1_J0019"
        T_SQL += ", tb1.NENDO  As tb1_NENDO "
        T_SQL += ", tb1.TCD  As tb1_TCD "
        T_SQL += ", tb1.HCD  As tb1_HCD "
        T_SQL += " from JISY08F31A As tb1 "

        ' An empty insurer filter selects every HCD for the TCD. Any other value is parsed as a
        ' number and narrows the query to that HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Both branches share these filters: NENDO between the two bounds compared as quoted
            ' text with single quotes doubled, TCD equal to the parsed number, DIV 28, a matching
            ' row in 保険者マスタ for the same HCD and TCD, J_FPD equal to 1 in 報告マスタ for that pair, and
            ' HCD outside the fourteen string values 901 to 914. Long.Parse runs here, before the
            ' Try, so text such as "13a" raises a FormatException without the method-name prefix
            ' that the Catch adds. The parse-and-format round trip also drops leading zeros, so
            ' "013" is sent as 13.
            T_SQL &= " where " &
                " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " &
                "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture) & " " &
                " and   tb1.DIV=28" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                " and   HCD=tb1.HCD)=1 and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filters plus an HCD equality. The HCD goes into the SQL unquoted after the same
            ' Long round trip, while the exclusion list compares HCD against quoted strings.
            T_SQL &= " where " &
                " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " &
                "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture) & "  " &
                " and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture) & "  " &
                " and   tb1.DIV=28" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                " and   HCD=tb1.HCD)=1 and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' This default is overwritten with True on every path that reaches the end, and failures
        ' leave by exception.
        DJOY07035F07 = False

        Try

            ' The query text goes to dbj.ExecuteSql2, and the reader it returns is kept until the
            ' Finally block.
            READ_JISY08F31 = dbj.ExecuteSql2(T_SQL)

            ' With no qualifying base rows the loop is skipped, nothing is appended to JISYFDW,
            ' OUTCNT is unchanged and the method still returns True.
            If READ_JISY08F31.HasRows = True Then

                ' One output record is appended per base row, in the order the database returns
                ' them, since the query has no ORDER BY.
                While READ_JISY08F31.Read

                    ' NENDO is converted from the reader object to a Date only to rebuild the
                    ' NENDO literal for the inner query.
                    Dim A_NENDO As Date = READ_JISY08F31("tb1_NENDO")

                    SQL = ""
                    ' Each column is aliased with its table prefix, for example t3_J0014, because
                    ' the six aliases share column names and the reads below use these names.
                    SQL &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table appears six times, one alias per DIV, so a single joined row
                    ' lines up all six DIV rows side by side.
                    SQL &= " FROM JISY08F31A As t1,JISY08F31A As t2,JISY08F31A As t3,JISY08F31A As t4,JISY08F31A As t5,JISY08F31A As t6"
                    ' All six aliases are tied to t1's NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row. NENDO is written with the format yyyy/MM/dd, where "/"
                    ' stands for the current culture's date separator. TCD and HCD are appended
                    ' unquoted, just as the outer reader returned them.
                    SQL &= " WHERE " &
                    "t1.NENDO = t2.NENDO " &
                    "AND t1.TCD   = t2.TCD " &
                    "AND t1.HCD   = t2.HCD " &
                    "AND t1.NENDO = t3.NENDO " &
                    "AND t1.TCD   = t3.TCD " &
                    "AND t1.HCD   = t3.HCD " &
                    "AND t1.NENDO = t4.NENDO " &
                    "AND t1.TCD   = t4.TCD " &
                    "AND t1.HCD   = t4.HCD " &
                    "AND t1.NENDO = t5.NENDO " &
                    "AND t1.TCD   = t5.TCD " &
                    "AND t1.HCD   = t5.HCD " &
                    "AND t1.NENDO = t6.NENDO " &
                    "AND t1.TCD   = t6.TCD " &
                    "AND t1.HCD   = t6.HCD " &
                    "AND  t1.NENDO='" & A_NENDO.ToString("yyyy/MM/dd") & "'" &
                    " AND t1.TCD=" & READ_JISY08F31("tb1_TCD") &
                    " AND t1.HCD=" & READ_JISY08F31("tb1_HCD")
                    ' The database evaluates 01+28 and the rest, giving DIV 29 for t1 up to 34 for
                    ' t6. Because this is an inner join, if any one of the six DIV rows is missing
                    ' for the key, the query returns no row at all.
                    SQL &= " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' Each outer row opens a fresh inner reader into the same variable. Disposing
                    ' the previous one first keeps a single inner reader open, and the Finally
                    ' block disposes the last one.
                    If READ_JISY08F IsNot Nothing Then READ_JISY08F.Dispose()
                    READ_JISY08F = dbj.ExecuteSql2(SQL)
                    ' Holds the inner values by position: slot = (table number − 1) × 9 + column
                    ' offset. Offsets 0 to 8 stand for J0001, J0011 to J0015, J0017, J0018 and
                    ' J0019. For example, t4_J0013 lands in slot 3 × 9 + 3 = 30.
                    Dim T_DATA() As String = New String(54) {}
                    ' The list covers offsets 1 to 5, 7 and 8 of each table, so J0001 (offset 0)
                    ' and J0017 (offset 6) are not preset. For example, slots 0, 6, 9 and 15 stay
                    ' Nothing unless a value is read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        T_DATA(k) = "0"
                    Next

                    ' With no joined row, or with a NULL column, the slot keeps its start value,
                    ' so an amount is written as zero.
                    If READ_JISY08F.HasRows = True Then

                        ' Only the first joined row is used. If a DIV has several rows for the
                        ' key, the join produces their combinations and the rest are ignored.
                        READ_JISY08F.Read()

                        ' Each line copies a column into its slot only when the value is not NULL,
                        ' following the slot formula. t1 fills slots 0 to 8, t2 fills 9 to 17, and
                        ' so on up to t6 at 45 to 53.
                        If IsDBNull(READ_JISY08F("t1_J0001")) = False Then T_DATA(0) = READ_JISY08F("t1_J0001")
                        If IsDBNull(READ_JISY08F("t1_J0011")) = False Then T_DATA(1) = READ_JISY08F("t1_J0011")
                        If IsDBNull(READ_JISY08F("t1_J0012")) = False Then T_DATA(2) = READ_JISY08F("t1_J0012")
                        If IsDBNull(READ_JISY08F("t1_J0013")) = False Then T_DATA(3) = READ_JISY08F("t1_J0013")
                        If IsDBNull(READ_JISY08F("t1_J0014")) = False Then T_DATA(4) = READ_JISY08F("t1_J0014")
                        If IsDBNull(READ_JISY08F("t1_J0015")) = False Then T_DATA(5) = READ_JISY08F("t1_J0015")
                        If IsDBNull(READ_JISY08F("t1_J0017")) = False Then T_DATA(6) = READ_JISY08F("t1_J0017")
                        If IsDBNull(READ_JISY08F("t1_J0018")) = False Then T_DATA(7) = READ_JISY08F("t1_J0018")
                        If IsDBNull(READ_JISY08F("t1_J0019")) = False Then T_DATA(8) = READ_JISY08F("t1_J0019")
                        If IsDBNull(READ_JISY08F("t2_J0001")) = False Then T_DATA(9) = READ_JISY08F("t2_J0001")
                        If IsDBNull(READ_JISY08F("t2_J0011")) = False Then T_DATA(10) = READ_JISY08F("t2_J0011")
                        If IsDBNull(READ_JISY08F("t2_J0012")) = False Then T_DATA(11) = READ_JISY08F("t2_J0012")
                        If IsDBNull(READ_JISY08F("t2_J0013")) = False Then T_DATA(12) = READ_JISY08F("t2_J0013")
                        If IsDBNull(READ_JISY08F("t2_J0014")) = False Then T_DATA(13) = READ_JISY08F("t2_J0014")
                        If IsDBNull(READ_JISY08F("t2_J0015")) = False Then T_DATA(14) = READ_JISY08F("t2_J0015")
                        If IsDBNull(READ_JISY08F("t2_J0017")) = False Then T_DATA(15) = READ_JISY08F("t2_J0017")
                        If IsDBNull(READ_JISY08F("t2_J0018")) = False Then T_DATA(16) = READ_JISY08F("t2_J0018")
                        If IsDBNull(READ_JISY08F("t2_J0019")) = False Then T_DATA(17) = READ_JISY08F("t2_J0019")
                        If IsDBNull(READ_JISY08F("t3_J0001")) = False Then T_DATA(18) = READ_JISY08F("t3_J0001")
                        If IsDBNull(READ_JISY08F("t3_J0011")) = False Then T_DATA(19) = READ_JISY08F("t3_J0011")
                        If IsDBNull(READ_JISY08F("t3_J0012")) = False Then T_DATA(20) = READ_JISY08F("t3_J0012")
                        If IsDBNull(READ_JISY08F("t3_J0013")) = False Then T_DATA(21) = READ_JISY08F("t3_J0013")
                        If IsDBNull(READ_JISY08F("t3_J0014")) = False Then T_DATA(22) = READ_JISY08F("t3_J0014")
                        If IsDBNull(READ_JISY08F("t3_J0015")) = False Then T_DATA(23) = READ_JISY08F("t3_J0015")
                        If IsDBNull(READ_JISY08F("t3_J0017")) = False Then T_DATA(24) = READ_JISY08F("t3_J0017")
                        If IsDBNull(READ_JISY08F("t3_J0018")) = False Then T_DATA(25) = READ_JISY08F("t3_J0018")
                        If IsDBNull(READ_JISY08F("t3_J0019")) = False Then T_DATA(26) = READ_JISY08F("t3_J0019")
                        If IsDBNull(READ_JISY08F("t4_J0001")) = False Then T_DATA(27) = READ_JISY08F("t4_J0001")
                        If IsDBNull(READ_JISY08F("t4_J0011")) = False Then T_DATA(28) = READ_JISY08F("t4_J0011")
                        If IsDBNull(READ_JISY08F("t4_J0012")) = False Then T_DATA(29) = READ_JISY08F("t4_J0012")
                        If IsDBNull(READ_JISY08F("t4_J0013")) = False Then T_DATA(30) = READ_JISY08F("t4_J0013")
                        If IsDBNull(READ_JISY08F("t4_J0014")) = False Then T_DATA(31) = READ_JISY08F("t4_J0014")
                        If IsDBNull(READ_JISY08F("t4_J0015")) = False Then T_DATA(32) = READ_JISY08F("t4_J0015")
                        If IsDBNull(READ_JISY08F("t4_J0017")) = False Then T_DATA(33) = READ_JISY08F("t4_J0017")
                        If IsDBNull(READ_JISY08F("t4_J0018")) = False Then T_DATA(34) = READ_JISY08F("t4_J0018")
                        If IsDBNull(READ_JISY08F("t4_J0019")) = False Then T_DATA(35) = READ_JISY08F("t4_J0019")
                        If IsDBNull(READ_JISY08F("t5_J0001")) = False Then T_DATA(36) = READ_JISY08F("t5_J0001")
                        If IsDBNull(READ_JISY08F("t5_J0011")) = False Then T_DATA(37) = READ_JISY08F("t5_J0011")
                        If IsDBNull(READ_JISY08F("t5_J0012")) = False Then T_DATA(38) = READ_JISY08F("t5_J0012")
                        If IsDBNull(READ_JISY08F("t5_J0013")) = False Then T_DATA(39) = READ_JISY08F("t5_J0013")
                        If IsDBNull(READ_JISY08F("t5_J0014")) = False Then T_DATA(40) = READ_JISY08F("t5_J0014")
                        If IsDBNull(READ_JISY08F("t5_J0015")) = False Then T_DATA(41) = READ_JISY08F("t5_J0015")
                        If IsDBNull(READ_JISY08F("t5_J0017")) = False Then T_DATA(42) = READ_JISY08F("t5_J0017")
                        If IsDBNull(READ_JISY08F("t5_J0018")) = False Then T_DATA(43) = READ_JISY08F("t5_J0018")
                        If IsDBNull(READ_JISY08F("t5_J0019")) = False Then T_DATA(44) = READ_JISY08F("t5_J0019")
                        If IsDBNull(READ_JISY08F("t6_J0001")) = False Then T_DATA(45) = READ_JISY08F("t6_J0001")
                        If IsDBNull(READ_JISY08F("t6_J0011")) = False Then T_DATA(46) = READ_JISY08F("t6_J0011")
                        If IsDBNull(READ_JISY08F("t6_J0012")) = False Then T_DATA(47) = READ_JISY08F("t6_J0012")
                        If IsDBNull(READ_JISY08F("t6_J0013")) = False Then T_DATA(48) = READ_JISY08F("t6_J0013")
                        If IsDBNull(READ_JISY08F("t6_J0014")) = False Then T_DATA(49) = READ_JISY08F("t6_J0014")
                        If IsDBNull(READ_JISY08F("t6_J0015")) = False Then T_DATA(50) = READ_JISY08F("t6_J0015")
                        If IsDBNull(READ_JISY08F("t6_J0017")) = False Then T_DATA(51) = READ_JISY08F("t6_J0017")
                        If IsDBNull(READ_JISY08F("t6_J0018")) = False Then T_DATA(52) = READ_JISY08F("t6_J0018")
                        If IsDBNull(READ_JISY08F("t6_J0019")) = False Then T_DATA(53) = READ_JISY08F("t6_J0019")

                    End If

                    ' The J0001 value of each joined table, t1 through t6, which is later padded
                    ' into slots 48 to 53.
                    Dim T_J0024_1 As String = T_DATA(0)
                    Dim T_J0025_1 As String = T_DATA(9)
                    Dim T_J0026_1 As String = T_DATA(18)
                    Dim T_J0027_1 As String = T_DATA(27)
                    Dim T_J0028_1 As String = T_DATA(36)
                    Dim T_J0029_1 As String = T_DATA(45)

                    ' From here the names read T_J<table>_<column>. The table part 0001, 0011,
                    ' 0012, 0013, 0014, 0015 means t1 to t6, and the suffix 1 to 8 means J0011,
                    ' J0012, J0013, J0014, J0015, J0017, J0018, J0019. Worked case: T_J0012_7 is
                    ' t3's J0018, which sits in slot 2 × 9 + 7 = 25.
                    Dim T_J0001_1 As String = T_DATA(1)
                    Dim T_J0011_1 As String = T_DATA(10)
                    Dim T_J0012_1 As String = T_DATA(19)
                    Dim T_J0013_1 As String = T_DATA(28)
                    Dim T_J0014_1 As String = T_DATA(37)
                    Dim T_J0015_1 As String = T_DATA(46)

                    Dim T_J0001_2 As String = T_DATA(2)
                    Dim T_J0011_2 As String = T_DATA(11)
                    Dim T_J0012_2 As String = T_DATA(20)
                    Dim T_J0013_2 As String = T_DATA(29)
                    Dim T_J0014_2 As String = T_DATA(38)
                    Dim T_J0015_2 As String = T_DATA(47)

                    Dim T_J0001_3 As String = T_DATA(3)
                    Dim T_J0011_3 As String = T_DATA(12)
                    Dim T_J0012_3 As String = T_DATA(21)
                    Dim T_J0013_3 As String = T_DATA(30)
                    Dim T_J0014_3 As String = T_DATA(39)
                    Dim T_J0015_3 As String = T_DATA(48)

                    Dim T_J0001_4 As String = T_DATA(4)
                    Dim T_J0011_4 As String = T_DATA(13)
                    Dim T_J0012_4 As String = T_DATA(22)
                    Dim T_J0013_4 As String = T_DATA(31)
                    Dim T_J0014_4 As String = T_DATA(40)
                    Dim T_J0015_4 As String = T_DATA(49)

                    Dim T_J0001_5 As String = T_DATA(5)
                    Dim T_J0011_5 As String = T_DATA(14)
                    Dim T_J0012_5 As String = T_DATA(23)
                    Dim T_J0013_5 As String = T_DATA(32)
                    Dim T_J0014_5 As String = T_DATA(41)
                    Dim T_J0015_5 As String = T_DATA(50)

                    ' Suffix 6 is the J0017 column. These six values are scaled by 100000 when
                    ' written, like tb1_J0017.
                    Dim T_J0001_6 As String = T_DATA(6)
                    Dim T_J0011_6 As String = T_DATA(15)
                    Dim T_J0012_6 As String = T_DATA(24)
                    Dim T_J0013_6 As String = T_DATA(33)
                    Dim T_J0014_6 As String = T_DATA(42)
                    Dim T_J0015_6 As String = T_DATA(51)

                    Dim T_J0001_7 As String = T_DATA(7)
                    Dim T_J0011_7 As String = T_DATA(16)
                    Dim T_J0012_7 As String = T_DATA(25)
                    Dim T_J0013_7 As String = T_DATA(34)
                    Dim T_J0014_7 As String = T_DATA(43)
                    Dim T_J0015_7 As String = T_DATA(52)

                    Dim T_J0001_8 As String = T_DATA(8)
                    Dim T_J0011_8 As String = T_DATA(17)
                    Dim T_J0012_8 As String = T_DATA(26)
                    Dim T_J0013_8 As String = T_DATA(35)
                    Dim T_J0014_8 As String = T_DATA(44)
                    Dim T_J0015_8 As String = T_DATA(53)

                    ' OUTCNT is advanced before anything is written, so this record occupies
                    ' column OUTCNT after the increment. Columns already in the array keep their
                    ' contents.
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last dimension, which is why records run
                    ' along the second index and fields along the first. Each call allocates a new
                    ' array and copies the old contents into it.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The NENDO object is converted to text, parsed back to a date, and only the
                    ' last two digits of its year are kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(READ_JISY08F31("tb1_NENDO")).ToString("yy") '対象年度(整数2)
                    ' Val turns TCD into a Double, and the "00" format pads it to two digits, so 5
                    ' becomes "05". Three or more digits are kept in full.
                    JISYFDW(1, OUTCNT) = Val(READ_JISY08F31("tb1_TCD")).ToString("00") '都道府県番号(整数2)
                    ' HCD gets the same treatment padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(READ_JISY08F31("tb1_HCD")).ToString("000") '保険者番号(整数3)
                    ' Constant code written into every record this method produces.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Taken from the machine clock at run time, so rebuilding the same data on
                    ' another day changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日(整数6)
                    ' Refer2 looks up DIV in 保険者マスタ for this HCD and TCD, and the result is
                    ' written with the format "0". Val yields 0 when the returned text does not
                    ' start with digits, so that case is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & READ_JISY08F31("tb1_HCD") & " and TCD=" & READ_JISY08F31("tb1_TCD"))).ToString("0")
                    ' Slot 6 alone carries all 84 spaces. Slots 54 to 76 and 133 to 200 of the
                    ' record are not written by this method either.
                    JISYFDW(6, OUTCNT) = Space(84) 'JISYFDW(7,) ~ JISYFDW(46,) はブランク
                    ' Right-pads tb1_J0001 with spaces until LenB reaches 10. A value whose LenB
                    ' is 4 gets 6 spaces. At 10 or more the value is kept whole, not cut, so the
                    ' field can be longer.
                    JISYFDW(47, OUTCNT) = If(LenB(READ_JISY08F31("tb1_J0001")) < 10, READ_JISY08F31("tb1_J0001") & Space(10 - LenB(READ_JISY08F31("tb1_J0001"))), READ_JISY08F31("tb1_J0001"))
                    ' Amounts are written as a sign character followed by twelve digits: "0" for
                    ' zero or positive, "-" for negative, then the absolute value padded with
                    ' zeros. So -1234 becomes "-000000001234" and 56 becomes "0000000000056". The
                    ' format has no decimal places, so a fraction is rounded to a whole number. A
                    ' magnitude of 10^12 or more makes the field longer than 13 characters.
                    JISYFDW(77, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0011") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0011"))).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0012") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0012"))).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0013") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0013"))).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0014") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0014"))).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0015") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0015"))).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0015"))).ToString("000000000000"))
                    ' tb1_J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits. For example, 0.12345 is written as "0000000012345", and
                    ' any digits past the fifth decimal place are rounded away by the format.
                    JISYFDW(82, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0017") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0017") * 100000)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0018") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0018"))).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) =
                        If(READ_JISY08F31("tb1_J0019") >= 0,
                           "0" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0019"))).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(READ_JISY08F31("tb1_J0019"))).ToString("000000000000"))
                    ' The inner values follow the same pattern in groups. Group k (0 for tb1, 1 to
                    ' 6 for t1 to t6) puts its padded J0001 in slot 47 + k and its eight amounts
                    ' in slots 77 + 8k to 84 + 8k, with the sixth amount scaled by 100000. For t1,
                    ' k = 1: label in slot 48, amounts in 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(T_J0024_1) < 10, T_J0024_1 & Space(10 - LenB(T_J0024_1)), T_J0024_1)
                    ' The sign test compares a String with 0, so the text is converted to a number
                    ' for the comparison. Decimal.Parse then reads the same text using the current
                    ' culture.
                    JISYFDW(85, OUTCNT) =
                        If(T_J0001_1 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_1)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) =
                        If(T_J0001_2 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_2)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) =
                         If(T_J0001_3 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_3)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) =
                         If(T_J0001_4 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_4)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) =
                        If(T_J0001_5 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_5)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_5)).ToString("000000000000"))
                    ' T_J0001_6 is t1's J0017, so it gets the same ×100000 scaling as slot 82.
                    JISYFDW(90, OUTCNT) =
                        If(T_J0001_6 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_6 * 100000)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) =
                        If(T_J0001_7 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_7)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) =
                        If(T_J0001_8 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0001_8)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0001_8)).ToString("000000000000"))
                    ' Group k = 2 (t2): label in slot 49, amounts in 93 to 100, with 98 scaled.
                    JISYFDW(49, OUTCNT) = If(LenB(T_J0025_1) < 10, T_J0025_1 & Space(10 - LenB(T_J0025_1)), T_J0025_1)
                    JISYFDW(93, OUTCNT) =
                        If(T_J0011_1 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_1)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) =
                        If(T_J0011_2 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_2)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) =
                         If(T_J0011_3 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_3)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) =
                         If(T_J0011_4 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_4)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) =
                        If(T_J0011_5 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_5)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) =
                        If(T_J0011_6 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_6 * 100000)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_6 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) =
                        If(T_J0011_7 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_7)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_7)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) =
                        If(T_J0011_8 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0011_8)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0011_8)).ToString("000000000000"))
                    ' Group k = 3 (t3): label in slot 50, amounts in 101 to 108, with 106 scaled.
                    JISYFDW(50, OUTCNT) = If(LenB(T_J0026_1) < 10, T_J0026_1 & Space(10 - LenB(T_J0026_1)), T_J0026_1)
                    JISYFDW(101, OUTCNT) =
                        If(T_J0012_1 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_1)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_1)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) =
                        If(T_J0012_2 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_2)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) =
                        If(T_J0012_3 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_3)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) =
                        If(T_J0012_4 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_4)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_4)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) =
                        If(T_J0012_5 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_5)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_5)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) =
                        If(T_J0012_6 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_6 * 100000)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_6 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) =
                        If(T_J0012_7 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_7)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_7)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) =
                        If(T_J0012_8 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0012_8)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0012_8)).ToString("000000000000"))
                    ' Group k = 4 (t4): label in slot 51, amounts in 109 to 116, with 114 scaled.
                    JISYFDW(51, OUTCNT) = If(LenB(T_J0027_1) < 10, T_J0027_1 & Space(10 - LenB(T_J0027_1)), T_J0027_1)
                    JISYFDW(109, OUTCNT) =
                        If(T_J0013_1 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_1)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_1)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) =
                         If(T_J0013_2 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_2)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_2)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) =
                         If(T_J0013_3 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_3)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) =
                         If(T_J0013_4 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_4)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) =
                         If(T_J0013_5 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_5)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_5)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) =
                         If(T_J0013_6 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_6 * 100000)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_6 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) =
                        If(T_J0013_7 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_7)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_7)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) =
                        If(T_J0013_8 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0013_8)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0013_8)).ToString("000000000000"))
                    ' Group k = 5 (t5): label in slot 52, amounts in 117 to 124, with 122 scaled.
                    JISYFDW(52, OUTCNT) = If(LenB(T_J0028_1) < 10, T_J0028_1 & Space(10 - LenB(T_J0028_1)), T_J0028_1)
                    JISYFDW(117, OUTCNT) =
                         If(T_J0014_1 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_1)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_1)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) =
                         If(T_J0014_2 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_2)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_2)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) =
                         If(T_J0014_3 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_3)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_3)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) =
                         If(T_J0014_4 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_4)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) =
                         If(T_J0014_5 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_5)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) =
                         If(T_J0014_6 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_6 * 100000)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_6 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) =
                         If(T_J0014_7 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_7)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_7)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) =
                         If(T_J0014_8 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0014_8)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0014_8)).ToString("000000000000"))
                    ' Group k = 6 (t6): label in slot 53, amounts in 125 to 132, with 130 scaled.
                    JISYFDW(53, OUTCNT) = If(LenB(T_J0029_1) < 10, T_J0029_1 & Space(10 - LenB(T_J0029_1)), T_J0029_1)
                    JISYFDW(125, OUTCNT) =
                         If(T_J0015_1 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_1)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_1)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) =
                         If(T_J0015_2 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_2)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_2)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) =
                         If(T_J0015_3 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_3)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_3)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) =
                         If(T_J0015_4 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_4)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_4)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) =
                         If(T_J0015_5 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_5)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) =
                         If(T_J0015_6 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_6 * 100000)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) =
                         If(T_J0015_7 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_7)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_7)).ToString("000000000000"))
                    ' Slot 132 is the highest field this method writes for the record.
                    JISYFDW(132, OUTCNT) =
                         If(T_J0015_8 >= 0,
                           "0" & Math.Abs(Decimal.Parse(T_J0015_8)).ToString("000000000000"),
                           "-" & Math.Abs(Decimal.Parse(T_J0015_8)).ToString("000000000000"))

                End While
            End If

            ' Leaves the Try by GoTo. The Finally block still runs first and disposes both
            ' readers, and then execution continues at EXITSUB.
            GoTo EXITSUB

        Catch ex As Exception

            ' Wraps any failure inside the Try, such as a parse, conversion or database error,
            ' with the method name in front of the message and keeps the original as
            ' InnerException. Records already appended to JISYFDW before the failure, and the
            ' matching OUTCNT increments, are not undone.
            Throw New Exception("DJOY07035F07 " & ex.Message, ex)

        Finally
            ' The inner reader is disposed before the outer one. Either may still be Nothing if
            ' the failure came before it was opened.
            If READ_JISY08F IsNot Nothing Then READ_JISY08F.Dispose()

            If READ_JISY08F31 IsNot Nothing Then READ_JISY08F31.Dispose()

        End Try

EXITSUB:

        ' Reached only after the Try completes without an exception, once every qualifying base
        ' row has been appended.
        DJOY07035F07 = True

    End Function

End Class
