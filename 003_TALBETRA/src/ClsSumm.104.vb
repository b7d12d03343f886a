' Adds figures from JISY0812 rows into the JB06012 row whose HCD is 999, for the NENDO in gﾈﾝﾄﾞ
' and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. JB62集3 runs one join that yields that row's PKSEQ once for each
' qualifying JISY0812 row. For each result it re-reads the JB06012 row, adds that JISY0812 row's
' values to chosen columns, recomputes the derived totals and writes them all back. Because each
' pass reads what the previous pass wrote, the 999 row ends up holding the sum over all qualifying
' JISY0812 rows. The db object and both globals must be set before the method is called.
Option Strict Off
Option Explicit On

Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every joined row has been added in. Any failure is rethrown wrapped, so a
    ''' caller never receives False from this method.
    ''' </summary>
    Public Function JB62集3() As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rs2 As Odbc.OdbcDataReader = Nothing
        JB62集3 = False
        Dim sql As String
        Dim sql2 As String

        ' The outer query yields one row for each JISY0812 row with HCD 1 to 299 whose 報告マスタ entry
        ' has J_ADD = 1. Each row is paired with the PKSEQ of the JB06012 row having HCD 999 and
        ' carries only the JISY0812 values that get added.
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb2.J0021 as tb2_J0021"
        sql += ",tb2.J0148 as tb2_J0148"
        sql += ",tb2.J0149 as tb2_J0149"
        sql += ",tb2.J0147 as tb2_J0147"
        sql += ",tb2.J0138 as tb2_J0138"
        sql += ",tb2.J0178 as tb2_J0178"
        sql += ",tb2.J0179 as tb2_J0179"
        sql += ",tb2.J0177 as tb2_J0177"
        sql += ",tb2.J0168 as tb2_J0168"
        sql += " from JB06012 as tb1"
        sql += " inner join JISY0812 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' NENDO is embedded as a quoted string and TCD as a bare number. A JISY0812 row with no
        ' 報告マスタ entry makes the subquery yield NULL, so the comparison with 1 is not true and that
        ' row is skipped.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                " and  tb1.HCD = 999" & _
                " and  tb1.NENDO = tb2.NENDO " & _
                " and  tb1.TCD = tb2.TCD " & _
                " and  tb2.HCD between 001 and 299 " & _
                " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD " & _
                " and  HCD = tb2.HCD)  = 1"

        Try

            rs = db.ExecuteSql2(sql)

            ' With no matching rows nothing is updated, and the method still returns True.
            If rs.HasRows Then
                While rs.Read
                    ' The target row is read again on every pass rather than taken from the outer
                    ' query. Each addition therefore starts from the totals written by the
                    ' previous pass; using values read once would keep only the last JISY0812
                    ' row's contribution.
                    sql = "select "
                    sql += " tb1.NENDO as tb1_NENDO"
                    sql += ",tb1.TCD as tb1_TCD"
                    sql += ",tb1.HCD as tb1_HCD"
                    sql += ",tb1.DIV as tb1_DIV"
                    sql += ",tb1.CHKKEY as tb1_CHKKEY"
                    sql += ",tb1.JB0014 as tb1_JB0014"
                    sql += ",tb1.JB0015 as tb1_JB0015"
                    sql += ",tb1.JB0016 as tb1_JB0016"
                    sql += ",tb1.JB0017 as tb1_JB0017"
                    sql += ",tb1.JB0018 as tb1_JB0018"
                    sql += ",tb1.JB0021 as tb1_JB0021"
                    sql += ",tb1.JB0022 as tb1_JB0022"
                    sql += ",tb1.JB0024 as tb1_JB0024"
                    sql += ",tb1.JB0025 as tb1_JB0025"
                    sql += ",tb1.JB0026 as tb1_JB0026"
                    sql += ",tb1.JB0027 as tb1_JB0027"
                    sql += ",tb1.JB0028 as tb1_JB0028"
                    sql += ",tb1.JB0031 as tb1_JB0031"
                    sql += ",tb1.JB0032 as tb1_JB0032"
                    sql += ",tb1.JB0034 as tb1_JB0034"
                    sql += ",tb1.JB0035 as tb1_JB0035"
                    sql += ",tb1.JB0036 as tb1_JB0036"
                    sql += ",tb1.JB0037 as tb1_JB0037"
                    sql += ",tb1.JB0038 as tb1_JB0038"
                    sql += ",tb1.JB0041 as tb1_JB0041"
                    sql += ",tb1.JB0051 as tb1_JB0051"
                    sql += ",tb1.JB0061 as tb1_JB0061"
                    sql += ",tb1.JB0073 as tb1_JB0073"
                    sql += ",tb1.JB0074 as tb1_JB0074"
                    sql += ",tb1.JB0075 as tb1_JB0075"
                    sql += ",tb1.JB0076 as tb1_JB0076"
                    sql += ",tb1.JB0077 as tb1_JB0077"
                    sql += ",tb1.JB0078 as tb1_JB0078"
                    sql += ",tb1.JB0081 as tb1_JB0081"
                    sql += ",tb1.JB0083 as tb1_JB0083"
                    sql += ",tb1.JB0084 as tb1_JB0084"
                    sql += ",tb1.JB0085 as tb1_JB0085"
                    sql += ",tb1.JB0086 as tb1_JB0086"
                    sql += ",tb1.JB0087 as tb1_JB0087"
                    sql += ",tb1.JB0088 as tb1_JB0088"
                    sql += ",tb1.JB0091 as tb1_JB0091"
                    sql += ",tb1.JB0093 as tb1_JB0093"
                    sql += ",tb1.JB0094 as tb1_JB0094"
                    sql += ",tb1.JB0095 as tb1_JB0095"
                    sql += ",tb1.JB0096 as tb1_JB0096"
                    sql += ",tb1.JB0097 as tb1_JB0097"
                    sql += ",tb1.JB0098 as tb1_JB0098"
                    sql += " from JB06012 as tb1"
                    sql += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"

                    rs2 = db.ExecuteSql2(sql)
                    rs2.Read()

                    ' J0021 of the current JISY0812 row decides which column group receives its
                    ' values. Zero feeds JB0014–16 and JB0073–75; non-zero feeds JB0022,
                    ' JB0024–26, JB0081 and JB0083–85.
                    Dim wJ0021 As Decimal = rs.Item("tb2_J0021")

                    ' IIf evaluates both branches, so the sum is computed even when it is not
                    ' chosen. Example: J0021 = 0, JB0014 = 10 and J0148 = 3 give w14 = 13; with
                    ' J0021 = 5, w14 stays 10.
                    Dim w14 As Decimal = IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0014") + rs.Item("tb2_J0148"), _
                                rs2.Item("tb1_JB0014"))
                    Dim w15 As Decimal = IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0015") + rs.Item("tb2_J0149"), _
                                rs2.Item("tb1_JB0015"))
                    Dim w16 As Decimal = IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0016") + rs.Item("tb2_J0147"), _
                                rs2.Item("tb1_JB0016"))
                    ' JB0017 and JB0018 mirror w14 and w15, and JB0021 is carried through
                    ' unchanged into JB0031.
                    Dim w17 As Decimal = w14
                    Dim w18 As Decimal = w15
                    Dim w21 As Decimal = rs2.Item("tb1_JB0021")

                    ' J0148, J0149 and J0147 are used again here, so each of them lands in exactly
                    ' one of JB0014–16 or JB0024–26, depending on J0021. J0138 only ever reaches
                    ' JB0022.
                    Dim w22 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0022") + rs.Item("tb2_J0138"), _
                                rs2.Item("tb1_JB0022"))
                    Dim w24 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0024") + rs.Item("tb2_J0148"), _
                                rs2.Item("tb1_JB0024"))
                    Dim w25 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0025") + rs.Item("tb2_J0149"), _
                                rs2.Item("tb1_JB0025"))
                    Dim w26 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0026") + rs.Item("tb2_J0147"), _
                                rs2.Item("tb1_JB0026"))
                    ' w27 combines JB0022 and JB0024. For example, w22 = 4 and w24 = 6 give 10,
                    ' which is written to JB0027 and also flows into JB0037.
                    Dim w27 As Decimal = w22 + w24
                    Dim w28 As Decimal = w25
                    Dim w41 As Decimal = w16
                    Dim w51 As Decimal = w26

                    ' The second group follows the same zero/non-zero split. J0178, J0179 and
                    ' J0177 go to JB0073–75 when J0021 is zero, otherwise to JB0083–85, and J0168
                    ' only ever reaches JB0081.
                    Dim w73 As Decimal = IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0073") + rs.Item("tb2_J0178"), _
                                rs2.Item("tb1_JB0073"))
                    Dim w74 As Decimal = IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0074") + rs.Item("tb2_J0179"), _
                                rs2.Item("tb1_JB0074"))
                    Dim w75 As Decimal = IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0075") + rs.Item("tb2_J0177"), _
                                rs2.Item("tb1_JB0075"))
                    Dim w76 As Decimal = w73
                    Dim w77 As Decimal = w74
                    Dim w78 As Decimal = w75

                    Dim w81 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0081") + rs.Item("tb2_J0168"), _
                                rs2.Item("tb1_JB0081"))
                    Dim w83 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0083") + rs.Item("tb2_J0178"), _
                                rs2.Item("tb1_JB0083"))
                    Dim w84 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0084") + rs.Item("tb2_J0179"), _
                                rs2.Item("tb1_JB0084"))
                    Dim w85 As Decimal = IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0085") + rs.Item("tb2_J0177"), _
                                rs2.Item("tb1_JB0085"))
                    ' w86 mirrors w27 for the second group: JB0081 plus JB0083.
                    Dim w86 As Decimal = w81 + w83
                    Dim w87 As Decimal = w84
                    Dim w88 As Decimal = w85

                    ' The SET list repeats the IIf expressions instead of using the w variables.
                    ' Both yield the same values, so a change to one must be matched in the other
                    ' to keep the stored columns consistent with the derived totals.
                    sql2 = "UPDATE JB06012 SET "
                    sql2 += " JB0014 =  " & _
                            IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0014") + rs.Item("tb2_J0148"), _
                                rs2.Item("tb1_JB0014"))
                    sql2 += ",JB0015 =  " & _
                            IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0015") + rs.Item("tb2_J0149"), _
                                rs2.Item("tb1_JB0015"))
                    sql2 += ",JB0016 =  " & _
                            IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0016") + rs.Item("tb2_J0147"), _
                                rs2.Item("tb1_JB0016"))

                    sql2 += ",JB0017 =  " & w14
                    sql2 += ",JB0018 =  " & w15

                    sql2 += ",JB0022 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0022") + rs.Item("tb2_J0138"), _
                                rs2.Item("tb1_JB0022"))
                    sql2 += ",JB0024 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0024") + rs.Item("tb2_J0148"), _
                                rs2.Item("tb1_JB0024"))
                    sql2 += ",JB0025 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0025") + rs.Item("tb2_J0149"), _
                                rs2.Item("tb1_JB0025"))
                    sql2 += ",JB0026 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0026") + rs.Item("tb2_J0147"), _
                                rs2.Item("tb1_JB0026"))

                    ' & binds more loosely than +, so w22 + w24 is added numerically before the
                    ' result is appended as text.
                    sql2 += ",JB0027 =  " & w22 + w24
                    sql2 += ",JB0028 =  " & w25

                    sql2 += ",JB0031 =  " & w21
                    sql2 += ",JB0032 =  " & w22

                    ' JB0034–38 add each zero-group figure to its non-zero counterpart. For
                    ' example, w14 = 13 and w24 = 5 give JB0034 = 18.
                    sql2 += ",JB0034 =  " & w14 + w24
                    sql2 += ",JB0035 =  " & w15 + w25
                    sql2 += ",JB0036 =  " & w16 + w26
                    ' JB0037 expands to w14 + w22 + w24, and JB0038 to w15 + w25.
                    sql2 += ",JB0037 =  " & w17 + w27
                    sql2 += ",JB0038 =  " & w18 + w28

                    sql2 += ",JB0041 =  " & w16
                    sql2 += ",JB0051 =  " & w26
                    ' JB0061 always equals JB0036, because w41 and w51 are copies of w16 and w26.
                    sql2 += ",JB0061 =  " & w41 + w51

                    sql2 += ",JB0073 =  " & _
                            IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0073") + rs.Item("tb2_J0178"), _
                                rs2.Item("tb1_JB0073"))
                    sql2 += ",JB0074 =  " & _
                             IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0074") + rs.Item("tb2_J0179"), _
                                rs2.Item("tb1_JB0074"))
                    sql2 += ",JB0075 =  " & _
                            IIf(wJ0021 = 0, _
                                rs2.Item("tb1_JB0075") + rs.Item("tb2_J0177"), _
                                rs2.Item("tb1_JB0075"))

                    ' JB0076–78 copy the updated JB0073–75.
                    sql2 += ",JB0076 =  " & w73
                    sql2 += ",JB0077 =  " & w74
                    sql2 += ",JB0078 =  " & w75

                    sql2 += ",JB0081 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0081") + rs.Item("tb2_J0168"), _
                                rs2.Item("tb1_JB0081"))
                    sql2 += ",JB0083 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0083") + rs.Item("tb2_J0178"), _
                                rs2.Item("tb1_JB0083"))
                    sql2 += ",JB0084 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0084") + rs.Item("tb2_J0179"), _
                                rs2.Item("tb1_JB0084"))
                    sql2 += ",JB0085 =  " & _
                            IIf(wJ0021 <> 0, _
                                rs2.Item("tb1_JB0085") + rs.Item("tb2_J0177"), _
                                rs2.Item("tb1_JB0085"))

                    sql2 += ",JB0086 =  " & w81 + w83
                    sql2 += ",JB0087 =  " & w84
                    sql2 += ",JB0088 =  " & w85

                    ' JB0091 repeats JB0081.
                    sql2 += ",JB0091 =  " & w81

                    ' JB0093–95 pair each zero-group column with its non-zero counterpart, as
                    ' JB0034–36 do for the first group.
                    sql2 += ",JB0093 =  " & w73 + w83
                    sql2 += ",JB0094 =  " & w74 + w84
                    sql2 += ",JB0095 =  " & w75 + w85

                    ' JB0096 expands to w73 + w81 + w83, JB0097 to w74 + w84, and JB0098 to w75 +
                    ' w85.
                    sql2 += ",JB0096 =  " & w76 + w86
                    sql2 += ",JB0097 =  " & w77 + w87
                    sql2 += ",JB0098 =  " & w78 + w88

                    ' The update targets the PKSEQ that was just re-read, so the next pass for
                    ' this PKSEQ sees these totals.
                    sql2 += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql2)

                    ' Each per-row reader is closed before the next pass. Finally disposes it
                    ' again, which covers a pass that fails before this line.
                    rs2.Dispose()

                End While

            End If
            JB62集3 = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JB62集3 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, releasing whichever readers were opened.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then rs.Dispose()
        End Try
    End Function

End Class
