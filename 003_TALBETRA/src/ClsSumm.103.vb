' Folds per-item figures from JISY081 into the JB06012 summary row whose HCD is 999, for the year
' in gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The outer query returns that summary row's PKSEQ
' once for every JISY081 row with HCD 1 to 299 whose 報告マスタ entry has J_ADD = 1, so the same PKSEQ
' repeats. For each of those rows the method re-reads the summary row by PKSEQ and adds the item's
' amounts to one column group, chosen by J0021. It then recomputes the dependent total columns and
' writes the whole row back. Each pass starts from the values the previous pass wrote, so the
' summary ends up holding the running sum over all qualifying items.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSumm


    '所定額
    Public Function JB62集2() As Boolean

        ' rs walks the outer join, while rs1 is opened anew for each outer row and only holds the
        ' single JB06012 row being updated.
        Dim rs As OdbcDataReader = Nothing
        Dim rs1 As OdbcDataReader = Nothing
        ' Becomes True only when the loop finishes; any failure is rethrown, so a caller never
        ' actually receives False.
        Dim rtn As Boolean = False
        Dim SQL As String

        ' Only PKSEQ is taken from JB06012 here. The JB06012 amounts are read later, one pass at a
        ' time, so that they include earlier updates made in the same run.
        SQL = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        ' J0021 picks which column group receives the item. The other J01xx columns are the item's
        ' amounts, and each one is added into one of two JB06012 columns depending on that choice.
        SQL += ",tb2.J0021 as tb2_J0021"
        SQL += ",tb2.J0148 as tb2_J0148"
        SQL += ",tb2.J0149 as tb2_J0149"
        SQL += ",tb2.J0147 as tb2_J0147"
        SQL += ",tb2.J0134 as tb2_J0134"
        SQL += ",tb2.J0138 as tb2_J0138"
        SQL += ",tb2.J0178 as tb2_J0178"
        SQL += ",tb2.J0179 as tb2_J0179"
        SQL += ",tb2.J0177 as tb2_J0177"
        SQL += ",tb2.J0168 as tb2_J0168"
        SQL += " from JB06012 as tb1"
        ' Joining on NENDO and TCD alone pairs the single HCD 999 row with every JISY081 row of
        ' that year and TCD. The HCD range and the J_ADD filter below narrow these to the items to
        ' add.
        SQL += " inner join JISY081 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"

        ' The scalar subquery needs one 報告マスタ row per TCD and HCD. With none, the comparison is
        ' not true and the item is skipped; with more than one, the query fails.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
               " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999" & _
               " and  tb1.NENDO = tb2.NENDO " & _
               " and  tb1.TCD = tb2.TCD " & _
               " and  tb2.HCD between 001 and 299 " & _
               " and   (select J_ADD from 報告マスタ where " & _
               " TCD = tb2.TCD " & _
               " and  HCD = tb2.HCD) " & _
               " = 1"


        ' An exception partway through does not undo the UPDATEs of earlier passes, since nothing
        ' in this method rolls them back.
        Try
            rs = db.ExecuteSql2(SQL)

            ' With no qualifying items, nothing is updated and the method still returns True.
            If rs.HasRows Then

                Do Until rs.Read = False


                    ' The row is fetched again on each pass instead of being taken from the outer
                    ' join. This way the UPDATE made by the previous pass for the same PKSEQ is
                    ' visible before the next item is added.
                    SQL = "select "

                    SQL += " tb1.NENDO as tb1_NENDO"
                    SQL += ",tb1.TCD as tb1_TCD"
                    SQL += ",tb1.HCD as tb1_HCD"
                    SQL += ",tb1.DIV as tb1_DIV"
                    SQL += ",tb1.CHKKEY as tb1_CHKKEY"

                    SQL += ",tb1.JB0014 as tb1_JB0014"
                    SQL += ",tb1.JB0015 as tb1_JB0015"
                    SQL += ",tb1.JB0016 as tb1_JB0016"
                    SQL += ",tb1.JB0017 as tb1_JB0017"
                    SQL += ",tb1.JB0018 as tb1_JB0018"
                    SQL += ",tb1.JB0021 as tb1_JB0021"
                    SQL += ",tb1.JB0022 as tb1_JB0022"
                    SQL += ",tb1.JB0024 as tb1_JB0024"
                    SQL += ",tb1.JB0025 as tb1_JB0025"
                    SQL += ",tb1.JB0026 as tb1_JB0026"
                    SQL += ",tb1.JB0027 as tb1_JB0027"
                    SQL += ",tb1.JB0028 as tb1_JB0028"
                    SQL += ",tb1.JB0031 as tb1_JB0031"
                    SQL += ",tb1.JB0032 as tb1_JB0032"
                    SQL += ",tb1.JB0034 as tb1_JB0034"
                    SQL += ",tb1.JB0035 as tb1_JB0035"
                    SQL += ",tb1.JB0036 as tb1_JB0036"
                    SQL += ",tb1.JB0037 as tb1_JB0037"
                    SQL += ",tb1.JB0038 as tb1_JB0038"
                    SQL += ",tb1.JB0041 as tb1_JB0041"
                    SQL += ",tb1.JB0051 as tb1_JB0051"
                    SQL += ",tb1.JB0061 as tb1_JB0061"
                    SQL += ",tb1.JB0073 as tb1_JB0073"
                    SQL += ",tb1.JB0074 as tb1_JB0074"

                    SQL += ",tb1.JB0075 as tb1_JB0075"
                    SQL += ",tb1.JB0076 as tb1_JB0076"
                    SQL += ",tb1.JB0077 as tb1_JB0077"
                    SQL += ",tb1.JB0078 as tb1_JB0078"

                    SQL += ",tb1.JB0081 as tb1_JB0081"
                    SQL += ",tb1.JB0083 as tb1_JB0083"
                    SQL += ",tb1.JB0084 as tb1_JB0084"
                    SQL += ",tb1.JB0085 as tb1_JB0085"
                    SQL += ",tb1.JB0086 as tb1_JB0086"
                    SQL += ",tb1.JB0087 as tb1_JB0087"
                    SQL += ",tb1.JB0088 as tb1_JB0088"

                    SQL += ",tb1.JB0091 as tb1_JB0091"
                    SQL += ",tb1.JB0093 as tb1_JB0093"
                    SQL += ",tb1.JB0094 as tb1_JB0094"
                    SQL += ",tb1.JB0095 as tb1_JB0095"
                    SQL += ",tb1.JB0096 as tb1_JB0096"
                    SQL += ",tb1.JB0097 as tb1_JB0097"
                    SQL += ",tb1.JB0098 as tb1_JB0098"

                    SQL += " from JB06012 as tb1"

                    SQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    rs1 = db.ExecuteSql2(SQL)
                    ' Positions on the single row matching PKSEQ, from which all tb1_ fields below
                    ' are read.
                    rs1.Read()
                    
                    ' 型１ splits the work into two exclusive cases. When it is 0, J0148, J0149 and
                    ' J0147 go to JB0014 to JB0016, and J0178, J0179 and J0177 go to JB0073 to
                    ' JB0075. Otherwise J0134, J0138, J0148, J0149 and J0147 go to JB0021, JB0022
                    ' and JB0024 to JB0026, and J0168, J0178, J0179 and J0177 go to JB0081 and
                    ' JB0083 to JB0085. Example: JB0014 = 100, JB0024 = 50, J0148 = 30 become 130
                    ' and 50 when 型１ is 0, otherwise 100 and 80.
                    Dim 型１ As Decimal = rs("tb2_J0021") '00
                    '計１　所定額・合計（行）
                    Dim 項目1_項目1_項目1 As Decimal = IIf(型１ = 0, _
                                                           rs1("tb1_JB0014") + rs("tb2_J0148"), _
                                                           rs1("tb1_JB0014"))
                    '計１　所定額・合計（行）
                    Dim 項目1_項目1_項目2 As Decimal = IIf(型１ = 0, _
                                                           rs1("tb1_JB0015") + rs("tb2_J0149"), _
                                                           rs1("tb1_JB0015"))
                    '計１　所定額・合計（行）
                    Dim 項目1_項目1_項目3 As Decimal = IIf(型１ = 0, _
                                                           rs1("tb1_JB0016") + rs("tb2_J0147"), _
                                                           rs1("tb1_JB0016"))
                    '計１　所定額・事業Ａ
                    Dim 項目1_項目1_項目4 As Decimal = 項目1_項目1_項目1

                    '計１　所定額・事業Ｂ
                    Dim 項目1_項目1_項目5 As Decimal = 項目1_項目1_項目2

                    '計１　所定額・事業計
                    Dim 項目1_項目1_項目6 As Decimal = IIf(型１ <> 0, _
                                                           rs1("tb1_JB0021") + rs("tb2_J0134"), _
                                                           rs1("tb1_JB0021"))
                    '計１　所定額・事業Ａのうち複数業種該当事業所導入分（うち国保組合）
                    Dim 項目1_項目1_項目7 As Decimal = IIf(型１ <> 0, _
                                                           rs1("tb1_JB0022") + rs("tb2_J0138"), _
                                                           rs1("tb1_JB0022"))
                    '計１　内訳・一般拠出金
                    Dim 項目1_項目2_項目3 As Decimal = IIf(型１ <> 0, _
                                                           rs1("tb1_JB0024") + rs("tb2_J0148"), _
                                                           rs1("tb1_JB0024"))
                    '計１　内訳・特別拠出金
                    Dim 項目1_項目2_項目4 As Decimal = IIf(型１ <> 0, _
                                                           rs1("tb1_JB0025") + rs("tb2_J0149"), _
                                                           rs1("tb1_JB0025"))
                    '計１　内訳・介護拠出金
                    Dim 項目1_項目2_項目5 As Decimal = IIf(型１ <> 0, _
                                                           rs1("tb1_JB0026") + rs("tb2_J0147"), _
                                                           rs1("tb1_JB0026"))
                    '計１　内訳・事業Ａ　凡例
                    Dim 項目1_項目4_項目2 As Decimal = 項目1_項目1_項目7 + 項目1_項目2_項目3

                    '計１　内訳・事業Ｂ
                    Dim 項目1_項目5_項目1 As Decimal = 項目1_項目2_項目4

                    ' From here on nothing more is read; the remaining values are copies or sums
                    ' of the updated amounts above and serve only to build the UPDATE.
                    Dim 項目1_項目6_項目1 As Decimal = 項目1_項目1_項目3

                    '計１　内訳・事業Ｃ　凡例
                    Dim 項目1_項目6_項目2 As Decimal = 項目1_項目2_項目5
                    '計２　賃金額・合計（行）
                    Dim 項目1_項目7_項目1 As Decimal = IIf(型１ = 0, _
                                                            rs1("tb1_JB0073") + _
                                                            rs("tb2_J0178"), _
                                                            rs1("tb1_JB0073"))
                    '計２　賃金額・合計（行）
                    Dim 項目1_項目7_項目2 As Decimal = IIf(型１ = 0, _
                                                            rs1("tb1_JB0074") + _
                                                            rs("tb2_J0179"), _
                                                            rs1("tb1_JB0074"))
                    '計２　賃金額・合計（行）
                    Dim 項目1_項目7_項目3 As Decimal = IIf(型１ = 0, _
                                                            rs1("tb1_JB0075") + _
                                                            rs("tb2_J0177"), _
                                                            rs1("tb1_JB0075"))
                    '計２　賃金額・事業Ａ
                    Dim 項目1_項目7_項目4 As Decimal = 項目1_項目7_項目1

                    '計２　賃金額・事業Ｂ
                    Dim 項目1_項目7_項目5 As Decimal = 項目1_項目7_項目2

                    '計２　賃金額・事業Ｃ
                    Dim 項目1_項目7_項目6 As Decimal = 項目1_項目7_項目3

                    '計２　賃金額・事業計
                    Dim 項目1_項目7_項目7 As Decimal = IIf(型１ <> 0, _
                                                            rs1("tb1_JB0081") + _
                                                            rs("tb2_J0168"), _
                                                            rs1("tb1_JB0081"))
                    '計２　賃金額・事業Ａのうち複数業種該当事業所導入分（うち国保組合）
                    Dim 項目1_項目7_項目8 As Decimal = IIf(型１ <> 0, _
                                                            rs1("tb1_JB0083") + _
                                                            rs("tb2_J0178"), _
                                                            rs1("tb1_JB0083"))
                    '計２　内訳・一般拠出金
                    Dim 項目1_項目8_項目3 As Decimal = IIf(型１ <> 0, _
                                                            rs1("tb1_JB0084") + _
                                                            rs("tb2_J0179"), _
                                                            rs1("tb1_JB0084"))
                    '計２　内訳・特別拠出金
                    Dim 項目1_項目8_項目4 As Decimal = IIf(型１ <> 0, _
                                                            rs1("tb1_JB0085") + _
                                                            rs("tb2_J0177"), _
                                                            rs1("tb1_JB0085"))
                    '計２　内訳・介護拠出金（凡例）
                    Dim 項目1_項目10_項目2 As Decimal = 項目1_項目7_項目7 + _
                                                        項目1_項目7_項目8
                    '計２　内訳・事業Ａ　凡例
                    Dim 項目1_項目11_項目2 As Decimal = 項目1_項目8_項目3

                    Dim 項目1_項目12_項目2 As Decimal = 項目1_項目8_項目4

                    Dim urSQL As String

                    ' Every listed column is rewritten on each pass. Columns the current 型１ case
                    ' leaves unchanged are written back with the value just read.
                    urSQL = "UPDATE JB06012 SET "

                    ' These three repeat the IIf expressions behind 項目1_項目1_項目1 to 項目1_項目1_項目3
                    ' instead of using the variables. The values are identical, so a change to one
                    ' formula has to be made in both places, as with the later IIf columns.
                    urSQL += " JB0014 =  " & IIf(型１ = 0, rs1("tb1_JB0014") + rs("tb2_J0148"), rs1("tb1_JB0014"))
                    urSQL += ",JB0015 =  " & IIf(型１ = 0, rs1("tb1_JB0015") + rs("tb2_J0149"), rs1("tb1_JB0015"))
                    urSQL += ",JB0016 =  " & IIf(型１ = 0, rs1("tb1_JB0016") + rs("tb2_J0147"), rs1("tb1_JB0016"))
                    ' JB0017 and JB0018 mirror the updated JB0014 and JB0015.
                    urSQL += ",JB0017 =  " & 項目1_項目1_項目1
                    urSQL += ",JB0018 =  " & 項目1_項目1_項目2

                    urSQL += ",JB0021 =  " & IIf(型１ <> 0, rs1("tb1_JB0021") + rs("tb2_J0134"), rs1("tb1_JB0021"))
                    urSQL += ",JB0022 =  " & IIf(型１ <> 0, rs1("tb1_JB0022") + rs("tb2_J0138"), rs1("tb1_JB0022"))
                    urSQL += ",JB0024 =  " & IIf(型１ <> 0, rs1("tb1_JB0024") + rs("tb2_J0148"), rs1("tb1_JB0024"))
                    urSQL += ",JB0025 =  " & IIf(型１ <> 0, rs1("tb1_JB0025") + rs("tb2_J0149"), rs1("tb1_JB0025"))
                    urSQL += ",JB0026 =  " & IIf(型１ <> 0, rs1("tb1_JB0026") + rs("tb2_J0147"), rs1("tb1_JB0026"))

                    ' JB0027 is the updated JB0022 plus JB0024, and the same sum is nested again
                    ' inside JB0037.
                    urSQL += ",JB0027 =  " & 項目1_項目1_項目7 + 項目1_項目2_項目3
                    urSQL += ",JB0028 =  " & 項目1_項目2_項目4
                    urSQL += ",JB0031 =  " & 項目1_項目1_項目6
                    urSQL += ",JB0032 =  " & 項目1_項目1_項目7
                    ' JB0034 to JB0036 pair each JB0014-group column with its JB0024-group
                    ' partner, so the total is the same whichever group received the item. With
                    ' the example figures, 130 + 50 and 100 + 80 both give 180.
                    urSQL += ",JB0034 =  " & 項目1_項目1_項目1 + 項目1_項目2_項目3

                    urSQL += ",JB0035 =  " & 項目1_項目1_項目2 + 項目1_項目2_項目4
                    urSQL += ",JB0036 =  " & 項目1_項目1_項目3 + 項目1_項目2_項目5
                    ' JB0037 is the updated JB0014 plus JB0022 plus JB0024. JB0038 repeats the
                    ' JB0035 sum of JB0015 and JB0025.
                    urSQL += ",JB0037 =  " & 項目1_項目1_項目4 + 項目1_項目4_項目2
                    urSQL += ",JB0038 =  " & 項目1_項目1_項目5 + 項目1_項目5_項目1
                    urSQL += ",JB0041 =  " & 項目1_項目1_項目3
                    urSQL += ",JB0051 =  " & 項目1_項目2_項目5
                    ' JB0061 repeats the JB0036 sum, JB0016 plus JB0026, through copies of those
                    ' values.
                    urSQL += ",JB0061 =  " & 項目1_項目6_項目1 + 項目1_項目6_項目2

                    ' The wage block mirrors the one above: JB0073 to JB0075 change only when 型１
                    ' is 0, and JB0076 to JB0078 copy them.
                    urSQL += ",JB0073 =  " & IIf(型１ = 0, rs1("tb1_JB0073") + rs("tb2_J0178"), rs1("tb1_JB0073"))
                    urSQL += ",JB0074 =  " & IIf(型１ = 0, rs1("tb1_JB0074") + rs("tb2_J0179"), rs1("tb1_JB0074"))
                    urSQL += ",JB0075 =  " & IIf(型１ = 0, rs1("tb1_JB0075") + rs("tb2_J0177"), rs1("tb1_JB0075"))

                    urSQL += ",JB0076 =  " & 項目1_項目7_項目1
                    urSQL += ",JB0077 =  " & 項目1_項目7_項目2
                    urSQL += ",JB0078 =  " & 項目1_項目7_項目3

                    urSQL += ",JB0081 =  " & IIf(型１ <> 0, rs1("tb1_JB0081") + rs("tb2_J0168"), rs1("tb1_JB0081"))
                    ' J0178, J0179 and J0177 feed JB0083 to JB0085 here, the same item values that
                    ' feed JB0073 to JB0075 in the other case.
                    urSQL += ",JB0083 =  " & IIf(型１ <> 0, rs1("tb1_JB0083") + rs("tb2_J0178"), rs1("tb1_JB0083"))
                    urSQL += ",JB0084 =  " & IIf(型１ <> 0, rs1("tb1_JB0084") + rs("tb2_J0179"), rs1("tb1_JB0084"))
                    urSQL += ",JB0085 =  " & IIf(型１ <> 0, rs1("tb1_JB0085") + rs("tb2_J0177"), rs1("tb1_JB0085"))
                    ' JB0086 is the updated JB0081 plus JB0083, and JB0096 below adds JB0073 to
                    ' that same sum.
                    urSQL += ",JB0086 =  " & 項目1_項目7_項目7 + 項目1_項目7_項目8
                    urSQL += ",JB0087 =  " & 項目1_項目8_項目3
                    urSQL += ",JB0088 =  " & 項目1_項目8_項目4

                    urSQL += ",JB0091 =  " & 項目1_項目7_項目7
                    ' JB0093, JB0094 and JB0095 pair JB0073 with JB0083, JB0074 with JB0084 and
                    ' JB0075 with JB0085. Each total therefore comes out the same whichever group
                    ' received the item.
                    urSQL += ",JB0093 =  " & 項目1_項目7_項目1 + 項目1_項目7_項目8
                    urSQL += ",JB0094 =  " & 項目1_項目7_項目2 + 項目1_項目8_項目3
                    urSQL += ",JB0095 =  " & 項目1_項目7_項目3 + 項目1_項目8_項目4
                    urSQL += ",JB0096 =  " & 項目1_項目7_項目4 + 項目1_項目10_項目2
                    urSQL += ",JB0097 =  " & 項目1_項目7_項目5 + 項目1_項目11_項目2
                    urSQL += ",JB0098 =  " & 項目1_項目7_項目6 + 項目1_項目12_項目2

                    ' The UPDATE targets the PKSEQ that rs1 was read from, so the next pass for
                    ' this PKSEQ starts from these results.
                    urSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    ' This write must finish before the next outer row is handled, because that
                    ' row's re-read depends on it.
                    db.ExecuteSql(urSQL)

                    ' Releases each per-row reader before the next pass assigns rs1 again. The
                    ' Finally block covers a reader left open by an exception.
                    rs1.Dispose()
                Loop

            End If
            rtn = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner one.
            Throw New Exception("JB62集2 " & ex.Message, ex)
        Finally
            If rs1 IsNot Nothing Then rs1.Dispose()
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        Return rtn
    End Function




End Class
