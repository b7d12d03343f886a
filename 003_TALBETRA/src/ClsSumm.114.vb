' Adds per-code amounts from two source tables into one summary row of JB06012, then recomputes
' that row's dependent total columns. JB62集9 first pairs the HCD 888 row of JB06012 for the
' current year (gﾈﾝﾄﾞ) and code (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) with each HCD from 300 to 887 that is present in
' both JISY0814 and JISY0914 and is flagged in 報告マスタ. For each pairing it rereads the target row
' by PKSEQ, adds that HCD's amounts into one of two column groups chosen by the J0021 sum, and
' writes every column back with one UPDATE. The same target row is rewritten once per HCD, and the
' reread is what lets the totals build up across iterations.
Imports TALBETRA.KlTaisyaku
Imports TALBETRA.MainLib
Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every pairing has been processed. Any failure is rethrown with the method
    ''' name prefixed, so a caller never receives False.
    ''' </summary>
    Public Function JB62集9() As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rsU As Odbc.OdbcDataReader = Nothing
        Dim flg As Boolean = False
        Dim SQLstring As String
        ' Each outer row carries the target PKSEQ and one HCD's source columns from tb2 and tb3.
        ' PKSEQ repeats on every row that matches the same 888 row.
        SQLstring = "select "
        SQLstring = SQLstring & " tb1.PKSEQ as tb1_PKSEQ"
        SQLstring = SQLstring & ",tb2.J0021 as tb2_J0021"
        SQLstring = SQLstring & ",tb2.J0148 as tb2_J0148"
        SQLstring = SQLstring & ",tb2.J0149 as tb2_J0149"
        SQLstring = SQLstring & ",tb2.J0147 as tb2_J0147"
        SQLstring = SQLstring & ",tb2.J0138 as tb2_J0138"
        SQLstring = SQLstring & ",tb2.J0178 as tb2_J0178"
        SQLstring = SQLstring & ",tb2.J0179 as tb2_J0179"
        SQLstring = SQLstring & ",tb2.J0177 as tb2_J0177"
        SQLstring = SQLstring & ",tb2.J0168 as tb2_J0168"
        SQLstring = SQLstring & ",tb3.J0021 as tb3_J0021"
        SQLstring = SQLstring & ",tb3.J0148 as tb3_J0148"
        SQLstring = SQLstring & ",tb3.J0149 as tb3_J0149"
        SQLstring = SQLstring & ",tb3.J0147 as tb3_J0147"
        SQLstring = SQLstring & ",tb3.J0138 as tb3_J0138"
        SQLstring = SQLstring & ",tb3.J0178 as tb3_J0178"
        SQLstring = SQLstring & ",tb3.J0179 as tb3_J0179"
        SQLstring = SQLstring & ",tb3.J0177 as tb3_J0177"
        SQLstring = SQLstring & ",tb3.J0168 as tb3_J0168"
        SQLstring = SQLstring & " from JB06012 as tb1"
        SQLstring = SQLstring & " inner join JISY0814 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        SQLstring = SQLstring & " inner join JISY0914 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        ' The year is embedded as a quoted literal, while the code number is embedded unquoted as
        ' a number.
        SQLstring = SQLstring & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLstring = SQLstring & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQLstring = SQLstring & " and  tb1.HCD = 888"
        SQLstring = SQLstring & " and  tb1.NENDO = tb2.NENDO "
        SQLstring = SQLstring & " and  tb1.TCD = tb2.TCD "
        SQLstring = SQLstring & " and  tb1.NENDO = tb3.NENDO "
        SQLstring = SQLstring & " and  tb1.TCD = tb3.TCD "
        ' Both bounds are inclusive, and the equality with tb3.HCD keeps the two source tables on
        ' the same code.
        SQLstring = SQLstring & " and  tb2.HCD between 300 and 887 "
        SQLstring = SQLstring & " and  tb2.HCD = tb3.HCD "
        ' A correlated lookup lets an HCD contribute only when its 報告マスタ entry for the same TCD
        ' has J_ADD = 1. If there is no entry, the comparison is not true and the row is dropped.
        SQLstring = SQLstring & " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD "
        SQLstring = SQLstring & " and  HCD = tb2.HCD)  = 1"
        Try
            rs = db.ExecuteSql2(SQLstring)
            ' When no HCD matches, JB06012 is left untouched and the method still returns True.
            If rs.HasRows Then
                While rs.Read
                    ' The target row is reread inside the loop so that the previous iteration's
                    ' UPDATE is included. For example, with JB0014 = 5 and two HCDs whose J0148
                    ' sums are 3 and 4, the row becomes 8 and then 12. Reading it only once would
                    ' store 9.
                    SQLstring = "select "
                    SQLstring = SQLstring & " tb1.NENDO as tb1_NENDO"
                    SQLstring = SQLstring & ",tb1.TCD as tb1_TCD"
                    SQLstring = SQLstring & ",tb1.HCD as tb1_HCD"
                    SQLstring = SQLstring & ",tb1.DIV as tb1_DIV"
                    SQLstring = SQLstring & ",tb1.CHKKEY as tb1_CHKKEY"
                    SQLstring = SQLstring & ",tb1.JB0014 as tb1_JB0014"
                    SQLstring = SQLstring & ",tb1.JB0015 as tb1_JB0015"
                    SQLstring = SQLstring & ",tb1.JB0016 as tb1_JB0016"
                    SQLstring = SQLstring & ",tb1.JB0017 as tb1_JB0017"
                    SQLstring = SQLstring & ",tb1.JB0018 as tb1_JB0018"
                    SQLstring = SQLstring & ",tb1.JB0021 as tb1_JB0021"
                    SQLstring = SQLstring & ",tb1.JB0022 as tb1_JB0022"
                    SQLstring = SQLstring & ",tb1.JB0024 as tb1_JB0024"
                    SQLstring = SQLstring & ",tb1.JB0025 as tb1_JB0025"
                    SQLstring = SQLstring & ",tb1.JB0026 as tb1_JB0026"
                    SQLstring = SQLstring & ",tb1.JB0027 as tb1_JB0027"
                    SQLstring = SQLstring & ",tb1.JB0028 as tb1_JB0028"
                    SQLstring = SQLstring & ",tb1.JB0031 as tb1_JB0031"
                    SQLstring = SQLstring & ",tb1.JB0032 as tb1_JB0032"
                    SQLstring = SQLstring & ",tb1.JB0034 as tb1_JB0034"
                    SQLstring = SQLstring & ",tb1.JB0035 as tb1_JB0035"
                    SQLstring = SQLstring & ",tb1.JB0036 as tb1_JB0036"
                    SQLstring = SQLstring & ",tb1.JB0037 as tb1_JB0037"
                    SQLstring = SQLstring & ",tb1.JB0038 as tb1_JB0038"
                    SQLstring = SQLstring & ",tb1.JB0041 as tb1_JB0041"
                    SQLstring = SQLstring & ",tb1.JB0051 as tb1_JB0051"
                    SQLstring = SQLstring & ",tb1.JB0061 as tb1_JB0061"
                    SQLstring = SQLstring & ",tb1.JB0073 as tb1_JB0073"
                    SQLstring = SQLstring & ",tb1.JB0074 as tb1_JB0074"
                    SQLstring = SQLstring & ",tb1.JB0075 as tb1_JB0075"
                    SQLstring = SQLstring & ",tb1.JB0076 as tb1_JB0076"
                    SQLstring = SQLstring & ",tb1.JB0077 as tb1_JB0077"
                    SQLstring = SQLstring & ",tb1.JB0078 as tb1_JB0078"
                    SQLstring = SQLstring & ",tb1.JB0081 as tb1_JB0081"
                    SQLstring = SQLstring & ",tb1.JB0083 as tb1_JB0083"
                    SQLstring = SQLstring & ",tb1.JB0084 as tb1_JB0084"
                    SQLstring = SQLstring & ",tb1.JB0085 as tb1_JB0085"
                    SQLstring = SQLstring & ",tb1.JB0086 as tb1_JB0086"
                    SQLstring = SQLstring & ",tb1.JB0087 as tb1_JB0087"
                    SQLstring = SQLstring & ",tb1.JB0088 as tb1_JB0088"
                    SQLstring = SQLstring & ",tb1.JB0091 as tb1_JB0091"
                    SQLstring = SQLstring & ",tb1.JB0093 as tb1_JB0093"
                    SQLstring = SQLstring & ",tb1.JB0094 as tb1_JB0094"
                    SQLstring = SQLstring & ",tb1.JB0095 as tb1_JB0095"
                    SQLstring = SQLstring & ",tb1.JB0096 as tb1_JB0096"
                    SQLstring = SQLstring & ",tb1.JB0097 as tb1_JB0097"
                    SQLstring = SQLstring & ",tb1.JB0098 as tb1_JB0098"
                    SQLstring = SQLstring & " from JB06012 as tb1"

                    SQLstring += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"

                    rsU = db.ExecuteSql2(SQLstring)
                    ' The result of Read is not checked. If the PKSEQ row is missing, the Item
                    ' reads below throw, and the wrapped exception is raised.
                    rsU.Read()

                    ' 税区分 is the sum of both J0021 values. Zero routes amounts into group A
                    ' (JB0014–16, JB0073–75), and any nonzero sum routes them into group B
                    ' (JB0022, JB0024–26, JB0081, JB0083–85). For example, J0021 values of 0 and 1
                    ' give 1, so the J0148 sum goes to JB0024 and JB0014 is rewritten unchanged.
                    ' IIf evaluates both branches, so every named column is read either way.
                    Dim 税区分 As Decimal = rs.Item("tb2_J0021") + rs.Item("tb3_J0021")
                    Dim 雑1創設年度取得件数 As Decimal = IIf(税区分 = 0, rsU.Item("tb1_JB0014") + rs.Item("tb2_J0148") + rs.Item("tb3_J0148"), rsU.Item("tb1_JB0014"))
                    Dim 雑1創設年度取得価額 As Decimal = IIf(税区分 = 0, rsU.Item("tb1_JB0015") + rs.Item("tb2_J0149") + rs.Item("tb3_J0149"), rsU.Item("tb1_JB0015"))
                    Dim 雑1創設年度少額 As Decimal = IIf(税区分 = 0, rsU.Item("tb1_JB0016") + rs.Item("tb2_J0147") + rs.Item("tb3_J0147"), rsU.Item("tb1_JB0016"))
                    ' These totals copy the acquisition values, so JB0017 and JB0018 mirror the
                    ' new JB0014 and JB0015.
                    Dim 雑1創設年度計件数 As Decimal = 雑1創設年度取得件数
                    Dim 雑1創設年度計価額 As Decimal = 雑1創設年度取得価額
                    ' JB0021 is never added to here. It only feeds JB0031.
                    Dim 増A中消費控除対象税額 As Decimal = rsU.Item("tb1_JB0021")
                    Dim 増A中消費控除対象外税額 As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0022") + rs.Item("tb2_J0138") + rs.Item("tb3_J0138"), rsU.Item("tb1_JB0022"))
                    Dim 増B中消費控除対象税額 As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0024") + rs.Item("tb2_J0148") + rs.Item("tb3_J0148"), rsU.Item("tb1_JB0024"))
                    Dim 増B中消費控除対象外税額 As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0025") + rs.Item("tb2_J0149") + rs.Item("tb3_J0149"), rsU.Item("tb1_JB0025"))
                    Dim 増B中消費控除割合付額 As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0026") + rs.Item("tb2_J0147") + rs.Item("tb3_J0147"), rsU.Item("tb1_JB0026"))
                    ' The C values combine groups A and B: JB0027, and the part of JB0037 beyond
                    ' JB0014, use the new JB0022 plus the new JB0024.
                    Dim 増C中消費控除対象税額_a As Decimal = 増A中消費控除対象外税額 + 増B中消費控除対象税額
                    Dim 増C中消費控除対象外税額_a As Decimal = 増B中消費控除対象外税額
                    Dim 雑1創設年度計少額 As Decimal = 雑1創設年度少額
                    Dim 増C中消費控除割合付額_a As Decimal = 増B中消費控除割合付額
                    ' The value columns J0178, J0179 and J0177 follow the same zero or nonzero
                    ' split as the count columns above.
                    Dim 増A非税込価額 As Decimal = IIf(税区分 = 0, rsU.Item("tb1_JB0073") + rs.Item("tb2_J0178") + rs.Item("tb3_J0178"), rsU.Item("tb1_JB0073"))
                    Dim 増A税込価額 As Decimal = IIf(税区分 = 0, rsU.Item("tb1_JB0074") + rs.Item("tb2_J0179") + rs.Item("tb3_J0179"), rsU.Item("tb1_JB0074"))
                    Dim 増A税込価額計 As Decimal = IIf(税区分 = 0, rsU.Item("tb1_JB0075") + rs.Item("tb2_J0177") + rs.Item("tb3_J0177"), rsU.Item("tb1_JB0075"))
                    Dim 増A非税込価額_a As Decimal = 増A非税込価額
                    Dim 増A税込価額_a As Decimal = 増A税込価額
                    Dim 増A税込価額計_a As Decimal = 増A税込価額計
                    Dim 増B税込価額 As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0081") + rs.Item("tb2_J0168") + rs.Item("tb3_J0168"), rsU.Item("tb1_JB0081"))
                    Dim 増B非税込価額 As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0083") + rs.Item("tb2_J0178") + rs.Item("tb3_J0178"), rsU.Item("tb1_JB0083"))
                    Dim 増BのうちJB0073に該当するもの As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0084") + rs.Item("tb2_J0179") + rs.Item("tb3_J0179"), rsU.Item("tb1_JB0084"))
                    Dim 増BのうちJB0075に該当するもの As Decimal = IIf(税区分 <> 0, rsU.Item("tb1_JB0085") + rs.Item("tb2_J0177") + rs.Item("tb3_J0177"), rsU.Item("tb1_JB0085"))
                    ' JB0096 adds JB0073 to JB0081 + JB0083, whereas JB0093 adds JB0073 to JB0083
                    ' alone.
                    Dim 増Cの税込価額計_a As Decimal = 増B税込価額 + 増B非税込価額
                    Dim 増Cの非税込価額_a As Decimal = 増BのうちJB0073に該当するもの
                    Dim 増Cのうち0075に該当するもの As Decimal = 増BのうちJB0075に該当するもの
                    ' The UPDATE repeats the IIf expressions used for the local variables. If one
                    ' copy changes without the other, the stored base columns and the derived
                    ' totals disagree.
                    SQLstring = "UPDATE JB06012 SET "
                    SQLstring += " JB0014 =  " & IIf(税区分 = 0, rsU.Item("tb1_JB0014") + rs.Item("tb2_J0148") + rs.Item("tb3_J0148"), rsU.Item("tb1_JB0014"))
                    SQLstring += ",JB0015 =  " & IIf(税区分 = 0, rsU.Item("tb1_JB0015") + rs.Item("tb2_J0149") + rs.Item("tb3_J0149"), rsU.Item("tb1_JB0015"))
                    SQLstring += ",JB0016 =  " & IIf(税区分 = 0, rsU.Item("tb1_JB0016") + rs.Item("tb2_J0147") + rs.Item("tb3_J0147"), rsU.Item("tb1_JB0016"))
                    ' The derived columns are built from post-addition values. For example, new
                    ' JB0014 = 8 and new JB0024 = 2 give JB0034 = 10 and JB0037 = 8 + JB0022 + 2.
                    SQLstring += ",JB0017 =  " & 雑1創設年度取得件数
                    SQLstring += ",JB0018 =  " & 雑1創設年度取得価額
                    SQLstring += ",JB0022 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0022") + rs.Item("tb2_J0138") + rs.Item("tb3_J0138"), rsU.Item("tb1_JB0022"))
                    SQLstring += ",JB0024 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0024") + rs.Item("tb2_J0148") + rs.Item("tb3_J0148"), rsU.Item("tb1_JB0024"))
                    SQLstring += ",JB0025 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0025") + rs.Item("tb2_J0149") + rs.Item("tb3_J0149"), rsU.Item("tb1_JB0025"))
                    SQLstring += ",JB0026 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0026") + rs.Item("tb2_J0147") + rs.Item("tb3_J0147"), rsU.Item("tb1_JB0026"))
                    SQLstring += ",JB0027 =  " & 増A中消費控除対象外税額 + 増B中消費控除対象税額
                    SQLstring += ",JB0028 =  " & 増B中消費控除対象外税額
                    ' JB0031 takes JB0021 as read, and JB0032 copies the new JB0022.
                    SQLstring += ",JB0031 =  " & 増A中消費控除対象税額
                    SQLstring += ",JB0032 =  " & 増A中消費控除対象外税額
                    SQLstring += ",JB0034 =  " & 雑1創設年度取得件数 + 増B中消費控除対象税額
                    SQLstring += ",JB0035 =  " & 雑1創設年度取得価額 + 増B中消費控除対象外税額
                    SQLstring += ",JB0036 =  " & 雑1創設年度少額 + 増B中消費控除割合付額
                    SQLstring += ",JB0037 =  " & 雑1創設年度計件数 + 増C中消費控除対象税額_a
                    SQLstring += ",JB0038 =  " & 雑1創設年度計価額 + 増C中消費控除対象外税額_a
                    SQLstring += ",JB0041 =  " & 雑1創設年度少額
                    SQLstring += ",JB0051 =  " & 増B中消費控除割合付額
                    SQLstring += ",JB0061 =  " & 雑1創設年度計少額 + 増C中消費控除割合付額_a
                    SQLstring += ",JB0073 =  " & IIf(税区分 = 0, rsU.Item("tb1_JB0073") + rs.Item("tb2_J0178") + rs.Item("tb3_J0178"), rsU.Item("tb1_JB0073"))
                    SQLstring += ",JB0074 =  " & IIf(税区分 = 0, rsU.Item("tb1_JB0074") + rs.Item("tb2_J0179") + rs.Item("tb3_J0179"), rsU.Item("tb1_JB0074"))
                    SQLstring += ",JB0075 =  " & IIf(税区分 = 0, rsU.Item("tb1_JB0075") + rs.Item("tb2_J0177") + rs.Item("tb3_J0177"), rsU.Item("tb1_JB0075"))
                    ' JB0076–78 duplicate the new JB0073–75.
                    SQLstring += ",JB0076 =  " & 増A非税込価額
                    SQLstring += ",JB0077 =  " & 増A税込価額
                    SQLstring += ",JB0078 =  " & 増A税込価額計
                    SQLstring += ",JB0081 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0081") + rs.Item("tb2_J0168") + rs.Item("tb3_J0168"), rsU.Item("tb1_JB0081"))
                    SQLstring += ",JB0083 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0083") + rs.Item("tb2_J0178") + rs.Item("tb3_J0178"), rsU.Item("tb1_JB0083"))
                    SQLstring += ",JB0084 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0084") + rs.Item("tb2_J0179") + rs.Item("tb3_J0179"), rsU.Item("tb1_JB0084"))
                    SQLstring += ",JB0085 =  " & IIf(税区分 <> 0, rsU.Item("tb1_JB0085") + rs.Item("tb2_J0177") + rs.Item("tb3_J0177"), rsU.Item("tb1_JB0085"))
                    SQLstring += ",JB0086 =  " & 増B税込価額 + 増B非税込価額
                    SQLstring += ",JB0087 =  " & 増BのうちJB0073に該当するもの
                    SQLstring += ",JB0088 =  " & 増BのうちJB0075に該当するもの
                    ' JB0091 copies the new JB0081.
                    SQLstring += ",JB0091 =  " & 増B税込価額
                    ' JB0093–95 add group A and group B column by column: JB0073+JB0083,
                    ' JB0074+JB0084 and JB0075+JB0085.
                    SQLstring += ",JB0093 =  " & 増A非税込価額 + 増B非税込価額
                    SQLstring += ",JB0094 =  " & 増A税込価額 + 増BのうちJB0073に該当するもの
                    SQLstring += ",JB0095 =  " & 増A税込価額計 + 増BのうちJB0075に該当するもの
                    SQLstring += ",JB0096 =  " & 増A非税込価額_a + 増Cの税込価額計_a
                    SQLstring += ",JB0097 =  " & 増A税込価額_a + 増Cの非税込価額_a
                    SQLstring += ",JB0098 =  " & 増A税込価額計_a + 増Cのうち0075に該当するもの
                    ' Keying on PKSEQ restricts the write to the single target row.
                    SQLstring += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"

                    ' This write must finish before the next iteration rereads the row, or that
                    ' iteration adds onto stale values.
                    db.ExecuteSql(SQLstring)

                    ' The inner reader is closed on each pass before rsU is reassigned on the next
                    ' one.
                    rsU.Dispose()
                End While
            End If
            flg = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains the method
            ' name.
            Throw New Exception("JB62集9 " & ex.Message, ex)
        Finally
            ' After a normal pass rsU has already been disposed in the loop, so this matters when
            ' an exception interrupts an iteration.
            If rsU IsNot Nothing Then rsU.Dispose()
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        ' Reaching here with True requires the whole loop to have completed.
        Return flg
    End Function

End Class
