' Adds per-code figures from JISY081 into the JB06011 summary rows (HCD 999) for the current year
' gﾈﾝﾄﾞ and the current TCD, and then recomputes the derived total columns of those rows. An outer
' query pairs each summary row with every JISY081 row that has HCD 1 to 299 and a 報告マスタ entry with
' J_ADD = 1. For each pair, the summary row is read again by PKSEQ, its columns are increased by
' that JISY081 row's values, and an UPDATE writes the accumulated columns and the totals back.
' Because the read happens inside the loop, each pair builds on what the previous pair wrote.
Imports System.Data.Odbc

Partial Public Class ClsSumm
    ''' <summary>
    ''' Returns True after every matched row has been added, even when there are no matches. Any
    ''' failure is rethrown, so the False value is never actually returned to the caller.
    ''' </summary>
    Public Function JB61集2() As Boolean

        ' LV1 is the outer reader over the matched pairs and LV1SUB is the per-pair reader of the
        ' summary row. Both are declared outside the Try so that Finally can release them.
        Dim LV1 As OdbcDataReader = Nothing
        Dim LV1SUB As OdbcDataReader = Nothing

        Dim RTN As Boolean = False

        Dim SQL As String

        ' Selects the summary row's PKSEQ and the JISY081 amounts to be added. J0021 is also used
        ' later to choose which column group receives those amounts.
        SQL = "select " '****************************************************************************
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb2.J0021 as tb2_J0021"

        SQL += ",tb2.J0018 as tb2_J0018"
        SQL += ",tb2.J0019 as tb2_J0019"
        SQL += ",tb2.J0017 as tb2_J0017"
        SQL += ",tb2.J0025 as tb2_J0025"
        SQL += ",tb2.J0024 as tb2_J0024"
        SQL += ",tb2.J0028 as tb2_J0028"
        SQL += ",tb2.J0038 as tb2_J0038"
        SQL += ",tb2.J0048 as tb2_J0048"
        SQL += ",tb2.J0049 as tb2_J0049"
        SQL += ",tb2.J0047 as tb2_J0047"
        SQL += ",tb2.J0058 as tb2_J0058"
        SQL += ",tb2.J0059 as tb2_J0059"
        SQL += ",tb2.J0057 as tb2_J0057"

        SQL += ",tb2.J0039 as tb2_J0039"
        SQL += ",tb2.J0037 as tb2_J0037"

        SQL += " from JB06011 as tb1"
        SQL += " inner join JISY081 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' The year is embedded as a quoted string literal, while the prefecture number is inserted
        ' unquoted as a numeric value.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD 999 picks the summary row and tb2.HCD 1 to 299 picks the rows added into it. The
        ' NENDO/TCD conditions repeated here do not change the join result.
        SQL += " and  tb1.HCD = 999 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb2.HCD between 001 and 299 "
        ' The correlated subquery keeps only codes whose 報告マスタ J_ADD is 1. A code with no 報告マスタ
        ' row yields NULL, the comparison fails, and that code is skipped.
        SQL += " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"

        Try

            LV1 = db.ExecuteSql2(SQL)

            ' With no matching rows the loop is skipped, nothing is updated, and the method still
            ' returns True.
            If LV1.HasRows = True Then

                Do Until LV1.Read = False '**************************************

                    ' The summary row is queried again on every pass, not taken from the outer
                    ' reader. Several pairs share one PKSEQ, so each pass must see the values
                    ' written by the previous UPDATE, or earlier additions would be overwritten.
                    SQL = "select " '****************************************************************************
                    SQL += " tb1.NENDO as tb1_NENDO"
                    SQL += ",tb1.TCD as tb1_TCD"
                    SQL += ",tb1.HCD as tb1_HCD"
                    SQL += ",tb1.DIV as tb1_DIV"
                    SQL += ",tb1.CHKKEY as tb1_CHKKEY"
                    SQL += ",tb1.JB0011 as tb1_JB0011"
                    SQL += ",tb1.JB0012 as tb1_JB0012"
                    SQL += ",tb1.JB0013 as tb1_JB0013"
                    SQL += ",tb1.JB0021 as tb1_JB0021"
                    SQL += ",tb1.JB0022 as tb1_JB0022"
                    SQL += ",tb1.JB0023 as tb1_JB0023"
                    SQL += ",tb1.JB0024 as tb1_JB0024"
                    SQL += ",tb1.JB0025 as tb1_JB0025"
                    SQL += ",tb1.JB0026 as tb1_JB0026"
                    SQL += ",tb1.JB0028 as tb1_JB0028"
                    SQL += ",tb1.JB0031 as tb1_JB0031"
                    SQL += ",tb1.JB0032 as tb1_JB0032"
                    SQL += ",tb1.JB0033 as tb1_JB0033"
                    SQL += ",tb1.JB0034 as tb1_JB0034"
                    SQL += ",tb1.JB0035 as tb1_JB0035"
                    SQL += ",tb1.JB0036 as tb1_JB0036"
                    SQL += ",tb1.JB0038 as tb1_JB0038"
                    SQL += ",tb1.JB0043 as tb1_JB0043"
                    SQL += ",tb1.JB0044 as tb1_JB0044"
                    SQL += ",tb1.JB0045 as tb1_JB0045"
                    SQL += ",tb1.JB0046 as tb1_JB0046"
                    SQL += ",tb1.JB0047 as tb1_JB0047"
                    SQL += ",tb1.JB0048 as tb1_JB0048"
                    SQL += ",tb1.JB0051 as tb1_JB0051"
                    SQL += ",tb1.JB0052 as tb1_JB0052"
                    SQL += ",tb1.JB0053 as tb1_JB0053"
                    SQL += ",tb1.JB0054 as tb1_JB0054"
                    SQL += ",tb1.JB0055 as tb1_JB0055"
                    SQL += ",tb1.JB0056 as tb1_JB0056"
                    SQL += ",tb1.JB0057 as tb1_JB0057"
                    SQL += ",tb1.JB0058 as tb1_JB0058"
                    SQL += ",tb1.JB0061 as tb1_JB0061"
                    SQL += ",tb1.JB0062 as tb1_JB0062"
                    SQL += ",tb1.JB0063 as tb1_JB0063"
                    SQL += ",tb1.JB0064 as tb1_JB0064"
                    SQL += ",tb1.JB0065 as tb1_JB0065"
                    SQL += ",tb1.JB0066 as tb1_JB0066"
                    SQL += ",tb1.JB0067 as tb1_JB0067"
                    SQL += ",tb1.JB0068 as tb1_JB0068"
                    SQL += ",tb1.JB0071 as tb1_JB0071"
                    SQL += ",tb1.JB0072 as tb1_JB0072"
                    SQL += ",tb1.JB0073 as tb1_JB0073"
                    SQL += ",tb1.JB0081 as tb1_JB0081"
                    SQL += ",tb1.JB0082 as tb1_JB0082"
                    SQL += ",tb1.JB0083 as tb1_JB0083"
                    SQL += ",tb1.JB0091 as tb1_JB0091"
                    SQL += ",tb1.JB0092 as tb1_JB0092"
                    SQL += ",tb1.JB0093 as tb1_JB0093"
                    SQL += " from JB06011 as tb1"
                    ' PKSEQ comes from the current outer row and identifies exactly one summary
                    ' row.
                    SQL += " where PKSEQ = " & LV1("tb1_PKSEQ") & ";"

                    LV1SUB = db.ExecuteSql2(SQL)

                    ' This single Read positions the reader on that row, and every tb1_ column
                    ' below is taken from it.
                    LV1SUB.Read()

                    ' J0021 decides the branch. When it is 0, amounts go to the 全額 columns (JB0011
                    ' to JB0013 and JB0043 to JB0048). Otherwise they go to JB0021 to JB0028 and
                    ' JB0051 to JB0058.
                    Dim 辞令_離職_産休 As Decimal = LV1("tb2_J0021")

                    ' Example: J0021 = 0, JB0011 = 4 and J0018 = 3 give 全額_部分11 = 7, while 計_部分21
                    ' keeps JB0021 unchanged. The same source J0018 feeds either column 11 or
                    ' column 21, never both.
                    Dim 全額_部分11 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0011") + LV1("tb2_J0018"), LV1SUB("tb1_JB0011"))
                    Dim 全額_部分12 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0012") + LV1("tb2_J0019"), LV1SUB("tb1_JB0012"))
                    Dim 全額_部分13 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0013") + LV1("tb2_J0017"), LV1SUB("tb1_JB0013"))

                    Dim 計_部分21 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0021") + LV1("tb2_J0018"), LV1SUB("tb1_JB0021"))
                    Dim 計_部分22 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0022") + LV1("tb2_J0019"), LV1SUB("tb1_JB0022"))
                    Dim 計_部分23 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0023") + LV1("tb2_J0017"), LV1SUB("tb1_JB0023"))

                    ' In the nonzero branch JB0024 grows by J0021 minus J0025. For example, JB0024
                    ' = 10, J0021 = 5 and J0025 = 2 give 13.
                    Dim 計_在職者24 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0024") + (LV1("tb2_J0021") - LV1("tb2_J0025")), LV1SUB("tb1_JB0024"))

                    Dim 計_在職者25 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0025") + LV1("tb2_J0024"), LV1SUB("tb1_JB0025"))
                    Dim 計_在職者26 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0026") + LV1("tb2_J0028"), LV1SUB("tb1_JB0026"))
                    Dim 計_在職者28 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0028") + LV1("tb2_J0038"), LV1SUB("tb1_JB0028"))

                    ' Columns 43 to 48 and 53 to 58 draw on the same six sources (J0048, J0049,
                    ' J0047, J0058, J0059, J0057) under opposite tests. Each source value
                    ' therefore lands in exactly one of the two groups.
                    Dim 全額無給職員43 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0043") + LV1("tb2_J0048"), LV1SUB("tb1_JB0043"))
                    Dim 全額無給職員44 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0044") + LV1("tb2_J0049"), LV1SUB("tb1_JB0044"))
                    Dim 全額無給職員45 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0045") + LV1("tb2_J0047"), LV1SUB("tb1_JB0045"))
                    Dim 全額無給職員46 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0046") + LV1("tb2_J0058"), LV1SUB("tb1_JB0046"))
                    Dim 全額無給職員47 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0047") + LV1("tb2_J0059"), LV1SUB("tb1_JB0047"))
                    Dim 全額無給職員48 As Decimal = IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0048") + LV1("tb2_J0057"), LV1SUB("tb1_JB0048"))

                    ' J0039 and J0037 are added only in the nonzero branch. In the other branch 51
                    ' and 52 keep their stored values.
                    Dim 部分休業51 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0051") + LV1("tb2_J0039"), LV1SUB("tb1_JB0051"))
                    Dim 部分休業52 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0052") + LV1("tb2_J0037"), LV1SUB("tb1_JB0052"))

                    Dim 部分無給職員53 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0053") + LV1("tb2_J0048"), LV1SUB("tb1_JB0053"))
                    Dim 部分無給職員54 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0054") + LV1("tb2_J0049"), LV1SUB("tb1_JB0054"))
                    Dim 部分無給職員55 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0055") + LV1("tb2_J0047"), LV1SUB("tb1_JB0055"))
                    Dim 部分無給職員56 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0056") + LV1("tb2_J0058"), LV1SUB("tb1_JB0056"))
                    Dim 部分無給職員57 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0057") + LV1("tb2_J0059"), LV1SUB("tb1_JB0057"))
                    Dim 部分無給職員58 As Decimal = IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0058") + LV1("tb2_J0057"), LV1SUB("tb1_JB0058"))

                    ' These subtotals feed JB0071 to JB0073 and, together with SUB1 to SUB3, the
                    ' grand totals JB0091 to JB0093.
                    Dim 小計_全額71 As Decimal = 全額_部分11 + 全額無給職員43 + 全額無給職員46

                    Dim 小計_全額72 As Decimal = 全額_部分12 + 全額無給職員44 + 全額無給職員47

                    Dim 小計_全額73 As Decimal = 全額_部分13 + 全額無給職員45 + 全額無給職員48

                    ' SUB1 to SUB3 hold the same sums later written to JB0081 to JB0083. 計_在職者24
                    ' and 計_在職者25 are not part of any of them.
                    Dim SUB1 As Decimal = 計_部分21 + 計_在職者26 + 計_在職者28 + 部分無給職員53 + 部分無給職員56
                    Dim SUB2 As Decimal = 計_部分22 + 部分休業51 + 部分無給職員54 + 部分無給職員57
                    Dim SUB3 As Decimal = 計_部分23 + 部分休業52 + 部分無給職員55 + 部分無給職員58

                    ' The assignments for the accumulated columns repeat the IIf expressions
                    ' instead of using the locals, and both give the same numbers. A change to one
                    ' formula has to be made in both places, or the stored columns and the totals
                    ' will disagree.
                    SQL = "UPDATE JB06011 SET "
                    SQL += " JB0011 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0011") + LV1("tb2_J0018"), LV1SUB("tb1_JB0011"))
                    SQL += ",JB0012 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0012") + LV1("tb2_J0019"), LV1SUB("tb1_JB0012"))
                    SQL += ",JB0013 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0013") + LV1("tb2_J0017"), LV1SUB("tb1_JB0013"))
                    SQL += ",JB0021 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0021") + LV1("tb2_J0018"), LV1SUB("tb1_JB0021"))
                    SQL += ",JB0022 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0022") + LV1("tb2_J0019"), LV1SUB("tb1_JB0022"))
                    SQL += ",JB0023 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0023") + LV1("tb2_J0017"), LV1SUB("tb1_JB0023"))
                    SQL += ",JB0024 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0024") + (LV1("tb2_J0021") - LV1("tb2_J0025")), LV1SUB("tb1_JB0024"))
                    SQL += ",JB0025 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0025") + LV1("tb2_J0024"), LV1SUB("tb1_JB0025"))
                    SQL += ",JB0026 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0026") + LV1("tb2_J0028"), LV1SUB("tb1_JB0026"))
                    SQL += ",JB0028 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0028") + LV1("tb2_J0038"), LV1SUB("tb1_JB0028"))
                    ' JB0031 to JB0033 combine both branches. For example, 全額_部分11 = 7 and 計_部分21
                    ' = 2 give JB0031 = 9.
                    SQL += ",JB0031 =  " & 全額_部分11 + 計_部分21
                    SQL += ",JB0032 =  " & 全額_部分12 + 計_部分22
                    SQL += ",JB0033 =  " & 全額_部分13 + 計_部分23
                    ' JB0034, JB0035, JB0036 and JB0038 copy the accumulated values of columns 24,
                    ' 25, 26 and 28.
                    SQL += ",JB0034 =  " & 計_在職者24
                    SQL += ",JB0035 =  " & 計_在職者25
                    SQL += ",JB0036 =  " & 計_在職者26
                    SQL += ",JB0038 =  " & 計_在職者28
                    SQL += ",JB0043 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0043") + LV1("tb2_J0048"), LV1SUB("tb1_JB0043"))
                    SQL += ",JB0044 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0044") + LV1("tb2_J0049"), LV1SUB("tb1_JB0044"))
                    SQL += ",JB0045 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0045") + LV1("tb2_J0047"), LV1SUB("tb1_JB0045"))
                    SQL += ",JB0046 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0046") + LV1("tb2_J0058"), LV1SUB("tb1_JB0046"))
                    SQL += ",JB0047 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0047") + LV1("tb2_J0059"), LV1SUB("tb1_JB0047"))
                    SQL += ",JB0048 =  " & IIf(辞令_離職_産休 = 0, LV1SUB("tb1_JB0048") + LV1("tb2_J0057"), LV1SUB("tb1_JB0048"))
                    SQL += ",JB0051 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0051") + LV1("tb2_J0039"), LV1SUB("tb1_JB0051"))
                    SQL += ",JB0052 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0052") + LV1("tb2_J0037"), LV1SUB("tb1_JB0052"))
                    SQL += ",JB0053 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0053") + LV1("tb2_J0048"), LV1SUB("tb1_JB0053"))
                    SQL += ",JB0054 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0054") + LV1("tb2_J0049"), LV1SUB("tb1_JB0054"))
                    SQL += ",JB0055 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0055") + LV1("tb2_J0047"), LV1SUB("tb1_JB0055"))
                    SQL += ",JB0056 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0056") + LV1("tb2_J0058"), LV1SUB("tb1_JB0056"))
                    SQL += ",JB0057 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0057") + LV1("tb2_J0059"), LV1SUB("tb1_JB0057"))
                    SQL += ",JB0058 =  " & IIf(辞令_離職_産休 <> 0, LV1SUB("tb1_JB0058") + LV1("tb2_J0057"), LV1SUB("tb1_JB0058"))
                    ' JB0061 and JB0062 mirror the accumulated JB0051 and JB0052.
                    SQL += ",JB0061 =  " & 部分休業51
                    SQL += ",JB0062 =  " & 部分休業52
                    ' Each of JB0063 to JB0068 adds a 全額 column to its 部分 counterpart, for example
                    ' 43 + 53.
                    SQL += ",JB0063 =  " & 全額無給職員43 + 部分無給職員53
                    SQL += ",JB0064 =  " & 全額無給職員44 + 部分無給職員54
                    SQL += ",JB0065 =  " & 全額無給職員45 + 部分無給職員55
                    SQL += ",JB0066 =  " & 全額無給職員46 + 部分無給職員56
                    SQL += ",JB0067 =  " & 全額無給職員47 + 部分無給職員57
                    SQL += ",JB0068 =  " & 全額無給職員48 + 部分無給職員58
                    ' These expressions match 小計_全額71 to 小計_全額73.
                    SQL += ",JB0071 =  " & 全額_部分11 + 全額無給職員43 + 全額無給職員46
                    SQL += ",JB0072 =  " & 全額_部分12 + 全額無給職員44 + 全額無給職員47
                    SQL += ",JB0073 =  " & 全額_部分13 + 全額無給職員45 + 全額無給職員48
                    ' These expressions match SUB1 to SUB3.
                    SQL += ",JB0081 =  " & 計_部分21 + 計_在職者26 + 計_在職者28 + 部分無給職員53 + 部分無給職員56
                    SQL += ",JB0082 =  " & 計_部分22 + 部分休業51 + 部分無給職員54 + 部分無給職員57
                    SQL += ",JB0083 =  " & 計_部分23 + 部分休業52 + 部分無給職員55 + 部分無給職員58
                    ' The grand total adds the two subtotals. For example, 小計_全額71 = 10 and SUB1 =
                    ' 6 give JB0091 = 16.
                    SQL += ",JB0091 =  " & 小計_全額71 + SUB1
                    SQL += ",JB0092 =  " & 小計_全額72 + SUB2
                    SQL += ",JB0093 =  " & 小計_全額73 + SUB3

                    ' The UPDATE targets the same PKSEQ that was read, so the next pass for this
                    ' summary row starts from these values.
                    SQL += " where PKSEQ = " & LV1("tb1_PKSEQ") & ";"

                    ' The write completes before the outer reader advances, which the re-read on
                    ' the next pass depends on.
                    db.ExecuteSql(SQL)

                    ' The per-pair reader is released before the next pass assigns a new one to
                    ' LV1SUB.
                    LV1SUB.Dispose()

                Loop

            End If

            RTN = True '復帰データ設定

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception.
            Throw New System.Exception("JB61集2 " & ex.Message, ex)

        Finally

            ' Runs on success and on failure, so a reader left open by an exception partway
            ' through a pass is still released.
            If LV1SUB IsNot Nothing Then
                LV1SUB.Dispose()
            End If

            If LV1 IsNot Nothing Then
                LV1.Dispose()
            End If

        End Try

        Return RTN

    End Function

End Class
