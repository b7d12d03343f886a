' Builds fixed-width output rows, one per matching totals record, for a range of years and a
' prefecture, optionally narrowed to one insurer. DJOY0801F03 reads the DIV 16 rows of JISY09F11
' through dbj.ExecuteSql2. For each of those rows it runs a second query that joins the six DIV 17
' to 22 rows sharing the same year, prefecture and insurer. Text and amounts from both queries are
' formatted into a new column of the two-dimensional JISYFDW array. Its row count OUTCNT lives
' outside the method, so each call appends after whatever earlier calls left there. The
' System.Math import lets Abs be called unqualified.
Imports System.Math


Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every qualifying row has been appended. Any failure escapes as an
    ''' exception instead, so the False assigned before the Try is never what a caller receives. The
    ''' year bounds are inserted as quoted literals inside BETWEEN, which includes both ends. An
    ''' empty insurer number widens the search to every insurer of the prefecture. The prefecture
    ''' and insurer numbers pass through Val, so only their leading numeric value reaches the SQL.
    ''' </summary>
    Public Function DJOY0801F03(ByVal g開始年度 As String, _
                                  ByVal g終了年度 As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '// 任意様式３　短期	

        Dim adoRsTOKUTEI As System.Data.Odbc.OdbcDataReader = Nothing
        ' Inner reader for the six-category join. A new one is opened for each outer row and the
        ' previous one is disposed first, so at most one is alive at a time.
        Dim adoRsTOKUTEI_J As System.Data.Odbc.OdbcDataReader = Nothing

        ' Outer query text, built once before the loop starts.
        Dim strSQL As String = ""
        ' Holds the per-row join query, rebuilt from an empty string on each pass of the loop.
        Dim strSQL_T As String = ""

        ' Every column gets a tb1_ alias because the loop reads each value by alias name. Renaming
        ' an alias here means renaming its reader lookup as well.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is later written as space-padded text into field 47, and J0011 to J0019 as signed
        ' amounts into fields 77 to 85.
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY09F11 As tb1 "

        ' An empty insurer number drops the HCD condition, so every insurer of the prefecture that
        ' passes the remaining checks is included. Otherwise the two branches differ only by that
        ' one condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL literals.
            ' Val turns the prefecture text into a number: "13" gives 13, and non-numeric text
            ' gives 0. A row qualifies only if all of these hold: its insurer exists in 保険者マスタ for
            ' the same prefecture, its 報告マスタ J_FPD value is 1, and its HCD is not one of 901 to
            ' 914. A missing 報告マスタ row makes that comparison NULL, which also excludes the row.
            strSQL = strSQL & " where " & _
                             " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                             "  and " & _
                             "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                             " and  " & _
                             " tb1.DIV=16" & _
                             " and  " & _
                             " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                             " and  " & _
                             " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                             "  and " & _
                             "  HCD=tb1.HCD)=1" & _
                             " and " & _
                             " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val drops leading zeros and stops at the first non-digit, so an insurer number of
            ' "012" becomes tb1.HCD=12 in the query text.
            strSQL = strSQL & " where " & _
                             " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                             "  and " & _
                             "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                             "  and " & _
                             "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & _
                             " " & _
                             " and  " & _
                             " tb1.DIV=16" & _
                             " and  " & _
                             " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                             " and  " & _
                             " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                             "  and " & _
                             "  HCD=tb1.HCD)=1" & _
                             " and " & _
                             " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' データセットに再クエリー
        DJOY0801F03 = False
        Try
            ' ExecuteSql2 returns the reader that the loop walks and that Finally disposes.
            adoRsTOKUTEI = dbj.ExecuteSql2(strSQL)

            ' With no qualifying rows nothing is appended and OUTCNT is left unchanged, yet the
            ' method still returns True.
            If adoRsTOKUTEI.HasRows = True Then
                ' Read advances one row per pass, and the loop ends as soon as it returns False.
                Do Until adoRsTOKUTEI.Read() <> True

                    Dim YYYYMM As Date = Nothing
                    ' NENDO is held as a Date so it can be written into the join query in the
                    ' fixed yyyy/MM/dd form.
                    YYYYMM = adoRsTOKUTEI("tb1_NENDO")

                    strSQL_T = ""
                    ' The columns of all six aliases are renamed tN_J00xx so the ten values of
                    ' each category can be told apart within one result row.
                    strSQL_T = strSQL_T & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL_T = strSQL_T & " FROM JISY09F11 As t1,JISY09F11 As t2,JISY09F11 As t3,JISY09F11 As t4,JISY09F11 As t5,JISY09F11 As t6"
                    ' Alias t1 is pinned to the outer row's year, prefecture and insurer, and t2
                    ' to t6 are tied to t1 on those same three keys. TCD and HCD go into the text
                    ' exactly as the reader returns them, without quotes.
                    strSQL_T = strSQL_T & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                                        & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                                        & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                                        & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                                        & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                                        & " AND  t1.NENDO='" & YYYYMM.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & adoRsTOKUTEI("tb1_TCD") & " AND t1.HCD=" & adoRsTOKUTEI("tb1_HCD") & ""
                    ' The six category rows sit at DIV 17 through 22 (01+16 up to 06+16), one per
                    ' alias t1 to t6, while the totals row read by the outer query is DIV 16.
                    ' These are inner joins, so the query returns a row only when all six
                    ' categories exist for the same year, prefecture and insurer. If any one
                    ' category is absent, nothing comes back and every JD amount slot keeps "0".
                    strSQL_T = strSQL_T & " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"

                    ' Releases the reader left by the previous outer row before a new one is
                    ' opened. The last one is closed in Finally.
                    If adoRsTOKUTEI_J IsNot Nothing Then adoRsTOKUTEI_J.Dispose()
                    adoRsTOKUTEI_J = dbj.ExecuteSql2(strSQL_T)

                    ' Holds the joined row's values as strings, ten slots per category in alias
                    ' order.
                    Dim JD(60) As String
                    For k0 As Integer = 0 To 59
                        ' Amount slots start at "0" so the later numeric comparisons and parses
                        ' always have a number to work on. Name slots 0, 10, 20 up to 50 are left
                        ' as Nothing and stay so unless the joined row supplies them.
                        If k0 Mod 10 <> 0 Then JD(k0) = "0"
                    Next

                    ' AndAlso calls Read only when rows exist. Only the first joined row is used,
                    ' so any further row with the same keys and DIV values would be ignored.
                    If adoRsTOKUTEI_J.HasRows = True AndAlso adoRsTOKUTEI_J.Read() Then
                        ' Slot JD(10*k + i): k is the alias number minus one (t1 = 0 up to t6 =
                        ' 5), and i is 0 for J0001 and 1 to 9 for J0011 to J0019. For example,
                        ' JD(23) is t3.J0013. A NULL amount leaves its slot at "0".
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0001")) Then JD(0) = adoRsTOKUTEI_J("t1_J0001")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0011")) Then JD(1) = adoRsTOKUTEI_J("t1_J0011")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0012")) Then JD(2) = adoRsTOKUTEI_J("t1_J0012")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0013")) Then JD(3) = adoRsTOKUTEI_J("t1_J0013")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0014")) Then JD(4) = adoRsTOKUTEI_J("t1_J0014")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0015")) Then JD(5) = adoRsTOKUTEI_J("t1_J0015")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0016")) Then JD(6) = adoRsTOKUTEI_J("t1_J0016")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0017")) Then JD(7) = adoRsTOKUTEI_J("t1_J0017")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0018")) Then JD(8) = adoRsTOKUTEI_J("t1_J0018")
                        If Not IsDBNull(adoRsTOKUTEI_J("t1_J0019")) Then JD(9) = adoRsTOKUTEI_J("t1_J0019")

                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0001")) Then JD(10) = adoRsTOKUTEI_J("t2_J0001")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0011")) Then JD(11) = adoRsTOKUTEI_J("t2_J0011")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0012")) Then JD(12) = adoRsTOKUTEI_J("t2_J0012")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0013")) Then JD(13) = adoRsTOKUTEI_J("t2_J0013")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0014")) Then JD(14) = adoRsTOKUTEI_J("t2_J0014")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0015")) Then JD(15) = adoRsTOKUTEI_J("t2_J0015")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0016")) Then JD(16) = adoRsTOKUTEI_J("t2_J0016")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0017")) Then JD(17) = adoRsTOKUTEI_J("t2_J0017")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0018")) Then JD(18) = adoRsTOKUTEI_J("t2_J0018")
                        If Not IsDBNull(adoRsTOKUTEI_J("t2_J0019")) Then JD(19) = adoRsTOKUTEI_J("t2_J0019")

                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0001")) Then JD(20) = adoRsTOKUTEI_J("t3_J0001")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0011")) Then JD(21) = adoRsTOKUTEI_J("t3_J0011")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0012")) Then JD(22) = adoRsTOKUTEI_J("t3_J0012")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0013")) Then JD(23) = adoRsTOKUTEI_J("t3_J0013")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0014")) Then JD(24) = adoRsTOKUTEI_J("t3_J0014")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0015")) Then JD(25) = adoRsTOKUTEI_J("t3_J0015")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0016")) Then JD(26) = adoRsTOKUTEI_J("t3_J0016")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0017")) Then JD(27) = adoRsTOKUTEI_J("t3_J0017")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0018")) Then JD(28) = adoRsTOKUTEI_J("t3_J0018")
                        If Not IsDBNull(adoRsTOKUTEI_J("t3_J0019")) Then JD(29) = adoRsTOKUTEI_J("t3_J0019")

                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0001")) Then JD(30) = adoRsTOKUTEI_J("t4_J0001")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0011")) Then JD(31) = adoRsTOKUTEI_J("t4_J0011")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0012")) Then JD(32) = adoRsTOKUTEI_J("t4_J0012")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0013")) Then JD(33) = adoRsTOKUTEI_J("t4_J0013")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0014")) Then JD(34) = adoRsTOKUTEI_J("t4_J0014")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0015")) Then JD(35) = adoRsTOKUTEI_J("t4_J0015")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0016")) Then JD(36) = adoRsTOKUTEI_J("t4_J0016")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0017")) Then JD(37) = adoRsTOKUTEI_J("t4_J0017")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0018")) Then JD(38) = adoRsTOKUTEI_J("t4_J0018")
                        If Not IsDBNull(adoRsTOKUTEI_J("t4_J0019")) Then JD(39) = adoRsTOKUTEI_J("t4_J0019")

                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0001")) Then JD(40) = adoRsTOKUTEI_J("t5_J0001")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0011")) Then JD(41) = adoRsTOKUTEI_J("t5_J0011")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0012")) Then JD(42) = adoRsTOKUTEI_J("t5_J0012")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0013")) Then JD(43) = adoRsTOKUTEI_J("t5_J0013")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0014")) Then JD(44) = adoRsTOKUTEI_J("t5_J0014")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0015")) Then JD(45) = adoRsTOKUTEI_J("t5_J0015")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0016")) Then JD(46) = adoRsTOKUTEI_J("t5_J0016")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0017")) Then JD(47) = adoRsTOKUTEI_J("t5_J0017")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0018")) Then JD(48) = adoRsTOKUTEI_J("t5_J0018")
                        If Not IsDBNull(adoRsTOKUTEI_J("t5_J0019")) Then JD(49) = adoRsTOKUTEI_J("t5_J0019")

                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0001")) Then JD(50) = adoRsTOKUTEI_J("t6_J0001")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0011")) Then JD(51) = adoRsTOKUTEI_J("t6_J0011")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0012")) Then JD(52) = adoRsTOKUTEI_J("t6_J0012")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0013")) Then JD(53) = adoRsTOKUTEI_J("t6_J0013")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0014")) Then JD(54) = adoRsTOKUTEI_J("t6_J0014")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0015")) Then JD(55) = adoRsTOKUTEI_J("t6_J0015")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0016")) Then JD(56) = adoRsTOKUTEI_J("t6_J0016")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0017")) Then JD(57) = adoRsTOKUTEI_J("t6_J0017")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0018")) Then JD(58) = adoRsTOKUTEI_J("t6_J0018")
                        If Not IsDBNull(adoRsTOKUTEI_J("t6_J0019")) Then JD(59) = adoRsTOKUTEI_J("t6_J0019")
                    End If

                    ' Each JD_ name is the alias number minus one, followed by the column position
                    ' counted from one. So JD_ab holds JD(10a + b - 1): JD_23 is JD(22), which is
                    ' t3.J0012, and JD_510 is JD(59). The first group holds each category's J0001
                    ' text.
                    Dim JD_01 As String = JD(0)
                    Dim JD_11 As String = JD(10)
                    Dim JD_21 As String = JD(20)
                    Dim JD_31 As String = JD(30)
                    Dim JD_41 As String = JD(40)
                    Dim JD_51 As String = JD(50)

                    ' The second group, JD_x2, holds each category's J0011. Later groups follow
                    ' the same pattern, up to J0019 in JD_x10.
                    Dim JD_02 As String = JD(1)
                    Dim JD_12 As String = JD(11)
                    Dim JD_22 As String = JD(21)
                    Dim JD_32 As String = JD(31)
                    Dim JD_42 As String = JD(41)
                    Dim JD_52 As String = JD(51)

                    Dim JD_03 As String = JD(2)
                    Dim JD_13 As String = JD(12)
                    Dim JD_23 As String = JD(22)
                    Dim JD_33 As String = JD(32)
                    Dim JD_43 As String = JD(42)
                    Dim JD_53 As String = JD(52)

                    Dim JD_04 As String = JD(3)
                    Dim JD_14 As String = JD(13)
                    Dim JD_24 As String = JD(23)
                    Dim JD_34 As String = JD(33)
                    Dim JD_44 As String = JD(43)
                    Dim JD_54 As String = JD(53)

                    Dim JD_05 As String = JD(4)
                    Dim JD_15 As String = JD(14)
                    Dim JD_25 As String = JD(24)
                    Dim JD_35 As String = JD(34)
                    Dim JD_45 As String = JD(44)
                    Dim JD_55 As String = JD(54)

                    Dim JD_06 As String = JD(5)
                    Dim JD_16 As String = JD(15)
                    Dim JD_26 As String = JD(25)
                    Dim JD_36 As String = JD(35)
                    Dim JD_46 As String = JD(45)
                    Dim JD_56 As String = JD(55)

                    Dim JD_07 As String = JD(6)
                    Dim JD_17 As String = JD(16)
                    Dim JD_27 As String = JD(26)
                    Dim JD_37 As String = JD(36)
                    Dim JD_47 As String = JD(46)
                    Dim JD_57 As String = JD(56)

                    Dim JD_08 As String = JD(7)
                    Dim JD_18 As String = JD(17)
                    Dim JD_28 As String = JD(27)
                    Dim JD_38 As String = JD(37)
                    Dim JD_48 As String = JD(47)
                    Dim JD_58 As String = JD(57)

                    Dim JD_09 As String = JD(8)
                    Dim JD_19 As String = JD(18)
                    Dim JD_29 As String = JD(28)
                    Dim JD_39 As String = JD(38)
                    Dim JD_49 As String = JD(48)
                    Dim JD_59 As String = JD(58)

                    Dim JD_010 As String = JD(9)
                    Dim JD_110 As String = JD(19)
                    Dim JD_210 As String = JD(29)
                    Dim JD_310 As String = JD(39)
                    Dim JD_410 As String = JD(49)
                    Dim JD_510 As String = JD(59)


                    ' OUTCNT counts written rows and is kept outside this method, so each call
                    ' continues after earlier rows. ReDim Preserve can only resize the last
                    ' dimension. That is why the output row is the second subscript and the field
                    ' number the first, fixed at 0 to 200. This method assigns only fields 0 to 6,
                    ' 47 to 53 and 77 to 139 of each new column.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '--
                    JISYFDW(0, OUTCNT) = DateTime.Parse(adoRsTOKUTEI("tb1_NENDO")).ToString("yy")
                    ' Field 0 above keeps only the last two digits of the year. Here the
                    ' prefecture and insurer codes are zero-padded to two and three digits, so a
                    ' Val of 7 becomes "07" and a Val of 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(adoRsTOKUTEI("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(adoRsTOKUTEI("tb1_HCD")).ToString("000")
                    ' The same constant is written for every row this method produces.
                    JISYFDW(3, OUTCNT) = "03"
                    ' Stamped with the run day as six digits, so identical data gives a different
                    ' field 4 on each day the method runs.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer type is looked up by HCD and TCD as the EXISTS
                    ' check above does. ToString("0") applies no padding, so a value of 10 or more
                    ' writes two characters instead of one.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & adoRsTOKUTEI("tb1_HCD") & " and TCD=" & adoRsTOKUTEI("tb1_TCD"))).ToString("0")
                    '--
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")
                    '--
                    JISYFDW(47, OUTCNT) = If(LenB(adoRsTOKUTEI("tb1_J0001")) < 10, adoRsTOKUTEI("tb1_J0001") & StrDup(10 - LenB(adoRsTOKUTEI("tb1_J0001")), " "), adoRsTOKUTEI("tb1_J0001"))
                    ' Amount fields are 13 characters. The first is a sign character, "0" for zero
                    ' or above and "-" below zero, followed by the absolute value padded to 12
                    ' digits. For example, 1500 gives "0000000001500" and -1500 gives
                    ' "-000000001500". The format has no decimal point, so any fraction is rounded
                    ' to a whole number. Name field 47 above is padded on the right with spaces
                    ' until LenB reaches 10; a longer name is written unchanged, not cut.
                    JISYFDW(77, OUTCNT) = If(adoRsTOKUTEI("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(adoRsTOKUTEI("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(adoRsTOKUTEI("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(adoRsTOKUTEI("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(adoRsTOKUTEI("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(adoRsTOKUTEI("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is multiplied by 100000 before formatting, which keeps five
                    ' decimal places as whole digits. For example, 0.12345 becomes 12345 and is
                    ' written "0000000012345", and -0.5 becomes "-000000050000".
                    JISYFDW(83, OUTCNT) = If(adoRsTOKUTEI("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(adoRsTOKUTEI("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(adoRsTOKUTEI("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRsTOKUTEI("tb1_J0019"))).ToString("000000000000"))

                    '--
                    JISYFDW(48, OUTCNT) = If(LenB(JD_01) < 10, JD_01 & StrDup(10 - LenB(JD_01), " "), JD_01)
                    ' A JD amount left at "0", from a NULL column or a missing category row, is
                    ' written as zero. Category k (t1 to t6 as k = 0 to 5)
                    ' writes name field 48+k and numeric fields 86+9k to 94+9k. For example, t4
                    ' fills 51 and 113 to 121, matching the totals row's 47 and 77 to 85.
                    JISYFDW(86, OUTCNT) = If(JD_02 >= 0, "0" & Abs(Decimal.Parse(JD_02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_02)).ToString("000000000000"))
                    ' JD_02 to JD_010 are strings. The comparison with 0 and the Decimal.Parse
                    ' calls rely on late-bound conversion of that text to numbers, so each slot
                    ' must hold numeric text.
                    JISYFDW(87, OUTCNT) = If(JD_03 >= 0, "0" & Abs(Decimal.Parse(JD_03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_03)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(JD_04 >= 0, "0" & Abs(Decimal.Parse(JD_04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_04)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(JD_05 >= 0, "0" & Abs(Decimal.Parse(JD_05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_05)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(JD_06 >= 0, "0" & Abs(Decimal.Parse(JD_06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_06)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(JD_07 >= 0, "0" & Abs(Decimal.Parse(JD_07)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_07)).ToString("000000000000"))
                    ' The eighth amount of each category is scaled by 100000, as J0017 is for the
                    ' totals row. Multiplying the string first yields a number, which
                    ' Decimal.Parse then reads back from its text form, so "0.5" ends up as 50000.
                    JISYFDW(92, OUTCNT) = If(JD_08 >= 0, "0" & Abs(Decimal.Parse(JD_08 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_08 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(JD_09 >= 0, "0" & Abs(Decimal.Parse(JD_09)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_09)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(JD_010 >= 0, "0" & Abs(Decimal.Parse(JD_010)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_010)).ToString("000000000000"))
                    '--
                    JISYFDW(49, OUTCNT) = If(LenB(JD_11) < 10, JD_11 & StrDup(10 - LenB(JD_11), " "), JD_11)
                    ' Category t2 starts here: name field 49 and amounts 95 to 103, built from
                    ' JD(10) to JD(19).
                    JISYFDW(95, OUTCNT) = If(JD_12 >= 0, "0" & Abs(Decimal.Parse(JD_12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_12)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(JD_13 >= 0, "0" & Abs(Decimal.Parse(JD_13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_13)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(JD_14 >= 0, "0" & Abs(Decimal.Parse(JD_14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_14)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(JD_15 >= 0, "0" & Abs(Decimal.Parse(JD_15)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_15)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(JD_16 >= 0, "0" & Abs(Decimal.Parse(JD_16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_16)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(JD_17 >= 0, "0" & Abs(Decimal.Parse(JD_17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_17)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(JD_18 >= 0, "0" & Abs(Decimal.Parse(JD_18 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_18 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(JD_19 >= 0, "0" & Abs(Decimal.Parse(JD_19)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_19)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(JD_110 >= 0, "0" & Abs(Decimal.Parse(JD_110)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_110)).ToString("000000000000"))
                    '--
                    JISYFDW(50, OUTCNT) = If(LenB(JD_21) < 10, JD_21 & StrDup(10 - LenB(JD_21), " "), JD_21)
                    ' Category t3 fills name field 50 and amounts 104 to 112 from JD(20) to
                    ' JD(29).
                    JISYFDW(104, OUTCNT) = If(JD_22 >= 0, "0" & Abs(Decimal.Parse(JD_22)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_22)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(JD_23 >= 0, "0" & Abs(Decimal.Parse(JD_23)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_23)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(JD_24 >= 0, "0" & Abs(Decimal.Parse(JD_24)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_24)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(JD_25 >= 0, "0" & Abs(Decimal.Parse(JD_25)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_25)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(JD_26 >= 0, "0" & Abs(Decimal.Parse(JD_26)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_26)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(JD_27 >= 0, "0" & Abs(Decimal.Parse(JD_27)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_27)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(JD_28 >= 0, "0" & Abs(Decimal.Parse(JD_28 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_28 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(JD_29 >= 0, "0" & Abs(Decimal.Parse(JD_29)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_29)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(JD_210 >= 0, "0" & Abs(Decimal.Parse(JD_210)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_210)).ToString("000000000000"))
                    '--
                    JISYFDW(51, OUTCNT) = If(LenB(JD_31) < 10, JD_31 & StrDup(10 - LenB(JD_31), " "), JD_31)
                    JISYFDW(113, OUTCNT) = If(JD_32 >= 0, "0" & Abs(Decimal.Parse(JD_32)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_32)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(JD_33 >= 0, "0" & Abs(Decimal.Parse(JD_33)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_33)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(JD_34 >= 0, "0" & Abs(Decimal.Parse(JD_34)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_34)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(JD_35 >= 0, "0" & Abs(Decimal.Parse(JD_35)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_35)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(JD_36 >= 0, "0" & Abs(Decimal.Parse(JD_36)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_36)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(JD_37 >= 0, "0" & Abs(Decimal.Parse(JD_37)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_37)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(JD_38 >= 0, "0" & Abs(Decimal.Parse(JD_38 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_38 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(JD_39 >= 0, "0" & Abs(Decimal.Parse(JD_39)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_39)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(JD_310 >= 0, "0" & Abs(Decimal.Parse(JD_310)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_310)).ToString("000000000000"))
                    '--
                    JISYFDW(52, OUTCNT) = If(LenB(JD_41) < 10, JD_41 & StrDup(10 - LenB(JD_41), " "), JD_41)
                    ' Category t5 fills name field 52 and amounts 122 to 130 from JD(40) to
                    ' JD(49).
                    JISYFDW(122, OUTCNT) = If(JD_42 >= 0, "0" & Abs(Decimal.Parse(JD_42)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_42)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(JD_43 >= 0, "0" & Abs(Decimal.Parse(JD_43)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_43)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(JD_44 >= 0, "0" & Abs(Decimal.Parse(JD_44)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_44)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(JD_45 >= 0, "0" & Abs(Decimal.Parse(JD_45)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_45)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(JD_46 >= 0, "0" & Abs(Decimal.Parse(JD_46)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_46)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(JD_47 >= 0, "0" & Abs(Decimal.Parse(JD_47)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_47)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(JD_48 >= 0, "0" & Abs(Decimal.Parse(JD_48 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_48 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(JD_49 >= 0, "0" & Abs(Decimal.Parse(JD_49)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_49)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(JD_410 >= 0, "0" & Abs(Decimal.Parse(JD_410)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_410)).ToString("000000000000"))
                    '--
                    JISYFDW(53, OUTCNT) = If(LenB(JD_51) < 10, JD_51 & StrDup(10 - LenB(JD_51), " "), JD_51)
                    ' Category t6 fills name field 53 and amounts 131 to 139 from JD(50) to
                    ' JD(59).
                    JISYFDW(131, OUTCNT) = If(JD_52 >= 0, "0" & Abs(Decimal.Parse(JD_52)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_52)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(JD_53 >= 0, "0" & Abs(Decimal.Parse(JD_53)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_53)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(JD_54 >= 0, "0" & Abs(Decimal.Parse(JD_54)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_54)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(JD_55 >= 0, "0" & Abs(Decimal.Parse(JD_55)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_55)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(JD_56 >= 0, "0" & Abs(Decimal.Parse(JD_56)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_56)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(JD_57 >= 0, "0" & Abs(Decimal.Parse(JD_57)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_57)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(JD_58 >= 0, "0" & Abs(Decimal.Parse(JD_58 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_58 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(JD_59 >= 0, "0" & Abs(Decimal.Parse(JD_59)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_59)).ToString("000000000000"))
                    ' After the sixth category the loop goes back to Read for the next totals row.
                    ' Each pass adds exactly one column to JISYFDW.
                    JISYFDW(139, OUTCNT) = If(JD_510 >= 0, "0" & Abs(Decimal.Parse(JD_510)).ToString("000000000000"), "-" & Abs(Decimal.Parse(JD_510)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Any failure from the SQL, a conversion or a parse is rethrown with the method name
            ' prefixed to the message and the original kept as InnerException. Columns already
            ' appended for earlier outer rows remain in JISYFDW and are still counted in OUTCNT.
            Throw New Exception("DJOY0801F03 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw. The inner one is still
            ' Nothing if no outer row was read.
            If adoRsTOKUTEI_J IsNot Nothing Then adoRsTOKUTEI_J.Dispose()
            If adoRsTOKUTEI IsNot Nothing Then
                adoRsTOKUTEI.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped, so True means every qualifying row was appended,
        ' including the case where there were none.
        DJOY0801F03 = True
    End Function

End Class
