' Turns rows of JISY08F111 into formatted records in the shared two-dimensional array JISYFDW. A
' first query picks the DIV 19 totals rows for a range of years, one prefecture and either one
' insurer or all of them. For each such row, a second query joins the six rows with DIV 20 to 25
' that share its year, prefecture and insurer. Their 54 values pass through a flat string array
' and named locals, and then, together with the totals row's own values, into one new column of
' JISYFDW as padded labels and signed 13-character amounts. OUTCNT, kept by the class, rises by
' one per totals row, so the value it holds on entry decides where this call's records start.
' Queries run through dbj.ExecuteSql2 and one lookup through Refer2, and the function either
' returns True or throws.
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 柔整  償還払い
    ''' </summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県コード</param>
    Public Function DJOY07032F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers start as Nothing so the Finally block can tell which of them was ever
        ' opened and dispose only those.
        Dim MyRecordset As OdbcDataReader = Nothing
        ' One breakdown reader variable serves every iteration. Each new totals row replaces the
        ' reader, and the replaced one is disposed first.
        Dim MyKeyRecordset As OdbcDataReader = Nothing
        ' SQLSTR is built once, before the loop, and run once.
        Dim SQLSTR As String = ""
        ' SQLSTR2 is rebuilt for each totals row, because its WHERE clause quotes that row's year,
        ' prefecture and insurer.
        Dim SQLSTR2 As String = ""

        ' Every selected column carries a tb1_ alias, and the loop reads the reader only through
        ' these aliases. Renaming one here means renaming it at each read below as well.
        SQLSTR = "Select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        ' J0001 is never parsed as a number. It is copied as a label into slot 47 of the record.
        SQLSTR += ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0015 feed amount slots 77 to 81, in that order.
        SQLSTR += ", tb1.J0011 As tb1_J0011"
        SQLSTR += ", tb1.J0012 As tb1_J0012"
        SQLSTR += ", tb1.J0013 As tb1_J0013"
        SQLSTR += ", tb1.J0014 As tb1_J0014"
        SQLSTR += ", tb1.J0015 As tb1_J0015"
        ' J0017 feeds slot 82 and is the only totals column multiplied by 100000 before
        ' formatting.
        SQLSTR += ", tb1.J0017 As tb1_J0017"
        ' J0018 and J0019 feed slots 83 and 84 without scaling.
        SQLSTR += ", tb1.J0018 As tb1_J0018"
        SQLSTR += ", tb1.J0019 As tb1_J0019"
        SQLSTR += ", tb1.NENDO  As tb1_NENDO "
        SQLSTR += ", tb1.TCD  As tb1_TCD "
        SQLSTR += ", tb1.HCD  As tb1_HCD "
        ' The same table holds both the totals rows read here and the breakdown rows read by the
        ' second query, and only DIV tells them apart.
        SQLSTR += " from JISY08F111 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise only the given
        ' one. Both branches keep only DIV 19 totals rows, insurers present in 保険者マスタ under the
        ' same prefecture, insurers whose 報告マスタ J_FPD is 1, and codes other than 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted literals with single quotes doubled, and BETWEEN includes
            ' both ends. The prefecture code goes in through Val, so "13" gives 13 and non-numeric
            ' text gives 0.
            SQLSTR += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=19 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This is the same filter with the insurer code also reduced through Val, so "007"
            ' becomes 7.
            SQLSTR += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=19 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' RtnCode becomes True only after every totals row has been turned into a record.
        Dim RtnCode As Boolean = False

        ' The Try covers both queries and all formatting, so the Finally disposes the readers
        ' whether the loop ends normally or by an exception.
        Try

            'SQL実行
            MyRecordset = dbj.ExecuteSql2(SQLSTR)

            ' An empty selection appends nothing and still reports True.
            If MyRecordset.HasRows = True Then
                ' Each totals row read here yields exactly one record, whether or not its
                ' breakdown query finds anything. The reader moves forward only, so each row is
                ' visited once.
                Do Until MyRecordset.Read = False

                    ' The reader value is converted to Date implicitly, so a value that does not
                    ' convert throws and ends the run through the Catch.
                    Dim Nendo As Date
                    ' NENDO is held as a Date so the breakdown query can quote it back in
                    ' yyyy/MM/dd form as the key for all six rows.
                    Nendo = MyRecordset("tb1_NENDO")

                    ' Starting from an empty string keeps the previous row's WHERE clause from
                    ' carrying over.
                    SQLSTR2 = ""
                    ' The select list has nine columns for each of the six copies, 54 in all. Each
                    ' alias is prefixed t1_ to t6_ so that the same column from different copies
                    ' can be read apart.
                    SQLSTR2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Listing the table six times with comma joins lets one result row carry all
                    ' six breakdown rows side by side, and the WHERE clause below does the
                    ' matching.
                    SQLSTR2 += " FROM JISY08F111 As t1,JISY08F111 As t2,JISY08F111 As t3,JISY08F111 As t4,JISY08F111 As t5,JISY08F111 As t6"
                    ' TCD and HCD are spliced in unquoted, exactly as the first query returned
                    ' them, so all six breakdown rows must carry the same year, prefecture and
                    ' insurer as the totals row.
                    SQLSTR2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & Nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & MyRecordset("tb1_TCD") & " AND t1.HCD=" & MyRecordset("tb1_HCD")
                    ' DIV 19 is the totals row; 01+19 through 06+19 evaluate to 20 to 25, one
                    ' breakdown row each. The joins are inner, so if any of the six rows is absent
                    ' for this year, prefecture and insurer, the query returns no row at all.
                    SQLSTR2 += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    ' Disposing before reassignment matters because the variable is about to be
                    ' overwritten; otherwise the earlier reader would be left undisposed.
                    If MyKeyRecordset IsNot Nothing Then MyKeyRecordset.Dispose()
                    ' This reader is opened while MyRecordset is still being read, so two readers
                    ' are in use at once until the loop moves on.
                    MyKeyRecordset = dbj.ExecuteSql2(SQLSTR2)
                    ' Bounds 0 to 54 give 55 slots; only 0 to 53 are filled. Slot = (table−1)×9 +
                    ' column position, with columns in the order J0001, J0011 to J0015, J0017 to
                    ' J0019. For example, t4.J0013 goes to 3×9+3 = 30. An amount slot stays "0"
                    ' when no row came back or the column is NULL, and is written as zero.
                    Dim ArrDataArray(54) As String
                    ' The list skips slot 54 and two groups of slots. Slots 0, 9, 18, 27, 36 and
                    ' 45 take the J0001 labels, and slots 6, 15, 24, 33, 42 and 51 take J0017.
                    ' These stay Nothing unless the breakdown row supplies a non-NULL value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ' The zero is stored as text because every slot is a string that later
                        ' goes through CDbl and Decimal.Parse. CDbl("0") is 0, which passes the >=
                        ' 0 test and formats as "0000000000000".
                        ArrDataArray(k) = "0"
                    Next
                    ' HasRows guards the single Read below, so the result of Read is not checked.
                    ' With no row, every slot keeps the value set above.
                    If MyKeyRecordset.HasRows = True Then
                        ' Only the first joined row is used. A duplicated breakdown row for the
                        ' same key multiplies the join, and the extra rows are ignored.
                        MyKeyRecordset.Read()
                        ' Each non-NULL value is stored as a string through implicit conversion.
                        ' The numeric ones are turned back into numbers later by CDbl and
                        ' Decimal.Parse.
                        If Not IsDBNull(MyKeyRecordset("t1_J0001")) Then
                            ArrDataArray(0) = MyKeyRecordset("t1_J0001")
                        End If
                        ' Table t1 fills slots 0 to 8: its label in 0, then its eight amounts in 1
                        ' to 8.
                        If Not IsDBNull(MyKeyRecordset("t1_J0011")) Then
                            ArrDataArray(1) = MyKeyRecordset("t1_J0011")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t1_J0012")) Then
                            ArrDataArray(2) = MyKeyRecordset("t1_J0012")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t1_J0013")) Then
                            ArrDataArray(3) = MyKeyRecordset("t1_J0013")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t1_J0014")) Then
                            ArrDataArray(4) = MyKeyRecordset("t1_J0014")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t1_J0015")) Then
                            ArrDataArray(5) = MyKeyRecordset("t1_J0015")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t1_J0017")) Then
                            ArrDataArray(6) = MyKeyRecordset("t1_J0017")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t1_J0018")) Then
                            ArrDataArray(7) = MyKeyRecordset("t1_J0018")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t1_J0019")) Then
                            ArrDataArray(8) = MyKeyRecordset("t1_J0019")
                        End If
                        ' Table t2 fills slots 9 to 17.
                        If Not IsDBNull(MyKeyRecordset("t2_J0001")) Then
                            ArrDataArray(9) = MyKeyRecordset("t2_J0001")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0011")) Then
                            ArrDataArray(10) = MyKeyRecordset("t2_J0011")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0012")) Then
                            ArrDataArray(11) = MyKeyRecordset("t2_J0012")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0013")) Then
                            ArrDataArray(12) = MyKeyRecordset("t2_J0013")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0014")) Then
                            ArrDataArray(13) = MyKeyRecordset("t2_J0014")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0015")) Then
                            ArrDataArray(14) = MyKeyRecordset("t2_J0015")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0017")) Then
                            ArrDataArray(15) = MyKeyRecordset("t2_J0017")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0018")) Then
                            ArrDataArray(16) = MyKeyRecordset("t2_J0018")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t2_J0019")) Then
                            ArrDataArray(17) = MyKeyRecordset("t2_J0019")
                        End If
                        ' Table t3 fills slots 18 to 26.
                        If Not IsDBNull(MyKeyRecordset("t3_J0001")) Then
                            ArrDataArray(18) = MyKeyRecordset("t3_J0001")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0011")) Then
                            ArrDataArray(19) = MyKeyRecordset("t3_J0011")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0012")) Then
                            ArrDataArray(20) = MyKeyRecordset("t3_J0012")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0013")) Then
                            ArrDataArray(21) = MyKeyRecordset("t3_J0013")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0014")) Then
                            ArrDataArray(22) = MyKeyRecordset("t3_J0014")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0015")) Then
                            ArrDataArray(23) = MyKeyRecordset("t3_J0015")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0017")) Then
                            ArrDataArray(24) = MyKeyRecordset("t3_J0017")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0018")) Then
                            ArrDataArray(25) = MyKeyRecordset("t3_J0018")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t3_J0019")) Then
                            ArrDataArray(26) = MyKeyRecordset("t3_J0019")
                        End If
                        ' Table t4 fills slots 27 to 35.
                        If Not IsDBNull(MyKeyRecordset("t4_J0001")) Then
                            ArrDataArray(27) = MyKeyRecordset("t4_J0001")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0011")) Then
                            ArrDataArray(28) = MyKeyRecordset("t4_J0011")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0012")) Then
                            ArrDataArray(29) = MyKeyRecordset("t4_J0012")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0013")) Then
                            ArrDataArray(30) = MyKeyRecordset("t4_J0013")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0014")) Then
                            ArrDataArray(31) = MyKeyRecordset("t4_J0014")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0015")) Then
                            ArrDataArray(32) = MyKeyRecordset("t4_J0015")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0017")) Then
                            ArrDataArray(33) = MyKeyRecordset("t4_J0017")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0018")) Then
                            ArrDataArray(34) = MyKeyRecordset("t4_J0018")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t4_J0019")) Then
                            ArrDataArray(35) = MyKeyRecordset("t4_J0019")
                        End If
                        ' Table t5 fills slots 36 to 44.
                        If Not IsDBNull(MyKeyRecordset("t5_J0001")) Then
                            ArrDataArray(36) = MyKeyRecordset("t5_J0001")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0011")) Then
                            ArrDataArray(37) = MyKeyRecordset("t5_J0011")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0012")) Then
                            ArrDataArray(38) = MyKeyRecordset("t5_J0012")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0013")) Then
                            ArrDataArray(39) = MyKeyRecordset("t5_J0013")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0014")) Then
                            ArrDataArray(40) = MyKeyRecordset("t5_J0014")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0015")) Then
                            ArrDataArray(41) = MyKeyRecordset("t5_J0015")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0017")) Then
                            ArrDataArray(42) = MyKeyRecordset("t5_J0017")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0018")) Then
                            ArrDataArray(43) = MyKeyRecordset("t5_J0018")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t5_J0019")) Then
                            ArrDataArray(44) = MyKeyRecordset("t5_J0019")
                        End If
                        ' Table t6 fills slots 45 to 53, the last slots written.
                        If Not IsDBNull(MyKeyRecordset("t6_J0001")) Then
                            ArrDataArray(45) = MyKeyRecordset("t6_J0001")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0011")) Then
                            ArrDataArray(46) = MyKeyRecordset("t6_J0011")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0012")) Then
                            ArrDataArray(47) = MyKeyRecordset("t6_J0012")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0013")) Then
                            ArrDataArray(48) = MyKeyRecordset("t6_J0013")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0014")) Then
                            ArrDataArray(49) = MyKeyRecordset("t6_J0014")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0015")) Then
                            ArrDataArray(50) = MyKeyRecordset("t6_J0015")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0017")) Then
                            ArrDataArray(51) = MyKeyRecordset("t6_J0017")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0018")) Then
                            ArrDataArray(52) = MyKeyRecordset("t6_J0018")
                        End If
                        If Not IsDBNull(MyKeyRecordset("t6_J0019")) Then
                            ArrDataArray(53) = MyKeyRecordset("t6_J0019")
                        End If
                    End If

                    'ファイルフォーマット　Ｆ
                    Dim F27101 As String = ArrDataArray(0)
                    ' Names follow F27, a column digit c from 1 to 9, then the breakdown table nn
                    ' from 01 to 06, taken from slot (nn−1)×9 + (c−1). For example, F27305 is slot
                    ' 4×9+2 = 38.
                    Dim F27102 As String = ArrDataArray(9)
                    Dim F27103 As String = ArrDataArray(18)
                    Dim F27104 As String = ArrDataArray(27)
                    Dim F27105 As String = ArrDataArray(36)
                    Dim F27106 As String = ArrDataArray(45)
                    ' The F272nn locals hold J0011 of table nn. Together with the F273nn to F279nn
                    ' locals, they are the inputs of amount slots 85 to 132.
                    Dim F27201 As String = ArrDataArray(1)
                    Dim F27202 As String = ArrDataArray(10)
                    Dim F27203 As String = ArrDataArray(19)
                    Dim F27204 As String = ArrDataArray(28)
                    Dim F27205 As String = ArrDataArray(37)
                    Dim F27206 As String = ArrDataArray(46)
                    Dim F27301 As String = ArrDataArray(2)
                    Dim F27302 As String = ArrDataArray(11)
                    Dim F27303 As String = ArrDataArray(20)
                    Dim F27304 As String = ArrDataArray(29)
                    Dim F27305 As String = ArrDataArray(38)
                    Dim F27306 As String = ArrDataArray(47)
                    Dim F27401 As String = ArrDataArray(3)
                    Dim F27402 As String = ArrDataArray(12)
                    Dim F27403 As String = ArrDataArray(21)
                    Dim F27404 As String = ArrDataArray(30)
                    Dim F27405 As String = ArrDataArray(39)
                    Dim F27406 As String = ArrDataArray(48)
                    Dim F27501 As String = ArrDataArray(4)
                    Dim F27502 As String = ArrDataArray(13)
                    Dim F27503 As String = ArrDataArray(22)
                    Dim F27504 As String = ArrDataArray(31)
                    Dim F27505 As String = ArrDataArray(40)
                    Dim F27506 As String = ArrDataArray(49)
                    Dim F27601 As String = ArrDataArray(5)
                    Dim F27602 As String = ArrDataArray(14)
                    Dim F27603 As String = ArrDataArray(23)
                    Dim F27604 As String = ArrDataArray(32)
                    Dim F27605 As String = ArrDataArray(41)
                    Dim F27606 As String = ArrDataArray(50)
                    ' The F277nn locals hold J0017 of table nn, and they are the only locals
                    ' scaled by 100000 when formatted.
                    Dim F27701 As String = ArrDataArray(6)
                    Dim F27702 As String = ArrDataArray(15)
                    Dim F27703 As String = ArrDataArray(24)
                    Dim F27704 As String = ArrDataArray(33)
                    Dim F27705 As String = ArrDataArray(42)
                    Dim F27706 As String = ArrDataArray(51)
                    Dim F27801 As String = ArrDataArray(7)
                    Dim F27802 As String = ArrDataArray(16)
                    Dim F27803 As String = ArrDataArray(25)
                    Dim F27804 As String = ArrDataArray(34)
                    Dim F27805 As String = ArrDataArray(43)
                    Dim F27806 As String = ArrDataArray(52)
                    ' The F279nn locals hold J0019, the last amount of each table, which ends each
                    ' table's run of eight amount slots.
                    Dim F27901 As String = ArrDataArray(8)
                    Dim F27902 As String = ArrDataArray(17)
                    Dim F27903 As String = ArrDataArray(26)
                    Dim F27904 As String = ArrDataArray(35)
                    Dim F27905 As String = ArrDataArray(44)
                    Dim F27906 As String = ArrDataArray(53)

                    ' The count and the resized array take in this record before any amount is
                    ' parsed. An exception further down leaves a partly filled record already
                    ' counted in OUTCNT and present in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may change only the last dimension, so the first bound has to
                    ' stay 200 wherever JISYFDW is resized. Records are appended after whatever
                    ' OUTCNT already held.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year of NENDO is kept: a NENDO of 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(MyRecordset("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded: TCD 1 becomes "01" and HCD 7 becomes "007". Longer
                    ' values print in full and widen the field.
                    JISYFDW(1, OUTCNT) = Val(MyRecordset("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(MyRecordset("tb1_HCD")).ToString("000")
                    ' Slot 3 is the fixed text "05" in every record this function writes.
                    JISYFDW(3, OUTCNT) = "05"
                    ' This is the run date, so the same data written on another day differs in
                    ' this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val turns an empty or non-numeric lookup result into 0, and ToString("0")
                    ' keeps a single digit only for values under 10. The condition passed to
                    ' Refer2 names HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyRecordset("tb1_HCD") & " and TCD=" & MyRecordset("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a blank filler of 84 characters. Slots 7 to 46, 54 to 76 and 133
                    ' to 200 are not set by this function.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Labels go to slot 47 for the totals and 48 to 53 for the six tables. A label
                    ' whose LenB is under 10 gets 10−LenB trailing spaces; a longer label is kept
                    ' whole, not cut.
                    If LenB(MyRecordset("tb1_J0001")) < 10 Then
                        ' For example, a label with a LenB of 4 gets 10−4 = 6 spaces, bringing the
                        ' field to a LenB of 10.
                        JISYFDW(47, OUTCNT) = MyRecordset("tb1_J0001") & New String(" "c, 10 - LenB(MyRecordset("tb1_J0001")))
                    Else
                        JISYFDW(47, OUTCNT) = MyRecordset("tb1_J0001")
                    End If
                    ' Each amount becomes a 13-character field: "0" or "-" for the sign, then the
                    ' absolute value in 12 zero-padded digits, rounded to a whole number. 1234
                    ' gives "0000000001234", −56 gives "-000000000056", and −0.4 gives
                    ' "-000000000000". Values of 10^12 or more print all their digits and widen
                    ' the field. The totals row's columns are read without DBNull checks, so a
                    ' NULL there cannot be converted and ends the run through the Catch.
                    JISYFDW(77, OUTCNT) = If(MyRecordset("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0011"))).ToString("000000000000"))
                    ' For totals columns, the reader value itself is compared with 0 and then
                    ' handed to Decimal.Parse as text. The sign therefore comes from the stored
                    ' value and the digits from its parsed form.
                    JISYFDW(78, OUTCNT) = If(MyRecordset("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(MyRecordset("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(MyRecordset("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(MyRecordset("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as digits: 0.12345 gives "0000000012345". From 10,000,000 upward the scaled
                    ' value exceeds 12 digits and widens the field.
                    JISYFDW(82, OUTCNT) = If(MyRecordset("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 is formatted the same way as J0011, without scaling, and goes to slot
                    ' 83.
                    JISYFDW(83, OUTCNT) = If(MyRecordset("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(MyRecordset("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(MyRecordset("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyRecordset("tb1_J0019"))).ToString("000000000000"))

                    ' Table 01's label goes to slot 48, and each of the six labels follows the
                    ' same pad-or-keep rule as slot 47.
                    If LenB(F27101) < 10 Then
                        JISYFDW(48, OUTCNT) = F27101 & New String(" "c, 10 - LenB(F27101))
                    Else
                        JISYFDW(48, OUTCNT) = F27101
                    End If
                    ' Breakdown table nn fills amount slots 85+8×(nn−1) through 92+8×(nn−1), in
                    ' the same column order as slots 77 to 84. Table 03 lands in 101 to 108, with
                    ' its label in 47+nn = 50.
                    JISYFDW(85, OUTCNT) = If(CDbl(F27201) >= 0, "0" & Abs(Decimal.Parse(F27201)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27201)).ToString("000000000000"))
                    ' For breakdown values, the sign test uses CDbl on the stored string, so text
                    ' that is not numeric throws there before Decimal.Parse runs.
                    JISYFDW(86, OUTCNT) = If(CDbl(F27301) >= 0, "0" & Abs(Decimal.Parse(F27301)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27301)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(F27401) >= 0, "0" & Abs(Decimal.Parse(F27401)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27401)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(F27501) >= 0, "0" & Abs(Decimal.Parse(F27501)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27501)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(F27601) >= 0, "0" & Abs(Decimal.Parse(F27601)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27601)).ToString("000000000000"))
                    ' The string is multiplied by 100000 as a number, and the product reaches
                    ' Decimal.Parse as text: "0.5" gives 50000 and the field "0000000050000". The
                    ' sign is tested before scaling, which gives the same answer because the
                    ' factor is positive.
                    JISYFDW(90, OUTCNT) = If(CDbl(F27701) >= 0, "0" & Abs(Decimal.Parse(F27701 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27701 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(F27801) >= 0, "0" & Abs(Decimal.Parse(F27801)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27801)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(F27901) >= 0, "0" & Abs(Decimal.Parse(F27901)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27901)).ToString("000000000000"))

                    ' Table 02 puts its label in slot 49 and its amounts in slots 93 to 100, with
                    ' the scaled J0017 in slot 98.
                    If LenB(F27102) < 10 Then
                        JISYFDW(49, OUTCNT) = F27102 & New String(" "c, 10 - LenB(F27102))
                    Else
                        JISYFDW(49, OUTCNT) = F27102
                    End If
                    JISYFDW(93, OUTCNT) = If(CDbl(F27202) >= 0, "0" & Abs(Decimal.Parse(F27202)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27202)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(F27302) >= 0, "0" & Abs(Decimal.Parse(F27302)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27302)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(F27402) >= 0, "0" & Abs(Decimal.Parse(F27402)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27402)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(F27502) >= 0, "0" & Abs(Decimal.Parse(F27502)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27502)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(F27602) >= 0, "0" & Abs(Decimal.Parse(F27602)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27602)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(F27702) >= 0, "0" & Abs(Decimal.Parse(F27702 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27702 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(F27802) >= 0, "0" & Abs(Decimal.Parse(F27802)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27802)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(F27902) >= 0, "0" & Abs(Decimal.Parse(F27902)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27902)).ToString("000000000000"))

                    ' Within table 03, the scaled J0017 lands in slot 106.
                    If LenB(F27103) < 10 Then
                        JISYFDW(50, OUTCNT) = F27103 & New String(" "c, 10 - LenB(F27103))
                    Else
                        JISYFDW(50, OUTCNT) = F27103
                    End If
                    JISYFDW(101, OUTCNT) = If(CDbl(F27203) >= 0, "0" & Abs(Decimal.Parse(F27203)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27203)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(F27303) >= 0, "0" & Abs(Decimal.Parse(F27303)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27303)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(F27403) >= 0, "0" & Abs(Decimal.Parse(F27403)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27403)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(F27503) >= 0, "0" & Abs(Decimal.Parse(F27503)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27503)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(F27603) >= 0, "0" & Abs(Decimal.Parse(F27603)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27603)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(F27703) >= 0, "0" & Abs(Decimal.Parse(F27703 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27703 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(F27803) >= 0, "0" & Abs(Decimal.Parse(F27803)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27803)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(F27903) >= 0, "0" & Abs(Decimal.Parse(F27903)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27903)).ToString("000000000000"))

                    ' Table 04 puts its label in slot 51 and its amounts in slots 109 to 116, with
                    ' the scaled J0017 in slot 114.
                    If LenB(F27104) < 10 Then
                        JISYFDW(51, OUTCNT) = F27104 & New String(" "c, 10 - LenB(F27104))
                    Else
                        JISYFDW(51, OUTCNT) = F27104
                    End If
                    JISYFDW(109, OUTCNT) = If(CDbl(F27204) >= 0, "0" & Abs(Decimal.Parse(F27204)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27204)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(F27304) >= 0, "0" & Abs(Decimal.Parse(F27304)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27304)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(F27404) >= 0, "0" & Abs(Decimal.Parse(F27404)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27404)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(F27504) >= 0, "0" & Abs(Decimal.Parse(F27504)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27504)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(F27604) >= 0, "0" & Abs(Decimal.Parse(F27604)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27604)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(F27704) >= 0, "0" & Abs(Decimal.Parse(F27704 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27704 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(F27804) >= 0, "0" & Abs(Decimal.Parse(F27804)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27804)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(F27904) >= 0, "0" & Abs(Decimal.Parse(F27904)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27904)).ToString("000000000000"))

                    ' Table 05 puts its label in slot 52 and its amounts in slots 117 to 124, with
                    ' the scaled J0017 in slot 122.
                    If LenB(F27105) < 10 Then
                        JISYFDW(52, OUTCNT) = F27105 & New String(" "c, 10 - LenB(F27105))
                    Else
                        JISYFDW(52, OUTCNT) = F27105
                    End If
                    JISYFDW(117, OUTCNT) = If(CDbl(F27205) >= 0, "0" & Abs(Decimal.Parse(F27205)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27205)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(F27305) >= 0, "0" & Abs(Decimal.Parse(F27305)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27305)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(F27405) >= 0, "0" & Abs(Decimal.Parse(F27405)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27405)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(F27505) >= 0, "0" & Abs(Decimal.Parse(F27505)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27505)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(F27605) >= 0, "0" & Abs(Decimal.Parse(F27605)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27605)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(F27705) >= 0, "0" & Abs(Decimal.Parse(F27705 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27705 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(F27805) >= 0, "0" & Abs(Decimal.Parse(F27805)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27805)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(F27905) >= 0, "0" & Abs(Decimal.Parse(F27905)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27905)).ToString("000000000000"))

                    ' Table 06 puts its label in slot 53 and its amounts in slots 125 to 132. Slot
                    ' 132 is the highest slot this function fills.
                    If LenB(F27106) < 10 Then
                        JISYFDW(53, OUTCNT) = F27106 & New String(" "c, 10 - LenB(F27106))
                    Else
                        JISYFDW(53, OUTCNT) = F27106
                    End If
                    JISYFDW(125, OUTCNT) = If(CDbl(F27206) >= 0, "0" & Abs(Decimal.Parse(F27206)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27206)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(F27306) >= 0, "0" & Abs(Decimal.Parse(F27306)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27306)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(F27406) >= 0, "0" & Abs(Decimal.Parse(F27406)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27406)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(F27506) >= 0, "0" & Abs(Decimal.Parse(F27506)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27506)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(F27606) >= 0, "0" & Abs(Decimal.Parse(F27606)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27606)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(F27706) >= 0, "0" & Abs(Decimal.Parse(F27706 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27706 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(F27806) >= 0, "0" & Abs(Decimal.Parse(F27806)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27806)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(F27906) >= 0, "0" & Abs(Decimal.Parse(F27906)).ToString("000000000000"), "-" & Abs(Decimal.Parse(F27906)).ToString("000000000000"))

                Loop
            End If

            ' This line is reached once the loop ends, including when the totals query returned no
            ' rows at all.
            RtnCode = True

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner one.
            Throw New Exception("DJOY07032F05 " & ex.Message, ex)

        Finally
            ' The Finally also runs when the Catch rethrows. At that point only the most recent
            ' breakdown reader can still be open, since each earlier one was disposed before being
            ' replaced.
            If MyKeyRecordset IsNot Nothing Then MyKeyRecordset.Dispose()
            ' The totals reader is disposed last, after the breakdown reader that was opened while
            ' it was in use.
            If MyRecordset IsNot Nothing Then MyRecordset.Dispose()
        End Try

        ' This returns True whenever it returns at all. Every failure leaves through the Catch as
        ' an exception, so callers must catch it rather than test for False.
        Return RtnCode

    End Function

End Class
