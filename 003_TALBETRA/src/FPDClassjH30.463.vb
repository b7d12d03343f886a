' Collects JISY08F11C rows for one prefecture number, and optionally one insurer number, across a
' range of years, and turns each into one record of string fields in the shared two-dimensional
' array JISYFDW. For every DIV=53 header row the first query returns, a second query fetches the
' DIV 54 to 59 rows for the same NENDO, TCD and HCD through one six-way self-join. It flattens
' their 54 values into a staging array and copies them into fixed field slots. Numbers become
' 13-character strings: a sign character followed by twelve zero-padded digits. J0001 texts are
' space-padded until LenB reaches 10. Records are appended by incrementing the shared counter
' OUTCNT and growing JISYFDW, so the caller reads the results from those two members after the
' method returns True.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The parameters are spliced into SQL text. The two years go in as quoted strings with single
    ''' quotes doubled, and the prefecture and insurer numbers go in unquoted. An empty insurer
    ''' number means every insurer of the prefecture. The result is True whenever the method
    ''' finishes without an exception, including when no row matches; any failure is rethrown rather
    ''' than returned as False.
    ''' </summary>
    Public Function DJOY07013F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader for the first query's DIV=53 rows; the Do While loop walks it, and Finally
        ' disposes it.
        Dim objcmdF As OdbcDataReader = Nothing
        ' Reader for the per-row six-table lookup; it is replaced on every loop pass after the
        ' previous one is disposed, and the last one is disposed in Finally.
        Dim objcmd2 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL2 As String = ""


        ' First query: one row per DIV=53 record, carrying its key (NENDO, TCD, HCD), its J0001
        ' text and its eight numeric columns J0011 to J0015 and J0017 to J0019. These become the
        ' first group of each output record.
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
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F11C As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; any other value only
        ' adds an HCD equality test, and the rest of the two WHERE clauses is identical.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row passes only if its NENDO lies in the inclusive year range, its DIV is 53, its
            ' TCD/HCD pair exists in 保険者マスタ, the 報告マスタ row for the same pair has J_FPD equal to 1,
            ' and its HCD is none of the strings '901' through '914'. If 報告マスタ has no row for the
            ' pair, the subquery yields NULL, the comparison with 1 is not true, and the row is
            ' dropped.
            strSQL += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and   tb1.DIV=53 and  " _
            & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and  " _
            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above plus tb1.HCD equality; the insurer number is
            ' concatenated without quotes, just like the prefecture number.
            strSQL += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                    & "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                    & "  and   tb1.DIV=53 and  " _
                    & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and  " _
                    & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' The only assignment is at SKIP_PROC, which is reached only on the normal path, so this
        ' value is returned as True whenever no exception escapes.
        Dim kFlg As Boolean = False
        Try

            ' dbj.ExecuteSql2 runs the text built above and the loop reads its result as an
            ' OdbcDataReader.
            objcmdF = dbj.ExecuteSql2(strSQL)
            ' With no matching header rows the loop is skipped: nothing is added to JISYFDW,
            ' OUTCNT is unchanged, and the method still returns True.
            If objcmdF.HasRows = True Then

                ' Each header row produces exactly one output record, whether or not the detail
                ' lookup below finds anything.
                Do While objcmdF.Read()

                    ' NENDO is converted with CDate and rewritten as yyyy/MM/dd so the detail
                    ' query can compare it as a literal with the same column; for example, a NENDO
                    ' of 2019-04-01 is sent as '2019/04/01'.
                    Dim dt年度 As Date = CDate(objcmdF("tb1_NENDO"))
                    strSQL2 = ""
                    ' Second query: one row holding nine columns from each of six copies of
                    ' JISY08F11C, aliased t1 to t6, so all six detail records of the header come
                    ' back in a single row. Each column alias is prefixed with its copy name so
                    ' the reader can address it by name.
                    strSQL2 = strSQL2 & "SELECT " _
                    & "t1.J0001 As t1_J0001" _
                    & ",t1.J0011 As t1_J0011" _
                    & ",t1.J0012 As t1_J0012" _
                    & ",t1.J0013 As t1_J0013" _
                    & ",t1.J0014 As t1_J0014" _
                    & ",t1.J0015 As t1_J0015" _
                    & ",t1.J0017 As t1_J0017" _
                    & ",t1.J0018 As t1_J0018" _
                    & ",t1.J0019 As t1_J0019" _
                    & ",t2.J0001 As t2_J0001" _
                    & ",t2.J0011 As t2_J0011" _
                    & ",t2.J0012 As t2_J0012" _
                    & ",t2.J0013 As t2_J0013" _
                    & ",t2.J0014 As t2_J0014" _
                    & ",t2.J0015 As t2_J0015" _
                    & ",t2.J0017 As t2_J0017" _
                    & ",t2.J0018 As t2_J0018" _
                    & ",t2.J0019 As t2_J0019" _
                    & ",t3.J0001 As t3_J0001" _
                    & ",t3.J0011 As t3_J0011" _
                    & ",t3.J0012 As t3_J0012" _
                    & ",t3.J0013 As t3_J0013" _
                    & ",t3.J0014 As t3_J0014" _
                    & ",t3.J0015 As t3_J0015" _
                    & ",t3.J0017 As t3_J0017" _
                    & ",t3.J0018 As t3_J0018" _
                    & ",t3.J0019 As t3_J0019" _
                    & ",t4.J0001 As t4_J0001" _
                    & ",t4.J0011 As t4_J0011" _
                    & ",t4.J0012 As t4_J0012" _
                    & ",t4.J0013 As t4_J0013" _
                    & ",t4.J0014 As t4_J0014" _
                    & ",t4.J0015 As t4_J0015" _
                    & ",t4.J0017 As t4_J0017" _
                    & ",t4.J0018 As t4_J0018" _
                    & ",t4.J0019 As t4_J0019" _
                    & ",t5.J0001 As t5_J0001" _
                    & ",t5.J0011 As t5_J0011" _
                    & ",t5.J0012 As t5_J0012" _
                    & ",t5.J0013 As t5_J0013" _
                    & ",t5.J0014 As t5_J0014" _
                    & ",t5.J0015 As t5_J0015" _
                    & ",t5.J0017 As t5_J0017" _
                    & ",t5.J0018 As t5_J0018" _
                    & ",t5.J0019 As t5_J0019" _
                    & ",t6.J0001 As t6_J0001" _
                    & ",t6.J0011 As t6_J0011" _
                    & ",t6.J0012 As t6_J0012" _
                    & ",t6.J0013 As t6_J0013" _
                    & ",t6.J0014 As t6_J0014" _
                    & ",t6.J0015 As t6_J0015" _
                    & ",t6.J0017 As t6_J0017" _
                    & ",t6.J0018 As t6_J0018" _
                    & ",t6.J0019 As t6_J0019"
                    ' The table is joined to itself six times as an inner join. If any one of the
                    ' six DIV records is missing for this key, the query returns no row and every
                    ' value falls back to the defaults set in strArray.
                    strSQL2 = strSQL2 & " FROM " _
                    & "JISY08F11C As t1,JISY08F11C As t2,JISY08F11C As t3,JISY08F11C As t4,JISY08F11C As t5,JISY08F11C As t6"
                    ' All six copies must share NENDO, TCD and HCD with t1, and t1 is pinned to
                    ' the current header row's key; TCD and HCD are inserted without quotes.
                    strSQL2 = strSQL2 & " WHERE " _
                    & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                    & " t1.NENDO='" & dt年度.ToString("yyyy/MM/dd") & "' AND" _
                    & " t1.TCD=" & objcmdF("tb1_TCD") & " AND" _
                    & " t1.HCD=" & objcmdF("tb1_HCD")

                    ' The database evaluates 01+53 and the like, so t1 to t6 pick the DIV 54, 55,
                    ' 56, 57, 58 and 59 records. This order fixes which output group each copy
                    ' fills.
                    strSQL2 = strSQL2 & " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"

                    ' Disposing the previous pass's reader before opening a new one keeps at most
                    ' one detail reader open at a time.
                    If objcmd2 IsNot Nothing Then objcmd2.Dispose()
                    ' The detail query runs once per header row, so N header rows cost N extra
                    ' queries here plus N Refer2 calls further down.
                    objcmd2 = dbj.ExecuteSql2(strSQL2)

                    ' NEN, TDFKN and HKJSYN receive the J0001 text of the DIV 54, 55 and 56
                    ' records, and SMHM1 to SMHM3 receive that of DIV 57, 58 and 59.
                    Dim NEN As String = ""
                    Dim TDFKN As String = ""
                    Dim HKJSYN As String = ""

                    Dim SMHM1 As String = ""
                    ' Each BSC prefix stands for one DIV record and its digit for a column
                    ' position. BSCNEN is DIV 54, BSCSKJ 55, BSCZKA 56, BSCGSS 57, BSCSHD 58 and
                    ' BSCSMEAD 59. Suffixes 1 to 8 are J0011, J0012, J0013, J0014, J0015, J0017,
                    ' J0018 and J0019.
                    Dim BSCNEN1 As String = ""
                    Dim BSCSKJ1 As String = ""
                    Dim BSCZKA1 As String = ""
                    Dim BSCGSS1 As String = ""
                    Dim BSCSHD1 As String = ""
                    Dim BSCSMEAD1 As String = ""

                    Dim SMHM2 As String = ""
                    Dim BSCNEN2 As String = ""
                    Dim BSCSKJ2 As String = ""
                    Dim BSCZKA2 As String = ""
                    Dim BSCGSS2 As String = ""
                    Dim BSCSHD2 As String = ""
                    Dim BSCSMEAD2 As String = ""

                    Dim SMHM3 As String = ""
                    Dim BSCNEN3 As String = ""
                    Dim BSCSKJ3 As String = ""
                    Dim BSCZKA3 As String = ""
                    Dim BSCGSS3 As String = ""
                    Dim BSCSHD3 As String = ""
                    Dim BSCSMEAD3 As String = ""

                    Dim BSCNEN4 As String = ""
                    Dim BSCSKJ4 As String = ""
                    Dim BSCZKA4 As String = ""
                    Dim BSCGSS4 As String = ""
                    Dim BSCSHD4 As String = ""
                    Dim BSCSMEAD4 As String = ""

                    Dim BSCNEN5 As String = ""
                    Dim BSCSKJ5 As String = ""
                    Dim BSCZKA5 As String = ""
                    Dim BSCGSS5 As String = ""
                    Dim BSCSHD5 As String = ""
                    Dim BSCSMEAD5 As String = ""

                    Dim BSCNEN6 As String = ""
                    Dim BSCSKJ6 As String = ""
                    Dim BSCZKA6 As String = ""
                    Dim BSCGSS6 As String = ""
                    Dim BSCSHD6 As String = ""
                    Dim BSCSMEAD6 As String = ""

                    Dim BSCNEN7 As String = ""
                    Dim BSCSKJ7 As String = ""
                    Dim BSCZKA7 As String = ""
                    Dim BSCGSS7 As String = ""
                    Dim BSCSHD7 As String = ""
                    Dim BSCSMEAD7 As String = ""

                    Dim BSCNEN8 As String = ""
                    Dim BSCSKJ8 As String = ""
                    Dim BSCZKA8 As String = ""
                    Dim BSCGSS8 As String = ""
                    Dim BSCSHD8 As String = ""
                    Dim BSCSMEAD8 As String = ""

                    ' Staging array indexed as table*9 + column. Table 0 to 5 is t1 to t6; column
                    ' 0 is J0001, 1 to 5 are J0011 to J0015, and 6 to 8 are J0017 to J0019. For
                    ' example, t4_J0015 lands at 3*9+5 = 32. Only indices 0 to 53 are used; index
                    ' 54 is never touched.
                    Dim strArray(54) As String
                    ' Defaults of "0" go to the numeric slots except the J0017 ones (6, 15, 24,
                    ' 33, 42, 51). The J0001 slots 0, 9, 18, 27, 36, 45 and those six J0017 slots
                    ' start as Nothing and keep it when the detail row is missing or the column is
                    ' NULL.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        strArray(k) = "0"
                    Next
                    ' The defaults are overwritten only when the detail query returned a row, and
                    ' a NULL column still leaves its default in place.
                    If objcmd2.HasRows = True Then

                        ' Only the first row is read; with the key fixed on NENDO, TCD, HCD and
                        ' each DIV, any further rows would be ignored.
                        objcmd2.Read()

                        ' t1, the DIV 54 record, fills indices 0 to 8 in select-list order.
                        If IsDBNull(objcmd2("t1_J0001")) = False Then
                            ' Assigning the column's Object value to a String element relies on
                            ' Option Strict Off for the implicit conversion; the same applies to
                            ' every assignment below.
                            strArray(0) = objcmd2("t1_J0001")
                        End If
                        If IsDBNull(objcmd2("t1_J0011")) = False Then
                            strArray(1) = objcmd2("t1_J0011")
                        End If
                        If IsDBNull(objcmd2("t1_J0012")) = False Then
                            strArray(2) = objcmd2("t1_J0012")
                        End If
                        If IsDBNull(objcmd2("t1_J0013")) = False Then
                            strArray(3) = objcmd2("t1_J0013")
                        End If
                        If IsDBNull(objcmd2("t1_J0014")) = False Then
                            strArray(4) = objcmd2("t1_J0014")
                        End If
                        If IsDBNull(objcmd2("t1_J0015")) = False Then
                            strArray(5) = objcmd2("t1_J0015")
                        End If
                        If IsDBNull(objcmd2("t1_J0017")) = False Then
                            strArray(6) = objcmd2("t1_J0017")
                        End If
                        If IsDBNull(objcmd2("t1_J0018")) = False Then
                            strArray(7) = objcmd2("t1_J0018")
                        End If
                        If IsDBNull(objcmd2("t1_J0019")) = False Then
                            strArray(8) = objcmd2("t1_J0019")
                        End If

                        ' t2, the DIV 55 record, fills indices 9 to 17.
                        If IsDBNull(objcmd2("t2_J0001")) = False Then
                            strArray(9) = objcmd2("t2_J0001")
                        End If
                        If IsDBNull(objcmd2("t2_J0011")) = False Then
                            strArray(10) = objcmd2("t2_J0011")
                        End If
                        If IsDBNull(objcmd2("t2_J0012")) = False Then
                            strArray(11) = objcmd2("t2_J0012")
                        End If
                        If IsDBNull(objcmd2("t2_J0013")) = False Then
                            strArray(12) = objcmd2("t2_J0013")
                        End If
                        If IsDBNull(objcmd2("t2_J0014")) = False Then
                            strArray(13) = objcmd2("t2_J0014")
                        End If
                        If IsDBNull(objcmd2("t2_J0015")) = False Then
                            strArray(14) = objcmd2("t2_J0015")
                        End If
                        If IsDBNull(objcmd2("t2_J0017")) = False Then
                            strArray(15) = objcmd2("t2_J0017")
                        End If
                        If IsDBNull(objcmd2("t2_J0018")) = False Then
                            strArray(16) = objcmd2("t2_J0018")
                        End If

                        If IsDBNull(objcmd2("t2_J0019")) = False Then
                            strArray(17) = objcmd2("t2_J0019")
                        End If

                        ' t3, the DIV 56 record, fills indices 18 to 26.
                        If IsDBNull(objcmd2("t3_J0001")) = False Then
                            strArray(18) = objcmd2("t3_J0001")
                        End If
                        If IsDBNull(objcmd2("t3_J0011")) = False Then
                            strArray(19) = objcmd2("t3_J0011")
                        End If
                        If IsDBNull(objcmd2("t3_J0012")) = False Then
                            strArray(20) = objcmd2("t3_J0012")
                        End If
                        If IsDBNull(objcmd2("t3_J0013")) = False Then
                            strArray(21) = objcmd2("t3_J0013")
                        End If
                        If IsDBNull(objcmd2("t3_J0014")) = False Then
                            strArray(22) = objcmd2("t3_J0014")
                        End If
                        If IsDBNull(objcmd2("t3_J0015")) = False Then
                            strArray(23) = objcmd2("t3_J0015")
                        End If
                        If IsDBNull(objcmd2("t3_J0017")) = False Then
                            strArray(24) = objcmd2("t3_J0017")
                        End If
                        If IsDBNull(objcmd2("t3_J0018")) = False Then
                            strArray(25) = objcmd2("t3_J0018")
                        End If

                        If IsDBNull(objcmd2("t3_J0019")) = False Then
                            strArray(26) = objcmd2("t3_J0019")
                        End If

                        ' t4, the DIV 57 record, fills indices 27 to 35.
                        If IsDBNull(objcmd2("t4_J0001")) = False Then
                            strArray(27) = objcmd2("t4_J0001")
                        End If
                        If IsDBNull(objcmd2("t4_J0011")) = False Then
                            strArray(28) = objcmd2("t4_J0011")
                        End If
                        If IsDBNull(objcmd2("t4_J0012")) = False Then
                            strArray(29) = objcmd2("t4_J0012")
                        End If
                        If IsDBNull(objcmd2("t4_J0013")) = False Then
                            strArray(30) = objcmd2("t4_J0013")
                        End If
                        If IsDBNull(objcmd2("t4_J0014")) = False Then
                            strArray(31) = objcmd2("t4_J0014")
                        End If
                        If IsDBNull(objcmd2("t4_J0015")) = False Then
                            strArray(32) = objcmd2("t4_J0015")
                        End If
                        If IsDBNull(objcmd2("t4_J0017")) = False Then
                            strArray(33) = objcmd2("t4_J0017")
                        End If
                        If IsDBNull(objcmd2("t4_J0018")) = False Then
                            strArray(34) = objcmd2("t4_J0018")
                        End If

                        If IsDBNull(objcmd2("t4_J0019")) = False Then
                            strArray(35) = objcmd2("t4_J0019")
                        End If

                        ' t5, the DIV 58 record, fills indices 36 to 44.
                        If IsDBNull(objcmd2("t5_J0001")) = False Then
                            strArray(36) = objcmd2("t5_J0001")
                        End If
                        If IsDBNull(objcmd2("t5_J0011")) = False Then
                            strArray(37) = objcmd2("t5_J0011")
                        End If
                        If IsDBNull(objcmd2("t5_J0012")) = False Then
                            strArray(38) = objcmd2("t5_J0012")
                        End If
                        If IsDBNull(objcmd2("t5_J0013")) = False Then
                            strArray(39) = objcmd2("t5_J0013")
                        End If
                        If IsDBNull(objcmd2("t5_J0014")) = False Then
                            strArray(40) = objcmd2("t5_J0014")
                        End If
                        If IsDBNull(objcmd2("t5_J0015")) = False Then
                            strArray(41) = objcmd2("t5_J0015")
                        End If
                        If IsDBNull(objcmd2("t5_J0017")) = False Then
                            strArray(42) = objcmd2("t5_J0017")
                        End If
                        If IsDBNull(objcmd2("t5_J0018")) = False Then
                            strArray(43) = objcmd2("t5_J0018")
                        End If

                        If IsDBNull(objcmd2("t5_J0019")) = False Then
                            strArray(44) = objcmd2("t5_J0019")
                        End If

                        ' t6, the DIV 59 record, fills indices 45 to 53.
                        If IsDBNull(objcmd2("t6_J0001")) = False Then
                            strArray(45) = objcmd2("t6_J0001")
                        End If
                        If IsDBNull(objcmd2("t6_J0011")) = False Then
                            strArray(46) = objcmd2("t6_J0011")
                        End If
                        If IsDBNull(objcmd2("t6_J0012")) = False Then
                            strArray(47) = objcmd2("t6_J0012")
                        End If
                        If IsDBNull(objcmd2("t6_J0013")) = False Then
                            strArray(48) = objcmd2("t6_J0013")
                        End If
                        If IsDBNull(objcmd2("t6_J0014")) = False Then
                            strArray(49) = objcmd2("t6_J0014")
                        End If
                        If IsDBNull(objcmd2("t6_J0015")) = False Then
                            strArray(50) = objcmd2("t6_J0015")
                        End If
                        If IsDBNull(objcmd2("t6_J0017")) = False Then
                            strArray(51) = objcmd2("t6_J0017")
                        End If
                        If IsDBNull(objcmd2("t6_J0018")) = False Then
                            strArray(52) = objcmd2("t6_J0018")
                        End If

                        If IsDBNull(objcmd2("t6_J0019")) = False Then
                            strArray(53) = objcmd2("t6_J0019")
                        End If

                    End If


                    ' Unpacks the staging array; the six J0001 texts sit at the multiples of 9.
                    NEN = strArray(0)
                    TDFKN = strArray(9)
                    HKJSYN = strArray(18)

                    SMHM1 = strArray(27)
                    SMHM2 = strArray(36)
                    SMHM3 = strArray(45)


                    ' Each block of six takes one numeric column position from all six tables,
                    ' stepping by 9; for example, position 1 (J0011) reads indices 1, 10, 19, 28,
                    ' 37 and 46.
                    BSCNEN1 = strArray(1)
                    BSCSKJ1 = strArray(10)
                    BSCZKA1 = strArray(19)
                    BSCGSS1 = strArray(28)
                    BSCSHD1 = strArray(37)
                    BSCSMEAD1 = strArray(46)

                    BSCNEN2 = strArray(2)
                    BSCSKJ2 = strArray(11)
                    BSCZKA2 = strArray(20)
                    BSCGSS2 = strArray(29)
                    BSCSHD2 = strArray(38)
                    BSCSMEAD2 = strArray(47)

                    BSCNEN3 = strArray(3)
                    BSCSKJ3 = strArray(12)
                    BSCZKA3 = strArray(21)
                    BSCGSS3 = strArray(30)
                    BSCSHD3 = strArray(39)
                    BSCSMEAD3 = strArray(48)

                    BSCNEN4 = strArray(4)
                    BSCSKJ4 = strArray(13)
                    BSCZKA4 = strArray(22)
                    BSCGSS4 = strArray(31)
                    BSCSHD4 = strArray(40)
                    BSCSMEAD4 = strArray(49)

                    BSCNEN5 = strArray(5)
                    BSCSKJ5 = strArray(14)
                    BSCZKA5 = strArray(23)
                    BSCGSS5 = strArray(32)
                    BSCSHD5 = strArray(41)
                    BSCSMEAD5 = strArray(50)

                    BSCNEN6 = strArray(6)
                    BSCSKJ6 = strArray(15)
                    BSCZKA6 = strArray(24)
                    BSCGSS6 = strArray(33)
                    BSCSHD6 = strArray(42)
                    BSCSMEAD6 = strArray(51)

                    BSCNEN7 = strArray(7)
                    BSCSKJ7 = strArray(16)
                    BSCZKA7 = strArray(25)
                    BSCGSS7 = strArray(34)
                    BSCSHD7 = strArray(43)
                    BSCSMEAD7 = strArray(52)

                    BSCNEN8 = strArray(8)
                    BSCSKJ8 = strArray(17)
                    BSCZKA8 = strArray(26)
                    BSCGSS8 = strArray(35)
                    BSCSHD8 = strArray(44)
                    BSCSMEAD8 = strArray(53)


                    ' This method never resets OUTCNT, so each call appends after whatever records
                    ' earlier calls left. The first record of this call goes to the column one
                    ' past OUTCNT's value on entry.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why the record
                    ' number is the second index. Every pass reallocates and copies the whole
                    ' array, and field indices run from 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of the header's NENDO; for example, 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(objcmdF("tb1_NENDO")).ToString("yy") '***西暦年            char 001-012
                    ' Val turns the code into a number so ToString("00") can zero-pad it; for
                    ' example, 5 becomes "05", and a code of more than two digits is written in
                    ' full.
                    JISYFDW(1, OUTCNT) = Val(objcmdF("tb1_TCD")).ToString("00") '***都道府県番号          char 013-014
                    ' Same padding to three digits; for example, 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(objcmdF("tb1_HCD")).ToString("000") '***保険者番号            char 015-017
                    ' Fixed value for every record this method writes.
                    JISYFDW(3, OUTCNT) = "11" '***入力項目番号区分    char 018-019
                    ' Run date, not the data year, so the same data exported on another day gives
                    ' a different field 4.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") '***作成日付              char 020-025

                    ' One extra lookup per record. Refer2 is given table 保険者マスタ, column DIV and a
                    ' filter on this HCD and TCD. Its result passes through Val and is written
                    ' with format "0", so 2 becomes "2".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objcmdF("tb1_HCD") & " and TCD=" & objcmdF("tb1_TCD"))).ToString("0") '***広域組合区分          char 026-026
                    ' Fills the reserved range with 84 spaces so the record keeps its fixed width.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84) '***予備                           char 027-110

                    ' J0001 of the DIV=53 row is right-padded with spaces until LenB reaches 10; a
                    ' value whose LenB is already 10 or more is kept as is, not cut. For example,
                    ' a LenB of 6 gets 4 spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(objcmdF("tb1_J0001")) < 10, objcmdF("tb1_J0001") & New String(CChar(" "), 10 - LenB(objcmdF("tb1_J0001"))), objcmdF("tb1_J0001")) '***制度名                  char 239-248

                    '被保険者に関する事項　　　計
                    '異動者数　新規適用者数            num 001-012    ***被保険者サンインシンキテキヨウシャスウ
                    JISYFDW(77, OUTCNT) = If(objcmdF("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0011"))).ToString("000000000000"))
                    '異動者数　資格得喪                num 013-024    ***トクソウ
                    JISYFDW(78, OUTCNT) = If(objcmdF("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0012"))).ToString("000000000000"))
                    ' 異動者数　資格喪失被保険者のうち65歳以上の数 num 025-036    ***６５サイヨウ（異動者数　資格喪失被保
                    ' 資格喪失被保険者数のうち他の県内保険者資格取得者数 num 037-048    ***カクトクシャスウ（資格噴失被保険
                    '異動者数　資格喪失死亡者数        num 049-060    ***シボウシャスウ
                    '異動者数　資格喪失者数合計数      num 061-072    ***ソウスウ
                    JISYFDW(79, OUTCNT) = If(objcmdF("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0013"))).ToString("000000000000"))
                    ' Every numeric field follows one rule: a sign character ("0" when the value
                    ' is zero or positive, "-" otherwise), then the absolute value in twelve
                    ' zero-padded digits, 13 characters in all. For example, 123 becomes
                    ' "0000000000123" and -45 becomes "-000000000045". The format does not
                    ' truncate, so a value of more than twelve digits widens the field. Slots 77
                    ' to 84 carry the DIV=53 row's J0011 to J0019 columns.
                    JISYFDW(80, OUTCNT) = If(objcmdF("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objcmdF("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0015"))).ToString("000000000000"))
                    ' Only J0017 is multiplied by 100000 before formatting, and the twelve-zero
                    ' format has no decimal places, so any remaining fraction is rounded. For
                    ' example, 0.123456 becomes 12345.6 and is written "0000000012346".
                    JISYFDW(82, OUTCNT) = If(objcmdF("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(objcmdF("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objcmdF("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(objcmdF("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objcmdF("tb1_J0019"))).ToString("000000000000"))

                    '国民健康保険被保険者に関する事項　　　計
                    JISYFDW(48, OUTCNT) = If(LenB(NEN) < 10, NEN & New String(CChar(" "), 10 - LenB(NEN)), NEN) '***制度名                  char 239-248

                    '異動者数　新規適用者数            num 001-012    ***被保険者サンインシンキテキヨウシャスウ
                    JISYFDW(85, OUTCNT) = If(BSCNEN1 >= 0, "0" & Abs(Decimal.Parse(BSCNEN1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN1)).ToString("000000000000"))
                    '異動者数　資格得喪                num 013-024    ***トクソウ
                    JISYFDW(86, OUTCNT) = If(BSCNEN2 >= 0, "0" & Abs(Decimal.Parse(BSCNEN2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN2)).ToString("000000000000"))
                    ' 異動者数　資格喪失被保険者のうち65歳以上の数 num 025-036    ***６５サイヨウ（異動者数　資格喪失被保
                    ' 資格喪失被保険者数のうち他の県内保険者資格取得者数 num 037-048    ***カクトクシャスウ（資格噴失被保険
                    '異動者数　資格喪失死亡者数        num 049-060    ***シボウシャスウ
                    '異動者数　資格喪失者数合計数      num 061-072    ***ソウスウ
                    JISYFDW(87, OUTCNT) = If(BSCNEN3 >= 0, "0" & Abs(Decimal.Parse(BSCNEN3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN3)).ToString("000000000000"))
                    ' These String variables can be compared with 0 and multiplied only because
                    ' Option Strict Off converts them to numbers at run time. The "0" defaults
                    ' from strArray therefore come out as "0000000000000". This DIV 54 group fills
                    ' slots 85 to 92, with its text in slot 48.
                    JISYFDW(88, OUTCNT) = If(BSCNEN4 >= 0, "0" & Abs(Decimal.Parse(BSCNEN4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(BSCNEN5 >= 0, "0" & Abs(Decimal.Parse(BSCNEN5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN5)).ToString("000000000000"))
                    ' J0017 of the DIV 54 record, scaled by 100000 like slot 82 of the DIV=53 row.
                    JISYFDW(90, OUTCNT) = If(BSCNEN6 >= 0, "0" & Abs(Decimal.Parse(BSCNEN6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(BSCNEN7 >= 0, "0" & Abs(Decimal.Parse(BSCNEN7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(BSCNEN8 >= 0, "0" & Abs(Decimal.Parse(BSCNEN8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCNEN8)).ToString("000000000000"))

                    '国民健康保険被保険者に関する事項　　　病院
                    JISYFDW(49, OUTCNT) = If(LenB(TDFKN) < 10, TDFKN & New String(CChar(" "), 10 - LenB(TDFKN)), TDFKN) '***制度名                  char 239-248
                    '異動者数　新規適用者数            num 001-012    ***被保険者サンインシンキテキヨウシャスウ
                    JISYFDW(93, OUTCNT) = If(BSCSKJ1 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ1)).ToString("000000000000"))
                    '異動者数　資格得喪                num 013-024    ***トクソウ
                    JISYFDW(94, OUTCNT) = If(BSCSKJ2 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ2)).ToString("000000000000"))
                    ' 異動者数　資格喪失被保険者のうち65歳以上の数 num 025-036    ***６５サイヨウ（異動者数　資格喪失被保
                    ' 資格喪失被保険者数のうち他の県内保険者資格取得者数 num 037-048    ***カクトクシャスウ（資格噴失被保険
                    '異動者数　資格喪失死亡者数        num 049-060    ***シボウシャスウ
                    '異動者数　資格喪失者数合計数      num 061-072    ***ソウスウ
                    JISYFDW(95, OUTCNT) = If(BSCSKJ3 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ3)).ToString("000000000000"))
                    ' DIV 55 group. Every group puts its text at slot 47+g and its numbers at
                    ' 77+8g to 84+8g, where g is 0 for the DIV=53 row and 1 to 6 for DIV 54 to 59.
                    ' Here g=2 gives text slot 49 and numbers 93 to 100.
                    JISYFDW(96, OUTCNT) = If(BSCSKJ4 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(BSCSKJ5 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ5)).ToString("000000000000"))
                    ' J0017 of the DIV 55 record, scaled by 100000.
                    JISYFDW(98, OUTCNT) = If(BSCSKJ6 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ6 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(BSCSKJ7 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ7)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(BSCSKJ8 >= 0, "0" & Abs(Decimal.Parse(BSCSKJ8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSKJ8)).ToString("000000000000"))

                    '国民健康保険被保険者に関する事項　　　医科診療所
                    JISYFDW(50, OUTCNT) = If(LenB(HKJSYN) < 10, HKJSYN & New String(CChar(" "), 10 - LenB(HKJSYN)), HKJSYN) '***制度名                  char 239-248
                    '異動者数　新規適用者数            num 001-012    ***被保険者サンインシンキテキヨウシャスウ
                    JISYFDW(101, OUTCNT) = If(BSCZKA1 >= 0, "0" & Abs(Decimal.Parse(BSCZKA1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA1)).ToString("000000000000"))
                    '異動者数　資格得喪                num 013-024    ***トクソウ
                    JISYFDW(102, OUTCNT) = If(BSCZKA2 >= 0, "0" & Abs(Decimal.Parse(BSCZKA2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA2)).ToString("000000000000"))
                    ' 異動者数　資格喪失被保険者のうち65歳以上の数 num 025-036    ***６５サイヨウ（異動者数　資格喪失被保
                    ' 資格喪失被保険者数のうち他の県内保険者資格取得者数 num 037-048    ***カクトクシャスウ（資格噴失被保険
                    '異動者数　資格喪失死亡者数        num 049-060    ***シボウシャスウ
                    '異動者数　資格喪失者数合計数      num 061-072    ***ソウスウ
                    JISYFDW(103, OUTCNT) = If(BSCZKA3 >= 0, "0" & Abs(Decimal.Parse(BSCZKA3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA3)).ToString("000000000000"))
                    ' DIV 56 group, g=3: HKJSYN goes into slot 50 and BSCZKA1 to BSCZKA8 into
                    ' slots 101 to 108.
                    JISYFDW(104, OUTCNT) = If(BSCZKA4 >= 0, "0" & Abs(Decimal.Parse(BSCZKA4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA4)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(BSCZKA5 >= 0, "0" & Abs(Decimal.Parse(BSCZKA5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA5)).ToString("000000000000"))
                    ' J0017 of the DIV 56 record, scaled; for example, a stored 0.25 becomes 25000
                    ' and is written "0000000025000".
                    JISYFDW(106, OUTCNT) = If(BSCZKA6 >= 0, "0" & Abs(Decimal.Parse(BSCZKA6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA6 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(BSCZKA7 >= 0, "0" & Abs(Decimal.Parse(BSCZKA7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA7)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(BSCZKA8 >= 0, "0" & Abs(Decimal.Parse(BSCZKA8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCZKA8)).ToString("000000000000"))

                    '国民健康保険被保険者に関する事項　　　歯科診療所
                    JISYFDW(51, OUTCNT) = If(LenB(SMHM1) < 10, SMHM1 & New String(CChar(" "), 10 - LenB(SMHM1)), SMHM1) '***制度名                  char 239-248
                    '異動者数　新規適用者数            num 001-012    ***被保険者サンインシンキテキヨウシャスウ
                    JISYFDW(109, OUTCNT) = If(BSCGSS1 >= 0, "0" & Abs(Decimal.Parse(BSCGSS1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS1)).ToString("000000000000"))
                    '異動者数　資格得喪                num 013-024    ***トクソウ
                    JISYFDW(110, OUTCNT) = If(BSCGSS2 >= 0, "0" & Abs(Decimal.Parse(BSCGSS2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS2)).ToString("000000000000"))
                    ' 異動者数　資格喪失被保険者のうち65歳以上の数 num 025-036    ***６５サイヨウ（異動者数　資格喪失被保
                    ' 資格喪失被保険者数のうち他の県内保険者資格取得者数 num 037-048    ***カクトクシャスウ（資格噴失被保険
                    '異動者数　資格喪失死亡者数        num 049-060    ***シボウシャスウ
                    '異動者数　資格喪失者数合計数      num 061-072    ***ソウスウ
                    JISYFDW(111, OUTCNT) = If(BSCGSS3 >= 0, "0" & Abs(Decimal.Parse(BSCGSS3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS3)).ToString("000000000000"))
                    ' DIV 57 group, g=4: SMHM1 goes into slot 51 and BSCGSS1 to BSCGSS8 into slots
                    ' 109 to 116.
                    JISYFDW(112, OUTCNT) = If(BSCGSS4 >= 0, "0" & Abs(Decimal.Parse(BSCGSS4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(BSCGSS5 >= 0, "0" & Abs(Decimal.Parse(BSCGSS5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS5)).ToString("000000000000"))
                    ' J0017 of the DIV 57 record, scaled. The sign test is made on the unscaled
                    ' value and Abs is applied after the multiplication, so -0.5 becomes
                    ' "-000000050000".
                    JISYFDW(114, OUTCNT) = If(BSCGSS6 >= 0, "0" & Abs(Decimal.Parse(BSCGSS6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS6 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(BSCGSS7 >= 0, "0" & Abs(Decimal.Parse(BSCGSS7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS7)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(BSCGSS8 >= 0, "0" & Abs(Decimal.Parse(BSCGSS8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCGSS8)).ToString("000000000000"))

                    '施術所
                    JISYFDW(52, OUTCNT) = If(LenB(SMHM2) < 10, SMHM2 & New String(CChar(" "), 10 - LenB(SMHM2)), SMHM2) '***制度名                  char 239-248
                    '異動者数　新規適用者数            num 001-012    ***被保険者サンインシンキテキヨウシャスウ
                    JISYFDW(117, OUTCNT) = If(BSCSHD1 >= 0, "0" & Abs(Decimal.Parse(BSCSHD1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD1)).ToString("000000000000"))
                    '異動者数　資格得喪                num 013-024    ***トクソウ
                    JISYFDW(118, OUTCNT) = If(BSCSHD2 >= 0, "0" & Abs(Decimal.Parse(BSCSHD2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD2)).ToString("000000000000"))
                    ' 異動者数　資格喪失被保険者のうち65歳以上の数 num 025-036    ***６５サイヨウ（異動者数　資格喪失被保
                    ' 資格喪失被保険者数のうち他の県内保険者資格取得者数 num 037-048    ***カクトクシャスウ（資格噴失被保険
                    '異動者数　資格喪失死亡者数        num 049-060    ***シボウシャスウ
                    '異動者数　資格喪失者数合計数      num 061-072    ***ソウスウ
                    JISYFDW(119, OUTCNT) = If(BSCSHD3 >= 0, "0" & Abs(Decimal.Parse(BSCSHD3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD3)).ToString("000000000000"))
                    ' DIV 58 group, g=5: SMHM2 goes into slot 52 and BSCSHD1 to BSCSHD8 into slots
                    ' 117 to 124.
                    JISYFDW(120, OUTCNT) = If(BSCSHD4 >= 0, "0" & Abs(Decimal.Parse(BSCSHD4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(BSCSHD5 >= 0, "0" & Abs(Decimal.Parse(BSCSHD5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD5)).ToString("000000000000"))
                    ' J0017 of the DIV 58 record, scaled by 100000.
                    JISYFDW(122, OUTCNT) = If(BSCSHD6 >= 0, "0" & Abs(Decimal.Parse(BSCSHD6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD6 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(BSCSHD7 >= 0, "0" & Abs(Decimal.Parse(BSCSHD7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD7)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(BSCSHD8 >= 0, "0" & Abs(Decimal.Parse(BSCSHD8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSHD8)).ToString("000000000000"))

                    '柔整
                    JISYFDW(53, OUTCNT) = If(LenB(SMHM3) < 10, SMHM3 & New String(CChar(" "), 10 - LenB(SMHM3)), SMHM3) '***制度名                  char 239-248
                    '異動者数　新規適用者数            num 001-012    ***被保険者サンインシンキテキヨウシャスウ
                    JISYFDW(125, OUTCNT) = If(BSCSMEAD1 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD1)).ToString("000000000000"))
                    '異動者数　資格得喪                num 013-024    ***トクソウ
                    JISYFDW(126, OUTCNT) = If(BSCSMEAD2 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD2)).ToString("000000000000"))
                    ' 異動者数　資格喪失被保険者のうち65歳以上の数 num 025-036    ***６５サイヨウ（異動者数　資格喪失被保
                    ' 資格喪失被保険者数のうち他の県内保険者資格取得者数 num 037-048    ***カクトクシャスウ（資格噴失被保険
                    '異動者数　資格喪失死亡者数        num 049-060    ***シボウシャスウ
                    '異動者数　資格喪失者数合計数      num 061-072    ***ソウスウ
                    JISYFDW(127, OUTCNT) = If(BSCSMEAD3 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD3)).ToString("000000000000"))
                    ' DIV 59 group, g=6: SMHM3 goes into slot 53 and BSCSMEAD1 to BSCSMEAD8 into
                    ' slots 125 to 132, the highest slot written. Slots 7 to 46, 54 to 76 and 133
                    ' to 200 are not set here and stay Nothing in a newly added record.
                    JISYFDW(128, OUTCNT) = If(BSCSMEAD4 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD4)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(BSCSMEAD5 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD5)).ToString("000000000000"))
                    ' J0017 of the DIV 59 record, scaled by 100000.
                    JISYFDW(130, OUTCNT) = If(BSCSMEAD6 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD6 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(BSCSMEAD7 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD7)).ToString("000000000000"))
                    ' Last field of the record; the loop then moves on to the next header row.
                    JISYFDW(132, OUTCNT) = If(BSCSMEAD8 >= 0, "0" & Abs(Decimal.Parse(BSCSMEAD8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(BSCSMEAD8)).ToString("000000000000"))


                Loop

            End If

            ' Leaving the Try block by GoTo still runs Finally, so both readers are disposed
            ' before control reaches SKIP_PROC.
            GoTo SKIP_PROC

        Catch e As Exception
            ' Any failure, whether from SQL, conversion or parsing, is rethrown with the method
            ' name prefixed and the original exception as the inner one. Records appended before
            ' the failure remain in JISYFDW and are counted in OUTCNT.
            Throw New Exception("DJOY07013F11 " & e.Message, e)
        Finally
            ' Runs on success and on failure alike, closing the detail reader before the header
            ' reader.
            If objcmd2 IsNot Nothing Then objcmd2.Dispose()
            If objcmdF IsNot Nothing Then objcmdF.Dispose()
        End Try

SKIP_PROC:
        ' Reached only on the normal path, so True signals completion, not that any record was
        ' written.
        kFlg = True

        Return kFlg

    End Function

End Class
