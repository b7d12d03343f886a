' Builds fixed-layout output records for the welfare equipment (FPD) detail sheet from table
' JISY08F41. A first query picks the DIV=10 rows for a year range and prefecture, for all
' reporting insurers or for one insurer. For each picked row, a second query joins the six DIV
' 11–16 rows of the same year, prefecture and insurer. Each picked row yields one record that
' combines the DIV=10 values with the six joined rows' values. Records are appended to the
' two-dimensional array JISYFDW, with OUTCNT as the running count, so successive calls add on
' after earlier records. Any failure is rethrown with the method name in front; otherwise the
' function returns True.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 基金　FPD情報：明細データ作成処理 帳票シート
    ''' </summary>
    Public Function DJOY07041F03( _
            g開始年度 As String, _
            g終了年度 As String, _
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' OdrData is the outer reader over the DIV=10 rows and stays open for the whole loop. Both
        ' readers are declared before Try with Nothing so the Finally block can test and dispose
        ' them even when the first query fails.
        Dim OdrData As OdbcDataReader = Nothing
        ' OdrData2 is replaced once per outer row. The previous reader is disposed just before
        ' each replacement, so besides the outer reader only one inner reader is open at a time.
        Dim OdrData2 As OdbcDataReader = Nothing
        ' strSQL is built once, before the loop, in one of two branches that differ only by the
        ' insurer filter.
        Dim strSQL As String = ""
        ' strSQL2 is rebuilt from empty for every outer row, because its WHERE clause carries that
        ' row's year, prefecture and insurer.
        Dim strSQL2 As String = ""

        '福祉用具品目コード➞福祉用具品目
        strSQL = "Select "
        ' The tb1_ aliases are the names the loop reads through OdrData("tb1_..."), so renaming an
        ' alias means changing those lookups as well. J0001 is handled later as text, and J0011 to
        ' J0019 as signed numbers.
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
        ' DIV is not selected; the WHERE clause fixes it to 10, so every outer row is a DIV=10
        ' row.
        strSQL += " from JISY08F41 As tb1 "

        '法別件数のデータを取得
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '全国シートの場合
            strSQL += " where "
            ' BETWEEN includes both ends of the range. Each year is placed inside a quoted literal
            ' with any single quote doubled, so a quote in the input stays part of the literal
            ' instead of ending it.
            strSQL += " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' "
            strSQL += "  and "
            ' Val keeps only a leading number, so "13" and "13abc" both give 13 and an empty
            ' string gives 0. The result is compared unquoted, as a number.
            strSQL += "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & ""
            strSQL += "  and "
            ' Only the DIV=10 row is read here; the DIV 11 to 16 rows for the same key are fetched
            ' by the inner query in the loop.
            strSQL += "  tb1.DIV=10"
            strSQL += " and "
            ' The insurer must be present in 保険者マスタ under the same prefecture, or the row is
            ' dropped.
            strSQL += "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL += " and "
            ' This scalar subquery must return J_FPD = 1. If no 報告マスタ row matches, the subquery
            ' yields NULL, the comparison is not true, and the row is dropped. Under standard SQL,
            ' more than one matching row makes the scalar subquery an error.
            strSQL += "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strSQL += " and "
            strSQL += "  HCD=tb1.HCD)=1"
            strSQL += " and "
            ' Fourteen insurer codes, 901 through 914, are excluded. The same list appears again
            ' in the insurer branch, so a change to it must be made in both places.
            strSQL += " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' "
            strSQL += "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' "
            strSQL += "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' "
            strSQL += "and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            '保険者の場合
            strSQL += " where "
            ' This branch repeats every condition of the national branch and adds only the HCD
            ' filter. Any other change to the filter has to be copied into both branches to keep
            ' the two sheets consistent.
            strSQL += " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' "
            strSQL += "  and "
            strSQL += "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL += "  and "
            ' Val turns the insurer number into a number, so "012" becomes 12, and it is compared
            ' unquoted. The exclusion list below still applies, so asking for insurer 905 returns
            ' no rows.
            strSQL += "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL += "  and "
            strSQL += "  tb1.DIV=10"
            strSQL += " and "
            strSQL += "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL += " and "
            strSQL += "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strSQL += " and "
            strSQL += "  HCD=tb1.HCD)=1"
            strSQL += " and "
            strSQL += " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' "
            strSQL += "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' "
            strSQL += "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' "
            strSQL += "and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Both queries and all record formatting run inside this Try. Finally disposes the readers
        ' whether the loop ends normally or through an exception.
        Try

            ' The returned reader is read row by row below and is not closed until Finally.
            OdrData = dbj.ExecuteSql2(strSQL)

            ' With no matching DIV=10 rows, the loop is skipped, nothing is appended, OUTCNT is
            ' unchanged, and the method still returns True.
            If OdrData.HasRows = True Then

                ' Each Read moves to the next DIV=10 row. The loop ends when Read returns False
                ' after the last row.
                Do Until OdrData.Read = False


                    ' The year field is converted to Date only to rebuild its literal for the
                    ' inner query. In a custom format, "/" is replaced by the current culture's
                    ' date separator, so the literal uses slashes only where that separator is
                    ' "/".
                    Dim TXTKEY_NENDO As Date = OdrData("tb1_NENDO")
                    strSQL2 = ""
                    ' Each of the six table aliases contributes the same ten columns under the
                    ' prefix t1_ to t6_. The copy block below reads them back by these exact
                    ' names.
                    strSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six copies of the same table are listed with commas and joined only through
                    ' the WHERE clause below. Without those conditions the result would be a cross
                    ' product.
                    strSQL2 += " FROM JISY08F41 As t1,JISY08F41 As t2,JISY08F41 As t3,JISY08F41 As t4,JISY08F41 As t5,JISY08F41 As t6"
                    ' Every copy must share NENDO, TCD and HCD with t1, and t1 is pinned to the
                    ' current outer row's key. TCD and HCD are inserted unquoted, as numbers.
                    strSQL2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                                " t1.NENDO='" & TXTKEY_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdrData("tb1_TCD") & " AND t1.HCD=" & OdrData("tb1_HCD") & ""
                    ' The database evaluates 01+10 to 11, so t1 is the DIV=11 row, t2 DIV=12,
                    ' and so on up to t6 at DIV=16. Column n of the output therefore comes
                    ' from the row whose DIV is n+10. If any one of the six DIV rows is absent
                    ' for this year, prefecture and insurer, the joins produce no row, and
                    ' every amount slot in strT keeps "0".
                    strSQL2 += " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' The previous row's inner reader is disposed here, before the variable is
                    ' overwritten. Otherwise it would stay open until the method ends.
                    If OdrData2 IsNot Nothing Then OdrData2.Dispose()
                    ' The join returns either one row, when all six DIV rows exist, or none. Only
                    ' the first row is read.
                    OdrData2 = dbj.ExecuteSql2(strSQL2)

                    ' Each local named tN_jXXXX holds column JXXXX from the row whose DIV is N+10.
                    ' Its value comes from strT and is written to the output record further down.
                    Dim t1_j0001 As String
                    Dim t1_j0011 As String
                    Dim t1_j0012 As String
                    Dim t1_j0013 As String
                    Dim t1_j0014 As String
                    Dim t1_j0015 As String
                    Dim t1_j0016 As String
                    Dim t1_j0017 As String
                    Dim t1_j0018 As String
                    Dim t1_j0019 As String
                    Dim t2_j0001 As String
                    Dim t2_j0011 As String
                    Dim t2_j0012 As String
                    Dim t2_j0013 As String
                    Dim t2_j0014 As String
                    Dim t2_j0015 As String
                    Dim t2_j0016 As String
                    Dim t2_j0017 As String
                    Dim t2_j0018 As String
                    Dim t2_j0019 As String
                    Dim t3_j0001 As String
                    Dim t3_j0011 As String
                    Dim t3_j0012 As String
                    Dim t3_j0013 As String
                    Dim t3_j0014 As String
                    Dim t3_j0015 As String
                    Dim t3_j0016 As String
                    Dim t3_j0017 As String
                    Dim t3_j0018 As String
                    Dim t3_j0019 As String

                    Dim t4_j0001 As String
                    Dim t4_j0011 As String
                    Dim t4_j0012 As String
                    Dim t4_j0013 As String
                    Dim t4_j0014 As String
                    Dim t4_j0015 As String
                    Dim t4_j0016 As String
                    Dim t4_j0017 As String
                    Dim t4_j0018 As String
                    Dim t4_j0019 As String
                    Dim t5_j0001 As String
                    Dim t5_j0011 As String
                    Dim t5_j0012 As String
                    Dim t5_j0013 As String
                    Dim t5_j0014 As String
                    Dim t5_j0015 As String
                    Dim t5_j0016 As String
                    Dim t5_j0017 As String
                    Dim t5_j0018 As String
                    Dim t5_j0019 As String
                    Dim t6_j0001 As String
                    Dim t6_j0011 As String
                    Dim t6_j0012 As String
                    Dim t6_j0013 As String
                    Dim t6_j0014 As String
                    Dim t6_j0015 As String
                    Dim t6_j0016 As String
                    Dim t6_j0017 As String
                    Dim t6_j0018 As String
                    Dim t6_j0019 As String

                    ' strT has 61 elements, indexed 0 to 60, and slots 0 to 59 are used in six
                    ' blocks of ten. Block b holds DIV 11+b, with offset 0 for J0001 and offsets 1
                    ' to 9 for J0011 to J0019. For example, strT(23) is block 2, which is t3 or
                    ' DIV 13, at offset 3, which is J0013. Slot 60 is never read.
                    Dim strT(60) As String
                    For k As Integer = 0 To 59
                        ' Only the numeric slots are preset to "0". Slots 0, 10, 20, 30, 40 and 50
                        ' (the J0001 text) stay Nothing unless a value is copied in. For example,
                        ' k = 10 is skipped and k = 11 becomes "0".
                        If k Mod 10 <> 0 Then strT(k) = "0"
                    Next

                    ' When the join returns no row, every amount slot keeps "0" and is written
                    ' as zero, as for a NULL column.
                    If OdrData2.HasRows = True AndAlso OdrData2.Read() Then
                        ' A NULL amount leaves its slot at "0".
                        If IsDBNull(OdrData2("t1_J0001")) = False Then
                            ' This is the t1 block (DIV 11), which fills slots 0 to 9. Each
                            ' non-NULL field is assigned to a String element, so it is converted
                            ' to its text form here.
                            strT(0) = OdrData2("t1_J0001")
                        End If
                        If IsDBNull(OdrData2("t1_J0011")) = False Then
                            strT(1) = OdrData2("t1_J0011")
                        End If
                        If IsDBNull(OdrData2("t1_J0012")) = False Then
                            strT(2) = OdrData2("t1_J0012")
                        End If
                        If IsDBNull(OdrData2("t1_J0013")) = False Then
                            strT(3) = OdrData2("t1_J0013")
                        End If
                        If IsDBNull(OdrData2("t1_J0014")) = False Then
                            strT(4) = OdrData2("t1_J0014")
                        End If
                        If IsDBNull(OdrData2("t1_J0015")) = False Then
                            strT(5) = OdrData2("t1_J0015")
                        End If
                        If IsDBNull(OdrData2("t1_J0016")) = False Then
                            strT(6) = OdrData2("t1_J0016")
                        End If
                        If IsDBNull(OdrData2("t1_J0017")) = False Then
                            strT(7) = OdrData2("t1_J0017")
                        End If
                        If IsDBNull(OdrData2("t1_J0018")) = False Then
                            strT(8) = OdrData2("t1_J0018")
                        End If
                        If IsDBNull(OdrData2("t1_J0019")) = False Then
                            strT(9) = OdrData2("t1_J0019")
                        End If
                        ' This is the t2 block (DIV 12), which fills slots 10 to 19 in the same
                        ' column order as t1.
                        If IsDBNull(OdrData2("t2_J0001")) = False Then
                            strT(10) = OdrData2("t2_J0001")
                        End If
                        If IsDBNull(OdrData2("t2_J0011")) = False Then
                            strT(11) = OdrData2("t2_J0011")
                        End If
                        If IsDBNull(OdrData2("t2_J0012")) = False Then
                            strT(12) = OdrData2("t2_J0012")
                        End If
                        If IsDBNull(OdrData2("t2_J0013")) = False Then
                            strT(13) = OdrData2("t2_J0013")
                        End If
                        If IsDBNull(OdrData2("t2_J0014")) = False Then
                            strT(14) = OdrData2("t2_J0014")
                        End If
                        If IsDBNull(OdrData2("t2_J0015")) = False Then
                            strT(15) = OdrData2("t2_J0015")
                        End If
                        If IsDBNull(OdrData2("t2_J0016")) = False Then
                            strT(16) = OdrData2("t2_J0016")
                        End If
                        If IsDBNull(OdrData2("t2_J0017")) = False Then
                            strT(17) = OdrData2("t2_J0017")
                        End If
                        If IsDBNull(OdrData2("t2_J0018")) = False Then
                            strT(18) = OdrData2("t2_J0018")
                        End If
                        If IsDBNull(OdrData2("t2_J0019")) = False Then
                            strT(19) = OdrData2("t2_J0019")
                        End If
                        ' This is the t3 block (DIV 13), which fills slots 20 to 29.
                        If IsDBNull(OdrData2("t3_J0001")) = False Then
                            strT(20) = OdrData2("t3_J0001")
                        End If
                        If IsDBNull(OdrData2("t3_J0011")) = False Then
                            strT(21) = OdrData2("t3_J0011")
                        End If
                        If IsDBNull(OdrData2("t3_J0012")) = False Then
                            strT(22) = OdrData2("t3_J0012")
                        End If
                        If IsDBNull(OdrData2("t3_J0013")) = False Then
                            strT(23) = OdrData2("t3_J0013")
                        End If
                        If IsDBNull(OdrData2("t3_J0014")) = False Then
                            strT(24) = OdrData2("t3_J0014")
                        End If
                        If IsDBNull(OdrData2("t3_J0015")) = False Then
                            strT(25) = OdrData2("t3_J0015")
                        End If
                        If IsDBNull(OdrData2("t3_J0016")) = False Then
                            strT(26) = OdrData2("t3_J0016")
                        End If
                        If IsDBNull(OdrData2("t3_J0017")) = False Then
                            strT(27) = OdrData2("t3_J0017")
                        End If
                        If IsDBNull(OdrData2("t3_J0018")) = False Then
                            strT(28) = OdrData2("t3_J0018")
                        End If
                        If IsDBNull(OdrData2("t3_J0019")) = False Then
                            strT(29) = OdrData2("t3_J0019")
                        End If
                        ' This is the t4 block (DIV 14), which fills slots 30 to 39.
                        If IsDBNull(OdrData2("t4_J0001")) = False Then
                            strT(30) = OdrData2("t4_J0001")
                        End If
                        If IsDBNull(OdrData2("t4_J0011")) = False Then
                            strT(31) = OdrData2("t4_J0011")
                        End If
                        If IsDBNull(OdrData2("t4_J0012")) = False Then
                            strT(32) = OdrData2("t4_J0012")
                        End If
                        If IsDBNull(OdrData2("t4_J0013")) = False Then
                            strT(33) = OdrData2("t4_J0013")
                        End If
                        If IsDBNull(OdrData2("t4_J0014")) = False Then
                            strT(34) = OdrData2("t4_J0014")
                        End If
                        If IsDBNull(OdrData2("t4_J0015")) = False Then
                            strT(35) = OdrData2("t4_J0015")
                        End If
                        If IsDBNull(OdrData2("t4_J0016")) = False Then
                            strT(36) = OdrData2("t4_J0016")
                        End If
                        If IsDBNull(OdrData2("t4_J0017")) = False Then
                            strT(37) = OdrData2("t4_J0017")
                        End If
                        If IsDBNull(OdrData2("t4_J0018")) = False Then
                            strT(38) = OdrData2("t4_J0018")
                        End If
                        If IsDBNull(OdrData2("t4_J0019")) = False Then
                            strT(39) = OdrData2("t4_J0019")
                        End If

                        ' This is the t5 block (DIV 15), which fills slots 40 to 49.
                        If IsDBNull(OdrData2("t5_J0001")) = False Then
                            strT(40) = OdrData2("t5_J0001")
                        End If
                        If IsDBNull(OdrData2("t5_J0011")) = False Then
                            strT(41) = OdrData2("t5_J0011")
                        End If
                        If IsDBNull(OdrData2("t5_J0012")) = False Then
                            strT(42) = OdrData2("t5_J0012")
                        End If
                        If IsDBNull(OdrData2("t5_J0013")) = False Then
                            strT(43) = OdrData2("t5_J0013")
                        End If
                        If IsDBNull(OdrData2("t5_J0014")) = False Then
                            strT(44) = OdrData2("t5_J0014")
                        End If
                        If IsDBNull(OdrData2("t5_J0015")) = False Then
                            strT(45) = OdrData2("t5_J0015")
                        End If
                        If IsDBNull(OdrData2("t5_J0016")) = False Then
                            strT(46) = OdrData2("t5_J0016")
                        End If
                        If IsDBNull(OdrData2("t5_J0017")) = False Then
                            strT(47) = OdrData2("t5_J0017")
                        End If
                        If IsDBNull(OdrData2("t5_J0018")) = False Then
                            strT(48) = OdrData2("t5_J0018")
                        End If
                        If IsDBNull(OdrData2("t5_J0019")) = False Then
                            strT(49) = OdrData2("t5_J0019")
                        End If

                        ' This is the t6 block (DIV 16), which fills slots 50 to 59. After this
                        ' block the reader is not read again, so any further joined rows are
                        ' ignored.
                        If IsDBNull(OdrData2("t6_J0001")) = False Then
                            strT(50) = OdrData2("t6_J0001")
                        End If
                        If IsDBNull(OdrData2("t6_J0011")) = False Then
                            strT(51) = OdrData2("t6_J0011")
                        End If
                        If IsDBNull(OdrData2("t6_J0012")) = False Then
                            strT(52) = OdrData2("t6_J0012")
                        End If
                        If IsDBNull(OdrData2("t6_J0013")) = False Then
                            strT(53) = OdrData2("t6_J0013")
                        End If
                        If IsDBNull(OdrData2("t6_J0014")) = False Then
                            strT(54) = OdrData2("t6_J0014")
                        End If
                        If IsDBNull(OdrData2("t6_J0015")) = False Then
                            strT(55) = OdrData2("t6_J0015")
                        End If
                        If IsDBNull(OdrData2("t6_J0016")) = False Then
                            strT(56) = OdrData2("t6_J0016")
                        End If
                        If IsDBNull(OdrData2("t6_J0017")) = False Then
                            strT(57) = OdrData2("t6_J0017")
                        End If
                        If IsDBNull(OdrData2("t6_J0018")) = False Then
                            strT(58) = OdrData2("t6_J0018")
                        End If
                        If IsDBNull(OdrData2("t6_J0019")) = False Then
                            strT(59) = OdrData2("t6_J0019")
                        End If

                    End If

                    ' Each local takes slot 10×(N−1)+offset, so t4_j0013 takes strT(33). The
                    ' numeric locals are later compared with 0 and passed to Decimal.Parse, so
                    ' each must hold numeric text. The "0" preset lets a missing row or a NULL
                    ' column pass through both and print as "0000000000000".
                    t1_j0001 = strT(0)
                    t2_j0001 = strT(10)
                    t3_j0001 = strT(20)
                    t4_j0001 = strT(30)
                    t5_j0001 = strT(40)
                    t6_j0001 = strT(50)
                    ' The J0011 values of the six DIV rows are written to output slots 86, 95,
                    ' 104, 113, 122 and 131, which are nine apart, one for each DIV row.
                    t1_j0011 = strT(1)
                    t2_j0011 = strT(11)
                    t3_j0011 = strT(21)
                    t4_j0011 = strT(31)
                    t5_j0011 = strT(41)
                    t6_j0011 = strT(51)
                    t1_j0012 = strT(2)
                    t2_j0012 = strT(12)
                    t3_j0012 = strT(22)
                    t4_j0012 = strT(32)
                    t5_j0012 = strT(42)
                    t6_j0012 = strT(52)
                    t1_j0013 = strT(3)
                    t2_j0013 = strT(13)
                    t3_j0013 = strT(23)
                    t4_j0013 = strT(33)
                    t5_j0013 = strT(43)
                    t6_j0013 = strT(53)
                    t1_j0014 = strT(4)
                    t2_j0014 = strT(14)
                    t3_j0014 = strT(24)
                    t4_j0014 = strT(34)
                    t5_j0014 = strT(44)
                    t6_j0014 = strT(54)
                    ' The J0015 values land at slots 90, 99, 108, 117, 126 and 135, and the DIV=10
                    ' row's J0015 at 81. They use the same sign-plus-12-digit format as every
                    ' other amount.
                    t1_j0015 = strT(5)
                    t2_j0015 = strT(15)
                    t3_j0015 = strT(25)
                    t4_j0015 = strT(35)
                    t5_j0015 = strT(45)
                    t6_j0015 = strT(55)
                    t1_j0016 = strT(6)
                    t2_j0016 = strT(16)
                    t3_j0016 = strT(26)
                    t4_j0016 = strT(36)
                    t5_j0016 = strT(46)
                    t6_j0016 = strT(56)
                    ' Every J0017 value, including the DIV=10 row's, is multiplied by 100000
                    ' before formatting. For example, 0.12345 becomes 12345 and is written
                    ' "0000000012345". A scaled value with more than 12 integer digits prints all
                    ' of its digits, so that field grows past 13 characters.
                    t1_j0017 = strT(7)
                    t2_j0017 = strT(17)
                    t3_j0017 = strT(27)
                    t4_j0017 = strT(37)
                    t5_j0017 = strT(47)
                    t6_j0017 = strT(57)
                    t1_j0018 = strT(8)
                    t2_j0018 = strT(18)
                    t3_j0018 = strT(28)
                    t4_j0018 = strT(38)
                    t5_j0018 = strT(48)
                    t6_j0018 = strT(58)
                    ' J0019 is the last column of each block. It lands at slots 94, 103, 112, 121,
                    ' 130 and 139, and the DIV=10 row's J0019 at 85, so slot 139 is the highest
                    ' slot this method writes.
                    t1_j0019 = strT(9)
                    t2_j0019 = strT(19)
                    t3_j0019 = strT(29)
                    t4_j0019 = strT(39)
                    t5_j0019 = strT(49)
                    t6_j0019 = strT(59)

                    ' OUTCNT is incremented before the record is filled, so the new record sits at
                    ' index OUTCNT and earlier records are kept. ReDim Preserve can change only
                    ' the last dimension of a multi-dimensional array, so the first bound must
                    ' stay 200 or the call throws. Each record has slots 0 to 200, and this method
                    ' fills 0 to 6, 47 to 53 and 77 to 139.
                    OUTCNT = OUTCNT + 1
                    ' The array grows by one element for every record, so each outer row copies
                    ' the whole array once.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year field is parsed and reduced to two digits; for example, a NENDO of
                    ' 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdrData("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is zero-padded to two digits, so 1 becomes "01" and 47
                    ' stays "47". A value of three or more digits prints in full.
                    JISYFDW(1, OUTCNT) = Val(OdrData("tb1_TCD")).ToString("00")
                    ' The insurer code is zero-padded to three digits, so 7 becomes "007" and 123
                    ' stays "123".
                    JISYFDW(2, OUTCNT) = Val(OdrData("tb1_HCD")).ToString("000")
                    ' Slot 3 holds the fixed value "03" in every record this method writes.
                    JISYFDW(3, OUTCNT) = "03"
                    ' Slot 4 stamps the day the method runs as six digits in yyMMdd form, so the
                    ' same data produces different output on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer's DIV is looked up by HCD and TCD. Val turns an
                    ' empty or non-numeric result into 0, and "0" writes at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrData("tb1_HCD") & " and TCD=" & OdrData("tb1_TCD"))).ToString("0")
                    ' Slot 6 is 84 spaces. The text slots 47 to 53 are padded with spaces up to 10
                    ' by modString.LenB; a value whose LenB is 10 or more is kept whole, not cut.
                    ' Each amount becomes a sign character ("0" when at least 0, "-" otherwise)
                    ' followed by its absolute value in 12 digits. For example, 1234 gives
                    ' "0000000001234" and −56 gives "-000000000056". The pattern has no decimal
                    ' point, so any fraction is rounded to a whole unit.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    '数量
                    JISYFDW(47, OUTCNT) = If(modString.LenB(OdrData("tb1_J0001")) < 10, _
                                             OdrData("tb1_J0001") & New String(" ", 10 - modString.LenB(OdrData("tb1_J0001"))), _
                                             OdrData("tb1_J0001"))
                    'トータル報酬単位数
                    JISYFDW(77, OUTCNT) = If(OdrData("tb1_J0011") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0011"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0011"))).ToString("000000000000"))
                    '区分支給限度基準額内単位数
                    JISYFDW(78, OUTCNT) = If(OdrData("tb1_J0012") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0012"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0012"))).ToString("000000000000"))
                    '福祉用具購入費保険対象単位数
                    JISYFDW(79, OUTCNT) = If(OdrData("tb1_J0013") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0013"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0013"))).ToString("000000000000"))
                    '特定複合型サービス費保険対象単位数
                    JISYFDW(80, OUTCNT) = If(OdrData("tb1_J0014") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0014"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0014"))).ToString("000000000000"))
                    '種目
                    JISYFDW(81, OUTCNT) = If(OdrData("tb1_J0015") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0015"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0015"))).ToString("000000000000"))
                    '保険外単位数
                    JISYFDW(82, OUTCNT) = If(OdrData("tb1_J0016") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0016"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0016"))).ToString("000000000000"))
                    '保険支払請求件数
                    JISYFDW(83, OUTCNT) = If(OdrData("tb1_J0017") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0017") * 100000)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0017") * 100000)).ToString("000000000000"))
                    '公費支払請求件数
                    JISYFDW(84, OUTCNT) = If(OdrData("tb1_J0018") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0018"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0018"))).ToString("000000000000"))
                    '実日数
                    JISYFDW(85, OUTCNT) = If(OdrData("tb1_J0019") >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0019"))).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(OdrData("tb1_J0019"))).ToString("000000000000"))

                    '福祉用具品目コード（1列目）
                    JISYFDW(48, OUTCNT) = If(modString.LenB(t1_j0001) < 10, _
                                             t1_j0001 & New String(" ", 10 - modString.LenB(t1_j0001)), _
                                             t1_j0001)
                    'トータル報酬単位数
                    JISYFDW(86, OUTCNT) = If(t1_j0011 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0011)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0011)).ToString("000000000000"))
                    '区分支給限度基準額内単位数
                    JISYFDW(87, OUTCNT) = If(t1_j0012 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0012)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0012)).ToString("000000000000"))
                    '福祉用具購入費保険対象単位数
                    JISYFDW(88, OUTCNT) = If(t1_j0013 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0013)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0013)).ToString("000000000000"))
                    '特定複合型サービス費保険対象単位数
                    JISYFDW(89, OUTCNT) = If(t1_j0014 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0014)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0014)).ToString("000000000000"))
                    '種目
                    JISYFDW(90, OUTCNT) = If(t1_j0015 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0015)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0015)).ToString("000000000000"))
                    '保険外単位数
                    JISYFDW(91, OUTCNT) = If(t1_j0016 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0016)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0016)).ToString("000000000000"))
                    '保険支払請求件数 ※介護福祉用具情報は小数点以下第5位までありますので再度×10万します
                    JISYFDW(92, OUTCNT) = If(t1_j0017 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0017 * 100000)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0017 * 100000)).ToString("000000000000"))
                    '公費支払請求件数
                    JISYFDW(93, OUTCNT) = If(t1_j0018 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0018)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0018)).ToString("000000000000"))
                    '実日数
                    JISYFDW(94, OUTCNT) = If(t1_j0019 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t1_j0019)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t1_j0019)).ToString("000000000000"))

                    '福祉用具品目コード（2列目）
                    JISYFDW(49, OUTCNT) = If(modString.LenB(t2_j0001) < 10, _
                                             t2_j0001 & New String(" ", 10 - modString.LenB(t2_j0001)), _
                                             t2_j0001)
                    'トータル報酬単位数
                    JISYFDW(95, OUTCNT) = If(t2_j0011 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0011)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0011)).ToString("000000000000"))
                    '区分支給限度基準額内単位数
                    JISYFDW(96, OUTCNT) = If(t2_j0012 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0012)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0012)).ToString("000000000000"))
                    '福祉用具購入費保険対象単位数
                    JISYFDW(97, OUTCNT) = If(t2_j0013 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0013)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0013)).ToString("000000000000"))
                    '特定複合型サービス費保険対象単位数
                    JISYFDW(98, OUTCNT) = If(t2_j0014 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0014)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0014)).ToString("000000000000"))
                    '種目
                    JISYFDW(99, OUTCNT) = If(t2_j0015 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0015)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0015)).ToString("000000000000"))
                    '保険外単位数
                    JISYFDW(100, OUTCNT) = If(t2_j0016 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0016)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0016)).ToString("000000000000"))
                    '保険支払請求件数 ※介護福祉用具情報は小数点以下第5位までありますので再度×10万します
                    JISYFDW(101, OUTCNT) = If(t2_j0017 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0017 * 100000)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0017 * 100000)).ToString("000000000000"))
                    '公費支払請求件数
                    JISYFDW(102, OUTCNT) = If(t2_j0018 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0018)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0018)).ToString("000000000000"))
                    '実日数
                    JISYFDW(103, OUTCNT) = If(t2_j0019 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t2_j0019)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t2_j0019)).ToString("000000000000"))

                    '福祉用具品目コード（3列目）
                    JISYFDW(50, OUTCNT) = If(modString.LenB(t3_j0001) < 10, _
                                             t3_j0001 & New String(" ", 10 - modString.LenB(t3_j0001)), _
                                             t3_j0001)
                    'トータル報酬単位数
                    JISYFDW(104, OUTCNT) = If(t3_j0011 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0011)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0011)).ToString("000000000000"))
                    '区分支給限度基準額内単位数
                    JISYFDW(105, OUTCNT) = If(t3_j0012 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0012)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0012)).ToString("000000000000"))
                    '福祉用具購入費保険対象単位数
                    JISYFDW(106, OUTCNT) = If(t3_j0013 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0013)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0013)).ToString("000000000000"))
                    '特定複合型サービス費保険対象単位数
                    JISYFDW(107, OUTCNT) = If(t3_j0014 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0014)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0014)).ToString("000000000000"))
                    '種目
                    JISYFDW(108, OUTCNT) = If(t3_j0015 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0015)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0015)).ToString("000000000000"))
                    '保険外単位数
                    JISYFDW(109, OUTCNT) = If(t3_j0016 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0016)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0016)).ToString("000000000000"))
                    '保険支払請求件数 ※介護福祉用具情報は小数点以下第5位までありますので再度×10万します
                    JISYFDW(110, OUTCNT) = If(t3_j0017 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0017 * 100000)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0017 * 100000)).ToString("000000000000"))
                    '公費支払請求件数
                    JISYFDW(111, OUTCNT) = If(t3_j0018 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0018)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0018)).ToString("000000000000"))
                    '実日数
                    JISYFDW(112, OUTCNT) = If(t3_j0019 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t3_j0019)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t3_j0019)).ToString("000000000000"))

                    '福祉用具品目コード（4列目）
                    JISYFDW(51, OUTCNT) = If(modString.LenB(t4_j0001) < 10, _
                                             t4_j0001 & New String(" ", 10 - modString.LenB(t4_j0001)), _
                                             t4_j0001)
                    'トータル報酬単位数
                    JISYFDW(113, OUTCNT) = If(t4_j0011 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0011)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0011)).ToString("000000000000"))
                    '区分支給限度基準額内単位数
                    JISYFDW(114, OUTCNT) = If(t4_j0012 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0012)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0012)).ToString("000000000000"))
                    '福祉用具購入費保険対象単位数
                    JISYFDW(115, OUTCNT) = If(t4_j0013 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0013)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0013)).ToString("000000000000"))
                    '特定複合型サービス費保険対象単位数
                    JISYFDW(116, OUTCNT) = If(t4_j0014 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0014)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0014)).ToString("000000000000"))
                    '種目
                    JISYFDW(117, OUTCNT) = If(t4_j0015 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0015)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0015)).ToString("000000000000"))
                    '保険外単位数
                    JISYFDW(118, OUTCNT) = If(t4_j0016 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0016)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0016)).ToString("000000000000"))
                    '保険支払請求件数 ※介護福祉用具情報は小数点以下第5位までありますので再度×10万します
                    JISYFDW(119, OUTCNT) = If(t4_j0017 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0017 * 100000)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0017 * 100000)).ToString("000000000000"))
                    '公費支払請求件数
                    JISYFDW(120, OUTCNT) = If(t4_j0018 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0018)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0018)).ToString("000000000000"))
                    '実日数
                    JISYFDW(121, OUTCNT) = If(t4_j0019 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t4_j0019)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t4_j0019)).ToString("000000000000"))

                    '福祉用具品目コード（5列目）
                    JISYFDW(52, OUTCNT) = If(modString.LenB(t5_j0001) < 10, _
                                             t5_j0001 & New String(" ", 10 - modString.LenB(t5_j0001)), _
                                             t5_j0001)
                    'トータル報酬単位数
                    JISYFDW(122, OUTCNT) = If(t5_j0011 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0011)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0011)).ToString("000000000000"))
                    '区分支給限度基準額内単位数
                    JISYFDW(123, OUTCNT) = If(t5_j0012 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0012)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0012)).ToString("000000000000"))
                    '福祉用具購入費保険対象単位数
                    JISYFDW(124, OUTCNT) = If(t5_j0013 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0013)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0013)).ToString("000000000000"))
                    '特定複合型サービス費保険対象単位数
                    JISYFDW(125, OUTCNT) = If(t5_j0014 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0014)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0014)).ToString("000000000000"))
                    '種目
                    JISYFDW(126, OUTCNT) = If(t5_j0015 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0015)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0015)).ToString("000000000000"))
                    '保険外単位数
                    JISYFDW(127, OUTCNT) = If(t5_j0016 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0016)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0016)).ToString("000000000000"))
                    '保険支払請求件数 ※介護福祉用具情報は小数点以下第5位までありますので再度×10万します
                    JISYFDW(128, OUTCNT) = If(t5_j0017 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0017 * 100000)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0017 * 100000)).ToString("000000000000"))
                    '公費支払請求件数
                    JISYFDW(129, OUTCNT) = If(t5_j0018 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0018)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0018)).ToString("000000000000"))
                    '実日数
                    JISYFDW(130, OUTCNT) = If(t5_j0019 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t5_j0019)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t5_j0019)).ToString("000000000000"))

                    '福祉用具品目コード（6列目）
                    JISYFDW(53, OUTCNT) = If(modString.LenB(t6_j0001) < 10, _
                                             t6_j0001 & New String(" ", 10 - modString.LenB(t6_j0001)), _
                                             t6_j0001)
                    'トータル報酬単位数
                    JISYFDW(131, OUTCNT) = If(t6_j0011 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0011)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0011)).ToString("000000000000"))
                    '区分支給限度基準額内単位数
                    JISYFDW(132, OUTCNT) = If(t6_j0012 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0012)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0012)).ToString("000000000000"))
                    '福祉用具購入費保険対象単位数
                    JISYFDW(133, OUTCNT) = If(t6_j0013 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0013)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0013)).ToString("000000000000"))
                    '特定複合型サービス費保険対象単位数
                    JISYFDW(134, OUTCNT) = If(t6_j0014 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0014)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0014)).ToString("000000000000"))
                    '種目
                    JISYFDW(135, OUTCNT) = If(t6_j0015 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0015)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0015)).ToString("000000000000"))
                    '保険外単位数
                    JISYFDW(136, OUTCNT) = If(t6_j0016 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0016)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0016)).ToString("000000000000"))
                    '保険支払請求件数 ※介護福祉用具情報は小数点以下第5位までありますので再度×10万します
                    JISYFDW(137, OUTCNT) = If(t6_j0017 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0017 * 100000)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0017 * 100000)).ToString("000000000000"))
                    '公費支払請求件数
                    JISYFDW(138, OUTCNT) = If(t6_j0018 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0018)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0018)).ToString("000000000000"))
                    '実日数
                    JISYFDW(139, OUTCNT) = If(t6_j0019 >= 0, _
                                             "0" & System.Math.Abs(Decimal.Parse(t6_j0019)).ToString("000000000000"), _
                                             "-" & System.Math.Abs(Decimal.Parse(t6_j0019)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name. Records finished before the failure stay in JISYFDW. Because
            ' OUTCNT is incremented and the array resized before formatting, a failure partway
            ' through a record leaves that record counted with only some of its slots filled.
            Throw New Exception("DJOY07041F03 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed first and the outer one last, in the reverse order of
            ' opening. Each is checked for Nothing, because a failure may happen before either was
            ' assigned.
            If OdrData2 IsNot Nothing Then OdrData2.Dispose()
            If IsNothing(OdrData) = False Then
                OdrData.Dispose()
            End If
        End Try

        ' True is the only value returned, since every failure leaves through the Throw above; a
        ' caller never receives False.
        Return True
    End Function

End Class
