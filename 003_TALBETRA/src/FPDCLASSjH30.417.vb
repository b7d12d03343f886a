' Reads yearly rows from JISY08KF711 and turns each one into a fixed-width output record, appended
' to the class-level array JISYFDW. A first query selects the DIV 16 rows for a year range, one
' prefecture code, optionally one insurer code, and one KBN. It keeps only insurers that exist in
' 保険者マスタ and whose 報告マスタ J_FPD is 1. For each such row, a second query joins the same table to
' itself six times to fetch the DIV 17 to 22 rows that share its NENDO, TCD, HCD and KBN. The base
' row and the six joined rows each fill one label field and nine signed, zero-padded amounts.
' OUTCNT grows by one per base row and is not reset here, so repeated calls add to earlier records
' rather than replace them.
Option Explicit On

Imports System
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' On a normal return the result is True; every failure is rethrown wrapped, so a caller never
    ''' receives False. g開始年度 and g終了年度 bound NENDO inclusively through BETWEEN. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read with Val, so "013" becomes 13 and text that does not start with digits
    ''' becomes 0. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every insurer of the prefecture.
    ''' </summary>
    Public Function DJOY070112F04(ByVal g開始年度 As String _
                                , ByVal g終了年度 As String _
                                , ByVal gKBN As String _
                                , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                               ) As Boolean
        'データ取り出し

        Dim cmd As OdbcDataReader = Nothing
        ' Detail reader, reopened once per base row; it is kept outside the loop so that the next
        ' pass and the Finally block can dispose it.
        Dim cmd2 As OdbcDataReader = Nothing
        ' Base query, built once before the loop and run a single time.
        Dim SQL As String = ""
        ' Detail query, rebuilt from empty for each base row using that row's key values.
        Dim SQL2 As String = ""

        '***基本情報***
        SQL = "Select "
        ' Columns are read back later by their tb1_ aliases, so renaming an alias here means
        ' changing every matching cmd(...) lookup below.
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        ' J0001 of the DIV 16 row becomes the label in JISYFDW slot 47, space-padded toward width
        ' 10.
        SQL += ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 become amount slots 77 to 85 in that same order.
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0016 As tb1_J0016"
        ' J0017 is the one amount that is multiplied by 100000 before it is formatted.
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD are selected again under the same aliases. Both copies hold the same
        ' column, so a lookup by alias returns the same value whichever copy it resolves to.
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        ' KBN ties each detail query to the same class as its base row.
        SQL += ", tb1.KBN  As tb1_KBN "
        ' The WHERE clause added below keeps rows with DIV 16 whose TCD/HCD pair exists in 保険者マスタ,
        ' whose 報告マスタ J_FPD equals 1, and whose HCD is not one of the text values '901' to '914'.
        ' A pair with no 報告マスタ row gives NULL in that comparison and is excluded.
        SQL += " from JISY08KF711 As tb1 "
        ' Both branches build the same filters, except that a non-empty insurer code adds tb1.HCD
        ' = Val(code); a change to any other filter must be made in both. Quotes in the years and
        ' in gKBN are doubled so they stay inside the single-quoted literals, for example a'b
        ' becomes a''b.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '登録した画面から履歴リストを押した場合
            SQL += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & "  and " _
                    & "  tb1.DIV=16" _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                    & " tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                    & "  and " _
                    & "  HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and " _
                    & "tb1.HCD<>'902' and " _
                    & "tb1.HCD<>'903' and " _
                    & "tb1.HCD<>'904' and " _
                    & "tb1.HCD<>'905' and " _
                    & "tb1.HCD<>'906' and " _
                    & "tb1.HCD<>'907' and " _
                    & "tb1.HCD<>'908' and " _
                    & "tb1.HCD<>'909' and " _
                    & "tb1.HCD<>'910' and " _
                    & "tb1.HCD<>'911' and " _
                    & "tb1.HCD<>'912' and " _
                    & "tb1.HCD<>'913' and " _
                    & "tb1.HCD<>'914') " _
                    & "  and " _
                    & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            '登録した画面から履歴リストを押した場合
            SQL += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                    & "  and " _
                    & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                    & "  and " _
                    & "  tb1.DIV=16" _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                    & " tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                    & "  and " _
                    & "  HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and " _
                    & "tb1.HCD<>'902' and " _
                    & "tb1.HCD<>'903' and " _
                    & "tb1.HCD<>'904' and " _
                    & "tb1.HCD<>'905' and " _
                    & "tb1.HCD<>'906' and " _
                    & "tb1.HCD<>'907' and " _
                    & "tb1.HCD<>'908' and " _
                    & "tb1.HCD<>'909' and " _
                    & "tb1.HCD<>'910' and " _
                    & "tb1.HCD<>'911' and " _
                    & "tb1.HCD<>'912' and " _
                    & "tb1.HCD<>'913' and " _
                    & "tb1.HCD<>'914') " _
                    & "  and " _
                    & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Sets the result before any query runs; the normal path later replaces it with True.
        DJOY070112F04 = False

        ' All database work sits in one Try, so the Finally below disposes both readers whether
        ' the loop ends normally or throws.
        Try
            ' dbj.ExecuteSql2 returns an open OdbcDataReader over the base rows. It reads forward
            ' only, so every tb1_ column this record needs must be read before the next Read.
            cmd = dbj.ExecuteSql2(SQL)

            ' With no matching base row, nothing is appended, OUTCNT and JISYFDW stay as they
            ' were, and the function still returns True.
            If cmd.HasRows Then
                ' Each base row produces exactly one output record, whether or not its six detail
                ' rows are found.
                While cmd.Read()
                    ' Converted to a Date so it can be rewritten as yyyy/MM/dd in the detail
                    ' query. In a .NET custom format the '/' is replaced by the current culture's
                    ' date separator. A NENDO that CDate cannot convert throws, and the Catch
                    ' below wraps that error.
                    Dim wNendo As Date = CDate(cmd("tb1_NENDO"))

                    'SQL作成（結合）
                    SQL2 = ""
                    ' Selects the label J0001 and the nine amounts J0011 to J0019 from each of t1
                    ' to t6, each aliased tN_Jxxxx so it can be read by name.
                    SQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' One alias per DIV value lets a single result row carry all six detail rows
                    ' side by side.
                    SQL2 += " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' Every alias is tied to t1 on NENDO, TCD, HCD and KBN, and t1 is tied to the
                    ' current base row. TCD and HCD are concatenated without quotes and KBN with
                    ' quotes. For example, TCD 13, HCD 101 and KBN 1 give t1.TCD=13 AND t1.HCD=101
                    ' AND t1.KBN = '1'.
                    SQL2 = SQL2 + " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" & " AND " & " t1.NENDO='" & wNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & cmd("tb1_TCD") & " AND t1.HCD=" & cmd("tb1_HCD") & " AND t1.KBN   = '" & cmd("tb1_KBN") & "'"
                    ' The database evaluates the sums, so t1 to t6 select DIV 17, 18, 19, 20, 21
                    ' and 22. If any one of those six rows is missing, the join returns no row at
                    ' all, and all six groups fall back to their preset values.
                    SQL2 += " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"

                    ' Disposes the previous pass's reader before replacing it, so at most one
                    ' detail reader is open beside the base reader.
                    If cmd2 IsNot Nothing Then cmd2.Dispose()
                    ' Opened while cmd is still positioned on its row, so this step depends on the
                    ' connection behind dbj allowing two open readers at once.
                    cmd2 = dbj.ExecuteSql2(SQL2)

                    '合計値保持用変数
                    Dim Fpdwork(60) As String
                    ' Fpdwork has slots 0 to 60. Only the amount slots are preset to "0", so when
                    ' no detail row is found every amount formats as zero.
                    For k As Integer = 0 To 59
                        ' Slots 0, 10, 20, 30, 40 and 50 are skipped, so a label slot stays
                        ' Nothing unless its J0001 is non-null.
                        If k Mod 10 <> 0 Then Fpdwork(k) = "0"
                    Next
                    ' Only the first detail row is used. HasRows guards the empty case, and Read
                    ' moves onto that row before any column is read.
                    If cmd2.HasRows AndAlso cmd2.Read() Then
                        'データ有り
                        If Not IsDBNull(cmd2("t1_J0001")) Then
                            ' A DBNull amount leaves its slot at "0". Slot layout: table tN fills
                            ' slots (N-1)*10 to (N-1)*10+9. J0001 goes in the first slot of each
                            ' group, and J0011 to J0019 fill the next nine. For example, t3_J0014
                            ' is slot 24. Slot 60 is never filled.
                            Fpdwork(0) = cmd2("t1_J0001")
                        End If

                        ' J0011 to J0019 of t1, the DIV 17 row, fill slots 1 to 9 in order.
                        If Not IsDBNull(cmd2("t1_J0011")) Then
                            Fpdwork(1) = cmd2("t1_J0011")
                        End If
                        If Not IsDBNull(cmd2("t1_J0012")) Then
                            Fpdwork(2) = cmd2("t1_J0012")
                        End If
                        If Not IsDBNull(cmd2("t1_J0013")) Then
                            Fpdwork(3) = cmd2("t1_J0013")
                        End If
                        If Not IsDBNull(cmd2("t1_J0014")) Then
                            Fpdwork(4) = cmd2("t1_J0014")
                        End If
                        If Not IsDBNull(cmd2("t1_J0015")) Then
                            Fpdwork(5) = cmd2("t1_J0015")
                        End If
                        If Not IsDBNull(cmd2("t1_J0016")) Then
                            Fpdwork(6) = cmd2("t1_J0016")
                        End If
                        If Not IsDBNull(cmd2("t1_J0017")) Then
                            Fpdwork(7) = cmd2("t1_J0017")
                        End If
                        If Not IsDBNull(cmd2("t1_J0018")) Then
                            Fpdwork(8) = cmd2("t1_J0018")
                        End If
                        If Not IsDBNull(cmd2("t1_J0019")) Then
                            Fpdwork(9) = cmd2("t1_J0019")
                        End If

                        ' Group for t2, the DIV 18 row.
                        If Not IsDBNull(cmd2("t2_J0001")) Then
                            Fpdwork(10) = cmd2("t2_J0001")
                        End If
                        If Not IsDBNull(cmd2("t2_J0011")) Then
                            Fpdwork(11) = cmd2("t2_J0011")
                        End If
                        If Not IsDBNull(cmd2("t2_J0012")) Then
                            Fpdwork(12) = cmd2("t2_J0012")
                        End If
                        If Not IsDBNull(cmd2("t2_J0013")) Then
                            Fpdwork(13) = cmd2("t2_J0013")
                        End If
                        If Not IsDBNull(cmd2("t2_J0014")) Then
                            Fpdwork(14) = cmd2("t2_J0014")
                        End If
                        If Not IsDBNull(cmd2("t2_J0015")) Then
                            Fpdwork(15) = cmd2("t2_J0015")
                        End If
                        If Not IsDBNull(cmd2("t2_J0016")) Then
                            Fpdwork(16) = cmd2("t2_J0016")
                        End If
                        If Not IsDBNull(cmd2("t2_J0017")) Then
                            Fpdwork(17) = cmd2("t2_J0017")
                        End If
                        If Not IsDBNull(cmd2("t2_J0018")) Then
                            Fpdwork(18) = cmd2("t2_J0018")
                        End If
                        If Not IsDBNull(cmd2("t2_J0019")) Then
                            Fpdwork(19) = cmd2("t2_J0019")
                        End If

                        ' Group for t3, the DIV 19 row.
                        If Not IsDBNull(cmd2("t3_J0001")) Then
                            Fpdwork(20) = cmd2("t3_J0001")
                        End If
                        If Not IsDBNull(cmd2("t3_J0011")) Then
                            Fpdwork(21) = cmd2("t3_J0011")
                        End If
                        If Not IsDBNull(cmd2("t3_J0012")) Then
                            Fpdwork(22) = cmd2("t3_J0012")
                        End If
                        If Not IsDBNull(cmd2("t3_J0013")) Then
                            Fpdwork(23) = cmd2("t3_J0013")
                        End If
                        If Not IsDBNull(cmd2("t3_J0014")) Then
                            Fpdwork(24) = cmd2("t3_J0014")
                        End If
                        If Not IsDBNull(cmd2("t3_J0015")) Then
                            Fpdwork(25) = cmd2("t3_J0015")
                        End If
                        If Not IsDBNull(cmd2("t3_J0016")) Then
                            Fpdwork(26) = cmd2("t3_J0016")
                        End If
                        If Not IsDBNull(cmd2("t3_J0017")) Then
                            Fpdwork(27) = cmd2("t3_J0017")
                        End If
                        If Not IsDBNull(cmd2("t3_J0018")) Then
                            Fpdwork(28) = cmd2("t3_J0018")
                        End If
                        If Not IsDBNull(cmd2("t3_J0019")) Then
                            Fpdwork(29) = cmd2("t3_J0019")
                        End If

                        ' Group for t4, the DIV 20 row.
                        If Not IsDBNull(cmd2("t4_J0001")) Then
                            Fpdwork(30) = cmd2("t4_J0001")
                        End If
                        If Not IsDBNull(cmd2("t4_J0011")) Then
                            Fpdwork(31) = cmd2("t4_J0011")
                        End If
                        If Not IsDBNull(cmd2("t4_J0012")) Then
                            Fpdwork(32) = cmd2("t4_J0012")
                        End If
                        If Not IsDBNull(cmd2("t4_J0013")) Then
                            Fpdwork(33) = cmd2("t4_J0013")
                        End If
                        If Not IsDBNull(cmd2("t4_J0014")) Then
                            Fpdwork(34) = cmd2("t4_J0014")
                        End If
                        If Not IsDBNull(cmd2("t4_J0015")) Then
                            Fpdwork(35) = cmd2("t4_J0015")
                        End If
                        If Not IsDBNull(cmd2("t4_J0016")) Then
                            Fpdwork(36) = cmd2("t4_J0016")
                        End If
                        If Not IsDBNull(cmd2("t4_J0017")) Then
                            Fpdwork(37) = cmd2("t4_J0017")
                        End If
                        If Not IsDBNull(cmd2("t4_J0018")) Then
                            Fpdwork(38) = cmd2("t4_J0018")
                        End If
                        If Not IsDBNull(cmd2("t4_J0019")) Then
                            Fpdwork(39) = cmd2("t4_J0019")
                        End If

                        ' Group for t5, the DIV 21 row.
                        If Not IsDBNull(cmd2("t5_J0001")) Then
                            Fpdwork(40) = cmd2("t5_J0001")
                        End If
                        If Not IsDBNull(cmd2("t5_J0011")) Then
                            Fpdwork(41) = cmd2("t5_J0011")
                        End If
                        If Not IsDBNull(cmd2("t5_J0012")) Then
                            Fpdwork(42) = cmd2("t5_J0012")
                        End If
                        If Not IsDBNull(cmd2("t5_J0013")) Then
                            Fpdwork(43) = cmd2("t5_J0013")
                        End If
                        If Not IsDBNull(cmd2("t5_J0014")) Then
                            Fpdwork(44) = cmd2("t5_J0014")
                        End If
                        If Not IsDBNull(cmd2("t5_J0015")) Then
                            Fpdwork(45) = cmd2("t5_J0015")
                        End If
                        If Not IsDBNull(cmd2("t5_J0016")) Then
                            Fpdwork(46) = cmd2("t5_J0016")
                        End If
                        If Not IsDBNull(cmd2("t5_J0017")) Then
                            Fpdwork(47) = cmd2("t5_J0017")
                        End If
                        If Not IsDBNull(cmd2("t5_J0018")) Then
                            Fpdwork(48) = cmd2("t5_J0018")
                        End If
                        If Not IsDBNull(cmd2("t5_J0019")) Then
                            Fpdwork(49) = cmd2("t5_J0019")
                        End If

                        ' Group for t6, the DIV 22 row; slot 60 is not used.
                        If Not IsDBNull(cmd2("t6_J0001")) Then
                            Fpdwork(50) = cmd2("t6_J0001")
                        End If
                        If Not IsDBNull(cmd2("t6_J0011")) Then
                            Fpdwork(51) = cmd2("t6_J0011")
                        End If
                        If Not IsDBNull(cmd2("t6_J0012")) Then
                            Fpdwork(52) = cmd2("t6_J0012")
                        End If
                        If Not IsDBNull(cmd2("t6_J0013")) Then
                            Fpdwork(53) = cmd2("t6_J0013")
                        End If
                        If Not IsDBNull(cmd2("t6_J0014")) Then
                            Fpdwork(54) = cmd2("t6_J0014")
                        End If
                        If Not IsDBNull(cmd2("t6_J0015")) Then
                            Fpdwork(55) = cmd2("t6_J0015")
                        End If
                        If Not IsDBNull(cmd2("t6_J0016")) Then
                            Fpdwork(56) = cmd2("t6_J0016")
                        End If
                        If Not IsDBNull(cmd2("t6_J0017")) Then
                            Fpdwork(57) = cmd2("t6_J0017")
                        End If
                        If Not IsDBNull(cmd2("t6_J0018")) Then
                            Fpdwork(58) = cmd2("t6_J0018")
                        End If
                        If Not IsDBNull(cmd2("t6_J0019")) Then
                            Fpdwork(59) = cmd2("t6_J0019")
                        End If
                    End If

                    'レコード毎に各項目をreturnする
                    Dim wk10 As String = Fpdwork(0)
                    ' The wk names transpose the slots. The leading digits give the item (1 for
                    ' J0001, 2 to 10 for J0011 to J0019) and the last digit gives the alias, 0 for
                    ' t1 up to 5 for t6. For example, wk83 = Fpdwork(37) is t4's J0017, slot 3*10
                    ' + 7.
                    Dim wk11 As String = Fpdwork(10)
                    Dim wk12 As String = Fpdwork(20)
                    Dim wk13 As String = Fpdwork(30)
                    Dim wk14 As String = Fpdwork(40)
                    Dim wk15 As String = Fpdwork(50)
                    ' Items 2 onward read slot alias*10 + item - 1. For example, wk20 = Fpdwork(1)
                    ' is t1's J0011 and wk25 = Fpdwork(51) is t6's J0011.
                    Dim wk20 As String = Fpdwork(1)
                    Dim wk21 As String = Fpdwork(11)
                    Dim wk22 As String = Fpdwork(21)
                    Dim wk23 As String = Fpdwork(31)
                    Dim wk24 As String = Fpdwork(41)
                    Dim wk25 As String = Fpdwork(51)
                    Dim wk30 As String = Fpdwork(2)
                    Dim wk31 As String = Fpdwork(12)
                    Dim wk32 As String = Fpdwork(22)
                    Dim wk33 As String = Fpdwork(32)
                    Dim wk34 As String = Fpdwork(42)
                    Dim wk35 As String = Fpdwork(52)
                    Dim wk40 As String = Fpdwork(3)
                    Dim wk41 As String = Fpdwork(13)
                    Dim wk42 As String = Fpdwork(23)
                    Dim wk43 As String = Fpdwork(33)
                    Dim wk44 As String = Fpdwork(43)
                    Dim wk45 As String = Fpdwork(53)
                    Dim wk50 As String = Fpdwork(4)
                    Dim wk51 As String = Fpdwork(14)
                    Dim wk52 As String = Fpdwork(24)
                    Dim wk53 As String = Fpdwork(34)
                    Dim wk54 As String = Fpdwork(44)
                    Dim wk55 As String = Fpdwork(54)
                    Dim wk60 As String = Fpdwork(5)
                    Dim wk61 As String = Fpdwork(15)
                    Dim wk62 As String = Fpdwork(25)
                    Dim wk63 As String = Fpdwork(35)
                    Dim wk64 As String = Fpdwork(45)
                    Dim wk65 As String = Fpdwork(55)
                    Dim wk70 As String = Fpdwork(6)
                    Dim wk71 As String = Fpdwork(16)
                    Dim wk72 As String = Fpdwork(26)
                    Dim wk73 As String = Fpdwork(36)
                    Dim wk74 As String = Fpdwork(46)
                    Dim wk75 As String = Fpdwork(56)
                    ' wk80 to wk85 hold J0017 for the six aliases, the item that is later
                    ' multiplied by 100000.
                    Dim wk80 As String = Fpdwork(7)
                    Dim wk81 As String = Fpdwork(17)
                    Dim wk82 As String = Fpdwork(27)
                    Dim wk83 As String = Fpdwork(37)
                    Dim wk84 As String = Fpdwork(47)
                    Dim wk85 As String = Fpdwork(57)
                    Dim wk90 As String = Fpdwork(8)
                    Dim wk91 As String = Fpdwork(18)
                    Dim wk92 As String = Fpdwork(28)
                    Dim wk93 As String = Fpdwork(38)
                    Dim wk94 As String = Fpdwork(48)
                    Dim wk95 As String = Fpdwork(58)
                    ' wk100 to wk105 hold J0019, the last slot of each group; for example, wk105 =
                    ' Fpdwork(59).
                    Dim wk100 As String = Fpdwork(9)
                    Dim wk101 As String = Fpdwork(19)
                    Dim wk102 As String = Fpdwork(29)
                    Dim wk103 As String = Fpdwork(39)
                    Dim wk104 As String = Fpdwork(49)
                    Dim wk105 As String = Fpdwork(59)

                    '合計レコード出力毎に項目をreturn
                    OUTCNT = OUTCNT + 1

                    ' OUTCNT has already been incremented, so this record goes into the new last
                    ' column. Preserve keeps earlier records. Under Preserve only the last
                    ' dimension can change, so the field dimension stays at 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Header fields come from the base row; slot 0 holds the last two digits of
                    ' NENDO's year.
                    JISYFDW(0, OUTCNT) = Date.Parse(cmd("tb1_NENDO")).ToString("yy")
                    ' Val followed by "00" pads the prefecture code to two digits, so 5 becomes
                    ' "05"; a code of 100 or more prints in full.
                    JISYFDW(1, OUTCNT) = Val(cmd("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits, so 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(cmd("tb1_HCD")).ToString("000")
                    ' Constant "04" in slot 3 for every record this method writes.
                    JISYFDW(3, OUTCNT) = "04"
                    ' Today's date as yyMMdd, read when each record is built rather than once per
                    ' call.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The value Refer2 returns for DIV in 保険者マスタ under this HCD and TCD, passed
                    ' through Val and formatted "0", so 2 prints as "2" with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD"))).ToString("0")
                    ' Slot 6 gets 84 spaces; slots 7 to 46 are not set by this method.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Label of the DIV 16 row, padded with spaces by 10 minus LenB. A LenB of 6
                    ' adds four spaces; a value with LenB of 10 or more is kept unchanged, not
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(cmd("tb1_J0001")) < 10, cmd("tb1_J0001") & New String(" "c, 10 - LenB(cmd("tb1_J0001"))), cmd("tb1_J0001"))
                    ' Amount format: "0" for zero or positive values or "-" for negatives, then
                    ' the absolute value in twelve digits, 13 characters in all. For example, 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". The format has no
                    ' decimal places, so any fraction is rounded off.
                    JISYFDW(77, OUTCNT) = If(cmd("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(cmd("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(cmd("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(cmd("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(cmd("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(cmd("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0016"))).ToString("000000000000"))
                    ' Slot 83 scales J0017 by 100000 before formatting, so 0.5 gives
                    ' "0000000050000".
                    JISYFDW(83, OUTCNT) = If(cmd("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(cmd("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(cmd("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"))

                    ' Group g runs from 0 for the base row to 6 for t6. It uses label slot 47+g
                    ' and amount slots 77+9g to 85+9g; here g is 1, for t1 (DIV 17), giving label
                    ' 48 and amounts 86 to 94.
                    JISYFDW(48, OUTCNT) = If(LenB(wk10) < 10, wk10 & New String(" "c, 10 - LenB(wk10)), wk10)
                    ' wk20 is a string, so both the >= 0 test and Decimal.Parse work from its
                    ' text. A slot still at its preset "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(wk20 >= 0, "0" & Math.Abs(Decimal.Parse(wk20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk20)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wk30 >= 0, "0" & Math.Abs(Decimal.Parse(wk30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk30)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wk40 >= 0, "0" & Math.Abs(Decimal.Parse(wk40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk40)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wk50 >= 0, "0" & Math.Abs(Decimal.Parse(wk50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk50)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wk60 >= 0, "0" & Math.Abs(Decimal.Parse(wk60)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk60)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wk70 >= 0, "0" & Math.Abs(Decimal.Parse(wk70)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk70)).ToString("000000000000"))
                    ' Slot 92 applies the same 100000 scaling to t1's J0017 as slot 83 applies to
                    ' the base row.
                    JISYFDW(92, OUTCNT) = If(wk80 >= 0, "0" & Math.Abs(Decimal.Parse(wk80 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk80 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wk90 >= 0, "0" & Math.Abs(Decimal.Parse(wk90)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk90)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wk100 >= 0, "0" & Math.Abs(Decimal.Parse(wk100)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk100)).ToString("000000000000"))

                    ' g is 2 here, for t2 (DIV 18): label 49 and amounts 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(wk11) < 10, wk11 & New String(" "c, 10 - LenB(wk11)), wk11)
                    JISYFDW(95, OUTCNT) = If(wk21 >= 0, "0" & Math.Abs(Decimal.Parse(wk21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk21)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wk31 >= 0, "0" & Math.Abs(Decimal.Parse(wk31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk31)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wk41 >= 0, "0" & Math.Abs(Decimal.Parse(wk41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk41)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wk51 >= 0, "0" & Math.Abs(Decimal.Parse(wk51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk51)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wk61 >= 0, "0" & Math.Abs(Decimal.Parse(wk61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk61)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wk71 >= 0, "0" & Math.Abs(Decimal.Parse(wk71)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk71)).ToString("000000000000"))
                    ' Scaled J0017 of t2, the same rule as slots 83 and 92.
                    JISYFDW(101, OUTCNT) = If(wk81 >= 0, "0" & Math.Abs(Decimal.Parse(wk81 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk81 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wk91 >= 0, "0" & Math.Abs(Decimal.Parse(wk91)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk91)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wk101 >= 0, "0" & Math.Abs(Decimal.Parse(wk101)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk101)).ToString("000000000000"))

                    ' g is 3, for t3 (DIV 19): label 50 and amounts 104 to 112, with the scaled
                    ' J0017 in 110.
                    JISYFDW(50, OUTCNT) = If(LenB(wk12) < 10, wk12 & New String(" "c, 10 - LenB(wk12)), wk12)
                    JISYFDW(104, OUTCNT) = If(wk22 >= 0, "0" & Math.Abs(Decimal.Parse(wk22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk22)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wk32 >= 0, "0" & Math.Abs(Decimal.Parse(wk32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk32)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wk42 >= 0, "0" & Math.Abs(Decimal.Parse(wk42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk42)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wk52 >= 0, "0" & Math.Abs(Decimal.Parse(wk52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk52)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wk62 >= 0, "0" & Math.Abs(Decimal.Parse(wk62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk62)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(wk72 >= 0, "0" & Math.Abs(Decimal.Parse(wk72)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk72)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(wk82 >= 0, "0" & Math.Abs(Decimal.Parse(wk82 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk82 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(wk92 >= 0, "0" & Math.Abs(Decimal.Parse(wk92)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk92)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(wk102 >= 0, "0" & Math.Abs(Decimal.Parse(wk102)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk102)).ToString("000000000000"))

                    ' g is 4, for t4 (DIV 20): label 51 and amounts 113 to 121, with the scaled
                    ' J0017 in 119.
                    JISYFDW(51, OUTCNT) = If(LenB(wk13) < 10, wk13 & New String(" "c, 10 - LenB(wk13)), wk13)
                    JISYFDW(113, OUTCNT) = If(wk23 >= 0, "0" & Math.Abs(Decimal.Parse(wk23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk23)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(wk33 >= 0, "0" & Math.Abs(Decimal.Parse(wk33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk33)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(wk43 >= 0, "0" & Math.Abs(Decimal.Parse(wk43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk43)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(wk53 >= 0, "0" & Math.Abs(Decimal.Parse(wk53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk53)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(wk63 >= 0, "0" & Math.Abs(Decimal.Parse(wk63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk63)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(wk73 >= 0, "0" & Math.Abs(Decimal.Parse(wk73)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk73)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(wk83 >= 0, "0" & Math.Abs(Decimal.Parse(wk83 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk83 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(wk93 >= 0, "0" & Math.Abs(Decimal.Parse(wk93)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk93)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(wk103 >= 0, "0" & Math.Abs(Decimal.Parse(wk103)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk103)).ToString("000000000000"))

                    ' g is 5, for t5 (DIV 21): label 52 and amounts 122 to 130, with the scaled
                    ' J0017 in 128.
                    JISYFDW(52, OUTCNT) = If(LenB(wk14) < 10, wk14 & New String(" "c, 10 - LenB(wk14)), wk14)
                    JISYFDW(122, OUTCNT) = If(wk24 >= 0, "0" & Math.Abs(Decimal.Parse(wk24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk24)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(wk34 >= 0, "0" & Math.Abs(Decimal.Parse(wk34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk34)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(wk44 >= 0, "0" & Math.Abs(Decimal.Parse(wk44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk44)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(wk54 >= 0, "0" & Math.Abs(Decimal.Parse(wk54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk54)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(wk64 >= 0, "0" & Math.Abs(Decimal.Parse(wk64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk64)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(wk74 >= 0, "0" & Math.Abs(Decimal.Parse(wk74)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk74)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(wk84 >= 0, "0" & Math.Abs(Decimal.Parse(wk84 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk84 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(wk94 >= 0, "0" & Math.Abs(Decimal.Parse(wk94)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk94)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(wk104 >= 0, "0" & Math.Abs(Decimal.Parse(wk104)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk104)).ToString("000000000000"))

                    ' g is 6, for t6 (DIV 22): label 53 and amounts 131 to 139. Slots 54 to 76 and
                    ' 140 to 200 are left unset by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(wk15) < 10, wk15 & New String(" "c, 10 - LenB(wk15)), wk15)
                    JISYFDW(131, OUTCNT) = If(wk25 >= 0, "0" & Math.Abs(Decimal.Parse(wk25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk25)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(wk35 >= 0, "0" & Math.Abs(Decimal.Parse(wk35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk35)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(wk45 >= 0, "0" & Math.Abs(Decimal.Parse(wk45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk45)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(wk55 >= 0, "0" & Math.Abs(Decimal.Parse(wk55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk55)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(wk65 >= 0, "0" & Math.Abs(Decimal.Parse(wk65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk65)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(wk75 >= 0, "0" & Math.Abs(Decimal.Parse(wk75)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk75)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(wk85 >= 0, "0" & Math.Abs(Decimal.Parse(wk85 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk85 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(wk95 >= 0, "0" & Math.Abs(Decimal.Parse(wk95)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk95)).ToString("000000000000"))
                    ' Last field written for this record; the loop then moves cmd to the next base
                    ' row.
                    JISYFDW(139, OUTCNT) = If(wk105 >= 0, "0" & Math.Abs(Decimal.Parse(wk105)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk105)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as the inner
            ' exception. Records appended before the failure stay in JISYFDW, and OUTCNT already
            ' counts them.
            Throw New Exception("DJOY070112F04 " & ex.Message, ex)
        Finally
            ' The detail reader is disposed first, then the base reader; the Nothing checks cover
            ' a failure that happens before either reader is opened.
            If cmd2 IsNot Nothing Then cmd2.Dispose()
            If cmd IsNot Nothing Then cmd.Dispose()
        End Try

        ' Reached only when the loop finishes without an exception, so a normal return is always
        ' True.
        DJOY070112F04 = True

    End Function

End Class
