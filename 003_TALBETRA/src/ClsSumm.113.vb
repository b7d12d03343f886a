' Adds figures from JISY08A and JISY08B rows into JB06012 rows whose HCD is 888, then recomputes
' that row's dependent totals. One join query pairs each target row, matched on the current gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with every JISY08A/JISY08B row of the same NENDO and TCD whose shared HCD
' lies in 300–887 and whose 報告マスタ J_ADD is 1. For each pair the target row is re-read by PKSEQ.
' The pair's figures go into one of two column groups, chosen by whether the two J0021 values sum
' to zero, and the row is written back with an UPDATE. The same target row can be hit once per
' pair, so reading it fresh on each pass lets each addition build on what earlier passes wrote.
Imports System.Data.Odbc
Imports System.Web
Imports System.Configuration.ConfigurationManager
Imports System.Web.HttpContext
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every matched pair has been applied, including when the join finds
    ''' nothing; any failure is rethrown instead of producing a result.
    ''' </summary>
    Public Function JB62集85() As Boolean
        Dim MySqlstr As String
        Dim SqlWhere As String
        Dim MyDset As OdbcDataReader = Nothing
        Dim MyDset2 As OdbcDataReader = Nothing

        ' The result stays False until the loop finishes without an exception.
        JB62集85 = False
        ' Only PKSEQ is taken from tb1 here; the target row's own figures are read separately on
        ' each pass so they reflect earlier updates.
        MySqlstr = "select "
        MySqlstr = MySqlstr & " tb1.PKSEQ" & " as tb1_PKSEQ"
        MySqlstr = MySqlstr & ",tb2.J0021" & " as tb2_J0021"
        MySqlstr = MySqlstr & ",tb2.J0148" & " as tb2_J0148"
        MySqlstr = MySqlstr & ",tb2.J0149" & " as tb2_J0149"
        MySqlstr = MySqlstr & ",tb2.J0147" & " as tb2_J0147"
        MySqlstr = MySqlstr & ",tb2.J0138" & " as tb2_J0138"
        MySqlstr = MySqlstr & ",tb2.J0178" & " as tb2_J0178"
        MySqlstr = MySqlstr & ",tb2.J0179" & " as tb2_J0179"
        MySqlstr = MySqlstr & ",tb2.J0177" & " as tb2_J0177"
        MySqlstr = MySqlstr & ",tb2.J0168" & " as tb2_J0168"
        MySqlstr = MySqlstr & ",tb3.J0021" & " as tb3_J0021"
        MySqlstr = MySqlstr & ",tb3.J0148" & " as tb3_J0148"
        MySqlstr = MySqlstr & ",tb3.J0149" & " as tb3_J0149"
        MySqlstr = MySqlstr & ",tb3.J0147" & " as tb3_J0147"
        MySqlstr = MySqlstr & ",tb3.J0138" & " as tb3_J0138"
        MySqlstr = MySqlstr & ",tb3.J0178" & " as tb3_J0178"
        MySqlstr = MySqlstr & ",tb3.J0179" & " as tb3_J0179"
        MySqlstr = MySqlstr & ",tb3.J0177" & " as tb3_J0177"
        MySqlstr = MySqlstr & ",tb3.J0168" & " as tb3_J0168"
        ' Both inner joins require a JISY08A row and a JISY08B row for the same NENDO and TCD; a
        ' pair missing either side is skipped.
        MySqlstr = MySqlstr & " from JB06012 as tb1"
        MySqlstr = MySqlstr & " inner join JISY08A as tb2 on tb1.NENDO " & "= " & " tb2.NENDO and tb1.TCD " & "= " & " tb2.TCD"
        MySqlstr = MySqlstr & " inner join JISY08B as tb3 on tb1.NENDO " & "= " & " tb3.NENDO and tb1.TCD " & "= " & " tb3.TCD"

        SqlWhere = "  where"
        ' NENDO is compared as a quoted string, while TCD on the next line is compared unquoted as
        ' a number.
        SqlWhere = SqlWhere & " tb1.NENDO" & " = " & " '" & gﾈﾝﾄﾞ & "' "
        SqlWhere = SqlWhere & " and " & " tb1.TCD" & " = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' HCD 888 picks the row that receives the sums; the source rows come from the range
        ' 300–887 below.
        SqlWhere = SqlWhere & "and " & " tb1.HCD" & " = " & "888" & " "
        SqlWhere = SqlWhere & "and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and "
        SqlWhere = SqlWhere & " " & "tb1.NENDO = tb3.NENDO " & " and " & " tb1.TCD = tb3.TCD " & " and "
        ' Both ends are inclusive, and requiring tb2.HCD = tb3.HCD pairs the two source tables on
        ' the same HCD.
        SqlWhere = SqlWhere & " " & "tb2.HCD between 300 and 887 " & " and " & " tb2.HCD = tb3.HCD "
        ' The scalar subquery must yield exactly 1 for the pair's TCD and HCD; a missing 報告マスタ row
        ' gives NULL and the pair is excluded.
        SqlWhere = SqlWhere & " and " & "  (select J_ADD from 報告マスタ where  TCD = tb2.TCD " & " and " & " HCD = tb2.HCD)  = 1"

        MySqlstr = MySqlstr & SqlWhere

        Try
            MyDset = db.ExecuteSql2(MySqlstr)

            ' With no rows the loop is skipped and the function still reports True.
            If MyDset.HasRows = True Then
                While MyDset.Read
                    ' MySqlstr is reused for the per-pass re-read, because the first query's text
                    ' is no longer needed once its reader is open.
                    MySqlstr = "select "
                    MySqlstr = MySqlstr & " tb1.NENDO" & " as tb1_NENDO"
                    MySqlstr = MySqlstr & ",tb1.TCD" & " as tb1_TCD"
                    MySqlstr = MySqlstr & ",tb1.HCD" & " as tb1_HCD"
                    MySqlstr = MySqlstr & ",tb1.DIV" & " as tb1_DIV"
                    MySqlstr = MySqlstr & ",tb1.CHKKEY" & " as tb1_CHKKEY"
                    MySqlstr = MySqlstr & ",tb1.JB0014" & " as tb1_JB0014"
                    MySqlstr = MySqlstr & ",tb1.JB0015" & " as tb1_JB0015"
                    MySqlstr = MySqlstr & ",tb1.JB0016" & " as tb1_JB0016"
                    MySqlstr = MySqlstr & ",tb1.JB0017" & " as tb1_JB0017"
                    MySqlstr = MySqlstr & ",tb1.JB0018" & " as tb1_JB0018"
                    MySqlstr = MySqlstr & ",tb1.JB0021" & " as tb1_JB0021"
                    MySqlstr = MySqlstr & ",tb1.JB0022" & " as tb1_JB0022"
                    MySqlstr = MySqlstr & ",tb1.JB0024" & " as tb1_JB0024"
                    MySqlstr = MySqlstr & ",tb1.JB0025" & " as tb1_JB0025"
                    MySqlstr = MySqlstr & ",tb1.JB0026" & " as tb1_JB0026"
                    MySqlstr = MySqlstr & ",tb1.JB0027" & " as tb1_JB0027"
                    MySqlstr = MySqlstr & ",tb1.JB0028" & " as tb1_JB0028"
                    MySqlstr = MySqlstr & ",tb1.JB0031" & " as tb1_JB0031"
                    MySqlstr = MySqlstr & ",tb1.JB0032" & " as tb1_JB0032"
                    MySqlstr = MySqlstr & ",tb1.JB0034" & " as tb1_JB0034"
                    MySqlstr = MySqlstr & ",tb1.JB0035" & " as tb1_JB0035"
                    MySqlstr = MySqlstr & ",tb1.JB0036" & " as tb1_JB0036"
                    MySqlstr = MySqlstr & ",tb1.JB0037" & " as tb1_JB0037"
                    MySqlstr = MySqlstr & ",tb1.JB0038" & " as tb1_JB0038"
                    MySqlstr = MySqlstr & ",tb1.JB0041" & " as tb1_JB0041"
                    MySqlstr = MySqlstr & ",tb1.JB0051" & " as tb1_JB0051"
                    MySqlstr = MySqlstr & ",tb1.JB0061" & " as tb1_JB0061"
                    MySqlstr = MySqlstr & ",tb1.JB0073" & " as tb1_JB0073"
                    MySqlstr = MySqlstr & ",tb1.JB0074" & " as tb1_JB0074"
                    MySqlstr = MySqlstr & ",tb1.JB0075" & " as tb1_JB0075"
                    MySqlstr = MySqlstr & ",tb1.JB0076" & " as tb1_JB0076"
                    MySqlstr = MySqlstr & ",tb1.JB0077" & " as tb1_JB0077"
                    MySqlstr = MySqlstr & ",tb1.JB0078" & " as tb1_JB0078"
                    MySqlstr = MySqlstr & ",tb1.JB0081" & " as tb1_JB0081"
                    MySqlstr = MySqlstr & ",tb1.JB0083" & " as tb1_JB0083"
                    MySqlstr = MySqlstr & ",tb1.JB0084" & " as tb1_JB0084"
                    MySqlstr = MySqlstr & ",tb1.JB0085" & " as tb1_JB0085"
                    MySqlstr = MySqlstr & ",tb1.JB0086" & " as tb1_JB0086"
                    MySqlstr = MySqlstr & ",tb1.JB0087" & " as tb1_JB0087"
                    MySqlstr = MySqlstr & ",tb1.JB0088" & " as tb1_JB0088"
                    MySqlstr = MySqlstr & ",tb1.JB0091" & " as tb1_JB0091"
                    MySqlstr = MySqlstr & ",tb1.JB0093" & " as tb1_JB0093"
                    MySqlstr = MySqlstr & ",tb1.JB0094" & " as tb1_JB0094"
                    MySqlstr = MySqlstr & ",tb1.JB0095" & " as tb1_JB0095"
                    MySqlstr = MySqlstr & ",tb1.JB0096" & " as tb1_JB0096"
                    MySqlstr = MySqlstr & ",tb1.JB0097" & " as tb1_JB0097"
                    MySqlstr = MySqlstr & ",tb1.JB0098" & " as tb1_JB0098"
                    MySqlstr = MySqlstr & " from JB06012 as tb1"
                    ' PKSEQ identifies the one target row. Reading it again here picks up values
                    ' written by the UPDATE of the previous pass.
                    MySqlstr += " where PKSEQ = " & MyDset("tb1_PKSEQ") & ";"

                    MyDset2 = db.ExecuteSql2(MySqlstr)
                    MyDset2.Read()

                    Dim wk金額 As Decimal
                    ' This sum decides the branch for every IIf below. For example, J0021 values
                    ' of 0 and 0 give 0, so the first group (JB0014–16, JB0073–75) is added to.
                    ' Values of 5 and 0 give 5, so the second group (JB0022, JB0024–26, JB0081,
                    ' JB0083–85) is added to instead.
                    wk金額 = MyDset("tb2_J0021") + MyDset("tb3_J0021")

                    Dim WA1 As Decimal
                    Dim WA2 As Decimal
                    Dim WA3 As Decimal
                    Dim WA4 As Decimal
                    Dim WA5 As Decimal
                    Dim WA6 As Decimal
                    Dim WA7 As Decimal
                    Dim WA8 As Decimal
                    Dim WA9 As Decimal
                    Dim WA10 As Decimal
                    Dim WA12 As Decimal
                    Dim WA13 As Decimal
                    Dim WA14 As Decimal
                    Dim WA15 As Decimal
                    Dim WA17 As Decimal
                    Dim WA18 As Decimal
                    Dim WA19 As Decimal
                    Dim WA20 As Decimal
                    Dim WA21 As Decimal
                    Dim WA22 As Decimal
                    Dim WA23 As Decimal
                    Dim WA24 As Decimal
                    Dim WA25 As Decimal
                    Dim WA26 As Decimal
                    Dim WA27 As Decimal
                    Dim WA28 As Decimal
                    Dim WA29 As Decimal

                    ' IIf evaluates both branches, so both sums are computed whichever one is
                    ' kept. For example, with wk金額 = 0, JB0014 = 10, and J0148 values of 3 and 2,
                    ' WA1 becomes 15.
                    WA1 = IIf(wk金額 = 0, MyDset2("tb1_JB0014") + MyDset("tb2_J0148") + MyDset("tb3_J0148"), MyDset2("tb1_JB0014"))
                    WA2 = IIf(wk金額 = 0, MyDset2("tb1_JB0015") + MyDset("tb2_J0149") + MyDset("tb3_J0149"), MyDset2("tb1_JB0015"))
                    WA3 = IIf(wk金額 = 0, MyDset2("tb1_JB0016") + MyDset("tb2_J0147") + MyDset("tb3_J0147"), MyDset2("tb1_JB0016"))
                    ' Duplicates are kept under separate names so that the totals below read as
                    ' sums of matching WA terms.
                    WA4 = WA1    '17
                    WA5 = WA2    '18
                    WA6 = MyDset2("tb1_JB0021")    'JB0021
                    ' This is the opposite test to WA1–WA3: a nonzero wk金額 adds J0138 and the
                    ' J0148/J0149/J0147 figures into the second group instead.
                    WA7 = IIf(wk金額 <> 0, MyDset2("tb1_JB0022") + MyDset("tb2_J0138") + MyDset("tb3_J0138"), MyDset2("tb1_JB0022"))    'JB0022
                    WA8 = IIf(wk金額 <> 0, MyDset2("tb1_JB0024") + MyDset("tb2_J0148") + MyDset("tb3_J0148"), MyDset2("tb1_JB0024"))    'JB0024
                    WA9 = IIf(wk金額 <> 0, MyDset2("tb1_JB0025") + MyDset("tb2_J0149") + MyDset("tb3_J0149"), MyDset2("tb1_JB0025"))    'JB0025
                    WA10 = IIf(wk金額 <> 0, MyDset2("tb1_JB0026") + MyDset("tb2_J0147") + MyDset("tb3_J0147"), MyDset2("tb1_JB0026"))    'JB0026
                    ' For example, WA7 = 4 and WA8 = 6 give WA12 = 10, which is later written to
                    ' JB0027 and folded into JB0037.
                    WA12 = WA7 + WA8    'JB0027
                    WA13 = WA9    'JB0028
                    WA14 = WA3    'JB0041
                    WA15 = WA10    'JB0051
                    ' The same zero/nonzero split is repeated for the J0178/J0179/J0177 and J0168
                    ' figures in the JB007x/JB008x block.
                    WA17 = IIf(wk金額 = 0, MyDset2("tb1_JB0073") + MyDset("tb2_J0178") + MyDset("tb3_J0178"), MyDset2("tb1_JB0073"))    'JB0073
                    WA18 = IIf(wk金額 = 0, MyDset2("tb1_JB0074") + MyDset("tb2_J0179") + MyDset("tb3_J0179"), MyDset2("tb1_JB0074"))    'JB0074
                    WA19 = IIf(wk金額 = 0, MyDset2("tb1_JB0075") + MyDset("tb2_J0177") + MyDset("tb3_J0177"), MyDset2("tb1_JB0075"))    'JB0075
                    WA20 = WA17    'JB0076
                    WA21 = WA18    'JB0077
                    WA22 = WA19    'JB0078
                    WA23 = IIf(wk金額 <> 0, MyDset2("tb1_JB0081") + MyDset("tb2_J0168") + MyDset("tb3_J0168"), MyDset2("tb1_JB0081"))    'JB0081
                    WA24 = IIf(wk金額 <> 0, MyDset2("tb1_JB0083") + MyDset("tb2_J0178") + MyDset("tb3_J0178"), MyDset2("tb1_JB0083"))    'JB0083
                    WA25 = IIf(wk金額 <> 0, MyDset2("tb1_JB0084") + MyDset("tb2_J0179") + MyDset("tb3_J0179"), MyDset2("tb1_JB0084"))    'JB0084
                    WA26 = IIf(wk金額 <> 0, MyDset2("tb1_JB0085") + MyDset("tb2_J0177") + MyDset("tb3_J0177"), MyDset2("tb1_JB0085"))    'JB0085
                    ' This mirrors WA12: the JB0081 and JB0083 values combine into the JB0086
                    ' total.
                    WA27 = WA23 + WA24    'JB0086
                    WA28 = WA25    'JB0087
                    WA29 = WA26    'JB0088

                    'UPDATE文
                    Dim MySqlstr2 As String
                    ' The UPDATE rewrites the base columns with the new sums and recomputes every
                    ' dependent total from them. Any dependent column therefore always matches its
                    ' base columns after each pass.
                    MySqlstr2 = "UPDATE JB06012 SET "

                    MySqlstr2 += " JB0014 = " & " " _
                & IIf(wk金額 = 0, MyDset2("tb1_JB0014") + MyDset("tb2_J0148") + MyDset("tb3_J0148"), MyDset2("tb1_JB0014"))
                    MySqlstr2 += ",JB0015 = " & " " _
                & IIf(wk金額 = 0, MyDset2("tb1_JB0015") + MyDset("tb2_J0149") + MyDset("tb3_J0149"), MyDset2("tb1_JB0015"))
                    MySqlstr2 += ",JB0016 = " & " " _
                & IIf(wk金額 = 0, MyDset2("tb1_JB0016") + MyDset("tb2_J0147") + MyDset("tb3_J0147"), MyDset2("tb1_JB0016"))
                    ' JB0017 and JB0018 copy the updated JB0014/JB0015 values rather than adding
                    ' to their own old values.
                    MySqlstr2 += ",JB0017 = " & " " & WA1   '17
                    MySqlstr2 += ",JB0018 = " & " " & WA2   '18
                    MySqlstr2 += ",JB0022 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0022") + MyDset("tb2_J0138") + MyDset("tb3_J0138"), MyDset2("tb1_JB0022"))   'JB0022
                    MySqlstr2 += ",JB0024 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0024") + MyDset("tb2_J0148") + MyDset("tb3_J0148"), MyDset2("tb1_JB0024"))   'JB0024
                    MySqlstr2 += ",JB0025 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0025") + MyDset("tb2_J0149") + MyDset("tb3_J0149"), MyDset2("tb1_JB0025"))   'JB0025
                    MySqlstr2 += ",JB0026 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0026") + MyDset("tb2_J0147") + MyDset("tb3_J0147"), MyDset2("tb1_JB0026"))   'JB0026
                    ' Continuing the example, JB0027 = 4 + 6 = 10.
                    MySqlstr2 += ",JB0027 = " & " " & WA7 + WA8   'JB0027
                    MySqlstr2 += ",JB0028 = " & " " & WA9   'JB0028
                    ' JB0021 itself is never changed, so JB0031 simply repeats its current value.
                    MySqlstr2 += ",JB0031 = " & " " & WA6   '31
                    MySqlstr2 += ",JB0032 = " & " " & WA7   '32
                    ' JB0034–36 each add a first-group column to the matching second-group column,
                    ' for example JB0014 + JB0024.
                    MySqlstr2 += ",JB0034 = " & " " & WA1 + WA8   '34
                    MySqlstr2 += ",JB0035 = " & " " & WA2 + WA9   '35
                    MySqlstr2 += ",JB0036 = " & " " & WA3 + WA10   '36
                    ' Expanded, JB0037 = JB0014 + JB0022 + JB0024. Continuing the example, 15 + 4
                    ' + 6 = 25.
                    MySqlstr2 += ",JB0037 = " & " " & WA4 + WA12   '37
                    MySqlstr2 += ",JB0038 = " & " " & WA5 + WA13   '38
                    MySqlstr2 += ",JB0041 = " & " " & WA3   '41
                    MySqlstr2 += ",JB0051 = " & " " & WA10   '51
                    ' This equals JB0016 + JB0026, the same value written to JB0036.
                    MySqlstr2 += ",JB0061 = " & " " & WA14 + WA15   '61
                    MySqlstr2 += ",JB0073 = " & " " _
                & IIf(wk金額 = 0, MyDset2("tb1_JB0073") + MyDset("tb2_J0178") + MyDset("tb3_J0178"), MyDset2("tb1_JB0073"))   'JB0073
                    MySqlstr2 += ",JB0074 = " & " " _
                & IIf(wk金額 = 0, MyDset2("tb1_JB0074") + MyDset("tb2_J0179") + MyDset("tb3_J0179"), MyDset2("tb1_JB0074"))   'JB0074
                    MySqlstr2 += ",JB0075 = " & " " _
                & IIf(wk金額 = 0, MyDset2("tb1_JB0075") + MyDset("tb2_J0177") + MyDset("tb3_J0177"), MyDset2("tb1_JB0075"))   'JB0075
                    ' JB0076–78 copy the updated JB0073–75, mirroring JB0017/JB0018 in the first
                    ' block.
                    MySqlstr2 += ",JB0076 = " & " " & WA17   '76
                    MySqlstr2 += ",JB0077 = " & " " & WA18   '77
                    MySqlstr2 += ",JB0078 = " & " " & WA19   '78
                    MySqlstr2 += ",JB0081 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0081") + MyDset("tb2_J0168") + MyDset("tb3_J0168"), MyDset2("tb1_JB0081"))   'JB0081
                    MySqlstr2 += ",JB0083 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0083") + MyDset("tb2_J0178") + MyDset("tb3_J0178"), MyDset2("tb1_JB0083"))   'JB0083
                    MySqlstr2 += ",JB0084 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0084") + MyDset("tb2_J0179") + MyDset("tb3_J0179"), MyDset2("tb1_JB0084"))   'JB0084
                    MySqlstr2 += ",JB0085 = " & " " _
                & IIf(wk金額 <> 0, MyDset2("tb1_JB0085") + MyDset("tb2_J0177") + MyDset("tb3_J0177"), MyDset2("tb1_JB0085"))   'JB0085
                    ' Same pattern as JB0027: JB0081 plus JB0083.
                    MySqlstr2 += ",JB0086 = " & " " & WA23 + WA24   '86
                    MySqlstr2 += ",JB0087 = " & " " & WA25   '87
                    MySqlstr2 += ",JB0088 = " & " " & WA26   '88
                    MySqlstr2 += ",JB0091 = " & " " & WA23   '91
                    ' JB0093–95 add each JB007x column to its JB008x counterpart, mirroring
                    ' JB0034–36.
                    MySqlstr2 += ",JB0093 = " & " " & WA17 + WA24   '93
                    MySqlstr2 += ",JB0094 = " & " " & WA18 + WA25   '94
                    MySqlstr2 += ",JB0095 = " & " " & WA19 + WA26   '95
                    ' Expanded, JB0096 = JB0073 + JB0081 + JB0083, mirroring JB0037.
                    MySqlstr2 += ",JB0096 = " & " " & WA20 + WA27   '96
                    MySqlstr2 += ",JB0097 = " & " " & WA21 + WA28   '97
                    MySqlstr2 += ",JB0098 = " & " " & WA22 + WA29   '98

                    ' The update targets the same PKSEQ that was re-read, so the next pass for
                    ' this row sees these values.
                    MySqlstr2 += " where PKSEQ = " & MyDset("tb1_PKSEQ") & ";"
                    db.ExecuteSql(MySqlstr2)

                    ' The reader is released on every pass before the next one is opened; the
                    ' Finally block covers any pass that fails partway.
                    MyDset2.Dispose()
                End While
            End If
            JB62集85 = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the function name is
            ' prefixed to its message.
            Throw New Exception("JB62集85 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw, and disposing a reader
            ' already closed inside the loop is harmless.
            If MyDset2 IsNot Nothing Then MyDset2.Dispose()
            If MyDset IsNot Nothing Then MyDset.Dispose()
        End Try
    End Function

End Class
