Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Builds the rows for business report 8-2. For each DIV 8 row of JISY08F21F in the year range
    ''' and prefecture, optionally one insurer, it reads the six rows with DIV 9–14 for the same
    ''' year and insurer and appends one fixed-width row to JISYFDW. The start and end years are
    ''' text compared against NENDO; the insurer number is "" for all insurers.
    ''' </summary>
    Public Function DJOY07021FZ02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '【事業報告書・８－２】

        Dim SS01M As OdbcDataReader = Nothing
        Dim SS02M As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim SQLtxt2 As String = ""

        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"              '年度 
        SQLtxt += ", tb1.TCD As tb1_TCD"                 '都道府県番号 
        SQLtxt += ", tb1.HCD As tb1_HCD"                 '保険者番号 
        SQLtxt += ", tb1.J0001 As tb1_J0001"             '旧　日管協会員医療機関数　医科（病床有）
        SQLtxt += ", tb1.J0011 As tb1_J0011"             '旧　日管協会員医療機関数　医科（病床無）
        SQLtxt += ", tb1.J0012 As tb1_J0012"             '旧　日管協会員医療機関数　歯科（病床有）
        SQLtxt += ", tb1.J0013 As tb1_J0013"             '旧　日管協会員医療機関数　歯科（病床無）
        SQLtxt += ", tb1.J0014 As tb1_J0014"             '旧　日管協以外の会員医療機関数　医科（病床有）
        SQLtxt += ", tb1.J0015 As tb1_J0015"             '旧　日管協以外の会員医療機関数　医科（病床無）
        SQLtxt += ", tb1.J0016 As tb1_J0016"             '旧　日管協以外の会員医療機関数　歯科（病床有）
        SQLtxt += ", tb1.J0017 As tb1_J0017"             '旧　日管協以外の会員医療機関数　歯科（病床無）
        SQLtxt += ", tb1.J0018 As tb1_J0018"             '旧　非会員医療機関数　医科（国保指定）
        SQLtxt += ", tb1.J0019 As tb1_J0019"             '旧　非会員医療機関数　歯科（国保指定）
        SQLtxt += ", tb1.NENDO  As tb1_NENDO "
        SQLtxt += ", tb1.TCD  As tb1_TCD "
        SQLtxt += ", tb1.HCD  As tb1_HCD "
        SQLtxt += " from JISY08F21F As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that
        ' one. Both branches require a matching 保険者マスタ row, a 報告マスタ J_FPD equal to 1, and an HCD
        ' outside '901'–'914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted text with single quotes doubled. The prefecture number
            ' goes through Val, so only its leading digits count: "12a" reads as 12, and text with
            ' no leading digit becomes 0. If 報告マスタ has no row for the insurer, the subquery yields
            ' NULL and the row is dropped.
            SQLtxt += " where " &
                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                       "  and " &
                       "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                       "  and " &
                       "  tb1.DIV=8" &
                       " and " &
                       "  EXISTS" &
                       "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                       " and " &
                       "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                       "  and   HCD=tb1.HCD)=1 and  " &
                       "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and " &
                       "tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number also goes through Val. The 901–914 exclusion still applies, so
            ' asking for one of those numbers returns no rows.
            SQLtxt += " where " &
                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                       "  and " &
                       "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                       "  and " &
                       "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                       "  and " &
                       "  tb1.DIV=8" &
                       " and " &
                       "  EXISTS" &
                       "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                       " and " &
                       "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                       "  and   HCD=tb1.HCD)=1 and  " &
                       "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and " &
                       "tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function returns only by reaching Exit1, which sets True. Every failure leaves as an
        ' exception, so a caller never receives False.
        DJOY07021FZ02 = False

        Try
            SS01M = dbj.ExecuteSql2(SQLtxt)

            ' With no matching rows, nothing is appended and the result is still True.
            If SS01M.HasRows Then
                Do Until SS01M.Read = False
                    ' The year is held as a Date and written back with "yyyy/MM/dd" to match
                    ' t1.NENDO. In that format "/" is the current culture's date separator, so the
                    ' literal has slashes only where that separator is "/".
                    Dim 年度 As Date = SS01M("tb1_NENDO")
                    SQLtxt2 = ""
                    ' Each alias gives ten columns in the same order, renamed with its alias
                    ' prefix so the six copies of each column stay apart in the reader.
                    SQLtxt2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQLtxt2 += " FROM JISY08F21F As t1,JISY08F21F As t2,JISY08F21F As t3,JISY08F21F As t4,JISY08F21F As t5,JISY08F21F As t6"
                    ' All six aliases must share NENDO, TCD and HCD with t1, which makes this an
                    ' inner join. If any one of the six DIV rows is missing for the year and
                    ' insurer, no row comes back and every slot of w01 keeps its start value.
                    SQLtxt2 = SQLtxt2 & " WHERE " &
                                "t1.NENDO = t2.NENDO " &
                                "AND t1.TCD   = t2.TCD " &
                                "AND t1.HCD   = t2.HCD " &
                                "AND t1.NENDO = t3.NENDO " &
                                "AND t1.TCD   = t3.TCD " &
                                "AND t1.HCD   = t3.HCD " &
                                "AND t1.NENDO = t4.NENDO " &
                                "AND t1.TCD   = t4.TCD " &
                                "AND t1.HCD   = t4.HCD " &
                                "AND t1.NENDO = t5.NENDO " &
                                "AND t1.TCD   = t5.TCD " &
                                "AND t1.HCD   = t5.HCD " &
                                "AND t1.NENDO = t6.NENDO " &
                                "AND t1.TCD   = t6.TCD " &
                                "AND t1.HCD   = t6.HCD " &
                                "AND " &
                                " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' " &
                                "AND " &
                                "t1.TCD=" & SS01M("tb1_TCD") &
                                " AND t1.HCD=" & SS01M("tb1_HCD")

                    ' These DIV values evaluate to 9 through 14, one per alias, from t1 = 9 to t6
                    ' = 14. The outer query reads DIV 8 for the same key.
                    SQLtxt2 += " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"

                    If SS02M IsNot Nothing Then SS02M.Dispose()
                    SS02M = dbj.ExecuteSql2(SQLtxt2)
                    ' Slots 0–59 are filled ten per alias in the SELECT order J0001, J0011–J0019.
                    ' Alias tN uses 10(N−1) to 10(N−1)+9, so t3_J0014 lands in 24. A DBNull
                    ' amount leaves its slot at "0".
                    Dim w01(60) As String
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then w01(k0) = "0"
                    Next

                    If SS02M.HasRows AndAlso SS02M.Read() Then
                        If IsDBNull(SS02M("t1_J0001")) = False Then w01(0) = SS02M("t1_J0001")                       '旧　日管協会員医療機関数　医科（病床有）[J0001]
                        If IsDBNull(SS02M("t1_J0011")) = False Then w01(1) = SS02M("t1_J0011")                       '旧　日管協会員医療機関数　医科（病床無）[J0011]
                        If IsDBNull(SS02M("t1_J0012")) = False Then w01(2) = SS02M("t1_J0012")                       '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                        If IsDBNull(SS02M("t1_J0013")) = False Then w01(3) = SS02M("t1_J0013")                       '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                        If IsDBNull(SS02M("t1_J0014")) = False Then w01(4) = SS02M("t1_J0014")                       '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                        If IsDBNull(SS02M("t1_J0015")) = False Then w01(5) = SS02M("t1_J0015")                       '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                        If IsDBNull(SS02M("t1_J0016")) = False Then w01(6) = SS02M("t1_J0016")                       '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                        If IsDBNull(SS02M("t1_J0017")) = False Then w01(7) = SS02M("t1_J0017")                       '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                        If IsDBNull(SS02M("t1_J0018")) = False Then w01(8) = SS02M("t1_J0018")                       '旧　非会員医療機関数　医科（国保指定）[J0018]
                        If IsDBNull(SS02M("t1_J0019")) = False Then w01(9) = SS02M("t1_J0019")                       '旧　非会員医療機関数　歯科（国保指定）[J0019]
                        If IsDBNull(SS02M("t2_J0001")) = False Then w01(10) = SS02M("t2_J0001")                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                        If IsDBNull(SS02M("t2_J0011")) = False Then w01(11) = SS02M("t2_J0011")                      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                        If IsDBNull(SS02M("t2_J0012")) = False Then w01(12) = SS02M("t2_J0012")                      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                        If IsDBNull(SS02M("t2_J0013")) = False Then w01(13) = SS02M("t2_J0013")                      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                        If IsDBNull(SS02M("t2_J0014")) = False Then w01(14) = SS02M("t2_J0014")                      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                        If IsDBNull(SS02M("t2_J0015")) = False Then w01(15) = SS02M("t2_J0015")                      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                        If IsDBNull(SS02M("t2_J0016")) = False Then w01(16) = SS02M("t2_J0016")                      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                        If IsDBNull(SS02M("t2_J0017")) = False Then w01(17) = SS02M("t2_J0017")                      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                        If IsDBNull(SS02M("t2_J0018")) = False Then w01(18) = SS02M("t2_J0018")                      '旧　非会員医療機関数　医科（国保指定）[J0018]
                        If IsDBNull(SS02M("t2_J0019")) = False Then w01(19) = SS02M("t2_J0019")                      '旧　非会員医療機関数　歯科（国保指定）[J0019]
                        If IsDBNull(SS02M("t3_J0001")) = False Then w01(20) = SS02M("t3_J0001")                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                        If IsDBNull(SS02M("t3_J0011")) = False Then w01(21) = SS02M("t3_J0011")                      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                        If IsDBNull(SS02M("t3_J0012")) = False Then w01(22) = SS02M("t3_J0012")                      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                        If IsDBNull(SS02M("t3_J0013")) = False Then w01(23) = SS02M("t3_J0013")                      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                        If IsDBNull(SS02M("t3_J0014")) = False Then w01(24) = SS02M("t3_J0014")                      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                        If IsDBNull(SS02M("t3_J0015")) = False Then w01(25) = SS02M("t3_J0015")                      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                        If IsDBNull(SS02M("t3_J0016")) = False Then w01(26) = SS02M("t3_J0016")                      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                        If IsDBNull(SS02M("t3_J0017")) = False Then w01(27) = SS02M("t3_J0017")                      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                        If IsDBNull(SS02M("t3_J0018")) = False Then w01(28) = SS02M("t3_J0018")                      '旧　非会員医療機関数　医科（国保指定）[J0018]
                        If IsDBNull(SS02M("t3_J0019")) = False Then w01(29) = SS02M("t3_J0019")                      '旧　非会員医療機関数　歯科（国保指定）[J0019]
                        If IsDBNull(SS02M("t4_J0001")) = False Then w01(30) = SS02M("t4_J0001")                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                        If IsDBNull(SS02M("t4_J0011")) = False Then w01(31) = SS02M("t4_J0011")                      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                        If IsDBNull(SS02M("t4_J0012")) = False Then w01(32) = SS02M("t4_J0012")                      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                        If IsDBNull(SS02M("t4_J0013")) = False Then w01(33) = SS02M("t4_J0013")                      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                        If IsDBNull(SS02M("t4_J0014")) = False Then w01(34) = SS02M("t4_J0014")                      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                        If IsDBNull(SS02M("t4_J0015")) = False Then w01(35) = SS02M("t4_J0015")                      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                        If IsDBNull(SS02M("t4_J0016")) = False Then w01(36) = SS02M("t4_J0016")                      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                        If IsDBNull(SS02M("t4_J0017")) = False Then w01(37) = SS02M("t4_J0017")                      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                        If IsDBNull(SS02M("t4_J0018")) = False Then w01(38) = SS02M("t4_J0018")                      '旧　非会員医療機関数　医科（国保指定）[J0018]
                        If IsDBNull(SS02M("t4_J0019")) = False Then w01(39) = SS02M("t4_J0019")                      '旧　非会員医療機関数　歯科（国保指定）[J0019]
                        If IsDBNull(SS02M("t5_J0001")) = False Then w01(40) = SS02M("t5_J0001")                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                        If IsDBNull(SS02M("t5_J0011")) = False Then w01(41) = SS02M("t5_J0011")                      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                        If IsDBNull(SS02M("t5_J0012")) = False Then w01(42) = SS02M("t5_J0012")                      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                        If IsDBNull(SS02M("t5_J0013")) = False Then w01(43) = SS02M("t5_J0013")                      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                        If IsDBNull(SS02M("t5_J0014")) = False Then w01(44) = SS02M("t5_J0014")                      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                        If IsDBNull(SS02M("t5_J0015")) = False Then w01(45) = SS02M("t5_J0015")                      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                        If IsDBNull(SS02M("t5_J0016")) = False Then w01(46) = SS02M("t5_J0016")                      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                        If IsDBNull(SS02M("t5_J0017")) = False Then w01(47) = SS02M("t5_J0017")                      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                        If IsDBNull(SS02M("t5_J0018")) = False Then w01(48) = SS02M("t5_J0018")                      '旧　非会員医療機関数　医科（国保指定）[J0018]
                        If IsDBNull(SS02M("t5_J0019")) = False Then w01(49) = SS02M("t5_J0019")                      '旧　非会員医療機関数　歯科（国保指定）[J0019]
                        If IsDBNull(SS02M("t6_J0001")) = False Then w01(50) = SS02M("t6_J0001")                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                        If IsDBNull(SS02M("t6_J0011")) = False Then w01(51) = SS02M("t6_J0011")                      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                        If IsDBNull(SS02M("t6_J0012")) = False Then w01(52) = SS02M("t6_J0012")                      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                        If IsDBNull(SS02M("t6_J0013")) = False Then w01(53) = SS02M("t6_J0013")                      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                        If IsDBNull(SS02M("t6_J0014")) = False Then w01(54) = SS02M("t6_J0014")                      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                        If IsDBNull(SS02M("t6_J0015")) = False Then w01(55) = SS02M("t6_J0015")                      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                        If IsDBNull(SS02M("t6_J0016")) = False Then w01(56) = SS02M("t6_J0016")                      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                        If IsDBNull(SS02M("t6_J0017")) = False Then w01(57) = SS02M("t6_J0017")                      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                        If IsDBNull(SS02M("t6_J0018")) = False Then w01(58) = SS02M("t6_J0018")                      '旧　非会員医療機関数　医科（国保指定）[J0018]
                        If IsDBNull(SS02M("t6_J0019")) = False Then w01(59) = SS02M("t6_J0019")                      '旧　非会員医療機関数　歯科（国保指定）[J0019]
                    End If

                    ' The w variables regroup w01 by column instead of by alias: w02–w07 hold
                    ' J0001 from t1–t6, w08–w13 hold J0011 from t1–t6, and so on, six per column.
                    ' In general w(2 + 6c + a) = w01(c + 10a), for column position c (0 = J0001,
                    ' 1–9 = J0011–J0019) and alias offset a (0 for t1 through 5 for t6). Example:
                    ' w45 = w01(17), with c = 7 (J0017) and a = 1 (t2).
                    Dim w02 As String = w01(0)                             '医療機関数(医療機関数)
                    Dim w03 As String = w01(10)                            '医療機関数(社会保険診療所(組合立診療所を含む))
                    Dim w04 As String = w01(20)                          '医療機関数(事業所)
                    Dim w05 As String = w01(30)                             '医療機関数(その他(集団健診等))
                    Dim w06 As String = w01(40)                             '医療機関数(その他)
                    Dim w07 As String = w01(50)                             '医療機関数(小計)
                    Dim w08 As String = w01(1)                           '年間平均被保険者数(延べ人数) 男
                    Dim w09 As String = w01(11)                          '医療費総額(社保診療所) 計
                    Dim w10 As String = w01(21)                          '医療費総額(事業所) 計
                    Dim w11 As String = w01(31)                          '医療費総額(その他(集団健診等)) 計
                    Dim w12 As String = w01(41)                          '医療費総額(その他) 計
                    Dim w13 As String = w01(51)                          '医療費総額(小計) 計
                    Dim w14 As String = w01(2)                         '年間平均被保険者数(延べ人数) 男
                    Dim w15 As String = w01(12)                        '医療費総額(社保診療所) 入
                    Dim w16 As String = w01(22)                        '医療費総額(事業所) 入
                    Dim w17 As String = w01(32)                        '医療費総額(その他(集団健診等)) 入
                    Dim w18 As String = w01(42)                        '医療費総額(その他) 入
                    Dim w19 As String = w01(52)                        '医療費総額(小計) 入
                    Dim w20 As String = w01(3)                         '年間平均被保険者数(延べ人数) 男
                    Dim w21 As String = w01(13)                        '医療費総額(社保診療所) 外
                    Dim w22 As String = w01(23)                        '医療費総額(事業所) 外
                    Dim w23 As String = w01(33)                        '医療費総額(その他(集団健診等)) 外
                    Dim w24 As String = w01(43)                        '医療費総額(その他) 外
                    Dim w25 As String = w01(53)                        '医療費総額(小計) 外
                    Dim w26 As String = w01(4)                          '年間平均被保険者数(延べ人数) 女
                    Dim w27 As String = w01(14)                       '医療費総額(社保診療所) 件数計
                    Dim w28 As String = w01(24)                       '医療費総額(事業所) 件数計
                    Dim w29 As String = w01(34)                       '医療費総額(その他(集団健診等)) 件数計
                    Dim w30 As String = w01(44)                       '医療費総額(その他) 件数計
                    Dim w31 As String = w01(54)                       '医療費総額(小計) 件数計
                    Dim w32 As String = w01(5)                       '年間平均被保険者数(延べ人数) 女
                    Dim w33 As String = w01(15)                     '医療費総額(社保診療所) 件数優
                    Dim w34 As String = w01(25)                     '医療費総額(事業所) 件数優
                    Dim w35 As String = w01(35)                     '医療費総額(その他(集団健診等)) 件数優
                    Dim w36 As String = w01(45)                     '医療費総額(その他) 件数優
                    Dim w37 As String = w01(55)                     '医療費総額(小計) 件数優
                    Dim w38 As String = w01(6)                       '年間平均被保険者数(延べ人数) 女
                    Dim w39 As String = w01(16)                     '医療費総額(社保診療所) 件数計
                    Dim w40 As String = w01(26)                     '医療費総額(事業所) 件数計
                    Dim w41 As String = w01(36)                     '医療費総額(その他(集団健診等)) 件数計
                    Dim w42 As String = w01(46)                     '医療費総額(その他) 件数計
                    Dim w43 As String = w01(56)                     '医療費総額(小計) 件数計
                    Dim w44 As String = w01(7)                       '年間平均被保険者数(延べ人数) 女
                    Dim w45 As String = w01(17)                     '医療費総額(社保診療所) 件数優
                    Dim w46 As String = w01(27)                     '医療費総額(事業所) 件数優
                    Dim w47 As String = w01(37)                     '医療費総額(その他(集団健診等)) 件数優
                    Dim w48 As String = w01(47)                     '医療費総額(その他) 件数優
                    Dim w49 As String = w01(57)                     '医療費総額(小計) 件数優
                    Dim w50 As String = w01(8)                       '年間平均被保険者数(延べ人数) 計
                    Dim w51 As String = w01(18)                      '医療費総額(社保診療所) 費用計
                    Dim w52 As String = w01(28)                      '医療費総額(事業所) 費用計
                    Dim w53 As String = w01(38)                      '医療費総額(その他(集団健診等)) 費用計
                    Dim w54 As String = w01(48)                      '医療費総額(その他) 費用計
                    Dim w55 As String = w01(58)                      '医療費総額(小計) 費用計
                    Dim w56 As String = w01(9)                      '医療費総額(診療所) 費用計
                    Dim w57 As String = w01(19)                     '医療費総額(診療所) 費用計
                    Dim w58 As String = w01(29)                     '医療費総額(診療所) 費用計
                    Dim w59 As String = w01(39)                     '医療費総額(診療所) 費用計
                    Dim w60 As String = w01(49)                     '医療費総額(診療所) 費用計
                    Dim w61 As String = w01(59)                     '医療費総額(診療所) 費用計

                    '•  J0001				医療機関数	医療機関数	医療機関数（社会保険診療所（組合立診療所を含む）、事業所として実施、その他として実施）
                    '•  J0011			年間平均被保険者数	延べ人数	男(I0001)
                    '•  J0012			　	　	女(I0001)
                    '•  J0013			医療費総額	社会保健診療所（組合立診療所を含む）	計（I0002)
                    '•  J0014			　	　	入院(I0002)
                    '•  J0015			　	　	外来(I0002)
                    '•  J0016			　	　	　（受診件数計)(I0006)
                    '•  J0017			　	　	　（受診件数優先)(I0006)
                    '•  J0018			医療費総額	事業所として実施	計(I0005)
                    '•  J0019			　	　	入院(I0005)
                    '•  J0020              　	　	外来(I0005)
                    '•  J0021              　	　	　（受診件数計)(I0011)
                    '•  J0022			        　	　	　（受診件数優先)(I0011)
                    '•  J0023				医療費総額	その他として実施	計(I0008)
                    '•  J0024			        　	　	入院(I0008)
                    '•  J0025			        　	　	外来(I0008)
                    '•  J0026              　	　	　（受診件数計)(I0016)
                    '•  J0027              　	　	　（受診件数優先)(I0016)
                    '•  J0028				医療費総額	小計	計(I0002)
                    '•  J0029				医療費総額	小計	入院(I0005)
                    '•  J0030				医療費総額	小計	外来(I0008)
                    '•  J0031            医療費総額	小計	　（受診件数計)(I0016)
                    '•  J0032				医療費総額	小計	　（受診件数優先)(I0016)
                    '•  J0011			年間平均被保険者数	延べ人数	女(I0002)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is dimensioned, or this line raises an error.
                    ' OUTCNT is raised before use, so each new row lands one past the previous
                    ' count and all earlier rows, including those from other calls, are kept. This
                    ' function sets only fields 0–6, 47–53 and 77–139 of the row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO, parsed with the current culture: a date in 2018
                    ' gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(SS01M("tb1_NENDO")).ToString("yy")
                    ' Prefecture number as two digits via Val: TCD 1 gives "01".
                    JISYFDW(1, OUTCNT) = Val(SS01M("tb1_TCD")).ToString("00")
                    ' Insurer number as three digits via Val: HCD 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(SS01M("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Run date as yyMMdd, so the same data produces a different field on a
                    ' different day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer's DIV from 保険者マスタ, looked up by HCD and TCD. The
                    ' "0" format gives one digit for 0–9 but more for larger values.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SS01M("tb1_HCD") & " and TCD=" & SS01M("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Text field padded on the right with spaces up to 10 as counted by LenB. A
                    ' value already 10 or longer passes through untruncated. Example: LenB of 3
                    ' appends 7 spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(SS01M("tb1_J0001")) < 10, SS01M("tb1_J0001") & New String(" "c, 10 - LenB(SS01M("tb1_J0001"))), SS01M("tb1_J0001"))                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                    ' Signed 13-character numeric field: a leading "0" for zero or more, "-" for
                    ' negative, then the absolute value in 12 zero-padded digits. Example: 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". A fraction is rounded
                    ' by the format, and a value over 12 digits makes the field longer. A DBNull
                    ' in this outer column ends the call with an exception.
                    JISYFDW(77, OUTCNT) = If(SS01M("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0011"))).ToString("000000000000"))      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                    JISYFDW(78, OUTCNT) = If(SS01M("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0012"))).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                    JISYFDW(79, OUTCNT) = If(SS01M("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0013"))).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                    JISYFDW(80, OUTCNT) = If(SS01M("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0014"))).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                    JISYFDW(81, OUTCNT) = If(SS01M("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0015"))).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                    JISYFDW(82, OUTCNT) = If(SS01M("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0016"))).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                    ' Only the J0017 column is multiplied by 100000 before formatting, keeping
                    ' five decimal places as whole digits: 1.5 becomes 150000 and is written
                    ' "0000000150000". The sign test uses the unscaled value, which has the same
                    ' sign. The same scaling is used for the J0017 field of every block (92, 101,
                    ' 110, 119, 128, 137).
                    JISYFDW(83, OUTCNT) = If(SS01M("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0017") * 100000)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                    JISYFDW(84, OUTCNT) = If(SS01M("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0018"))).ToString("000000000000"))      '旧　非会員医療機関数　医科（国保指定）[J0018]
                    JISYFDW(85, OUTCNT) = If(SS01M("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(SS01M("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SS01M("tb1_J0019"))).ToString("000000000000"))      '旧　非会員医療機関数　歯科（国保指定）[J0019]

                    ' Each source row fills a block of nine numeric fields in J0011–J0019 order,
                    ' at 77 + 9k for block k: the outer row 77–85, t1 86–94, t2 95–103, t3
                    ' 104–112, t4 113–121, t5 122–130, t6 131–139. Each source row's J0001 goes to
                    ' the padded text field 47 + k.
                    JISYFDW(48, OUTCNT) = If(LenB(w02) < 10, w02 & New String(" "c, 10 - LenB(w02)), w02)                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                    ' A slot left at "0", from a DBNull or from no joined row, is written as
                    ' zero.
                    JISYFDW(86, OUTCNT) = If(w08 >= 0, "0" & Math.Abs(Decimal.Parse(w08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w08)).ToString("000000000000"))      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                    JISYFDW(87, OUTCNT) = If(w14 >= 0, "0" & Math.Abs(Decimal.Parse(w14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w14)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                    JISYFDW(88, OUTCNT) = If(w20 >= 0, "0" & Math.Abs(Decimal.Parse(w20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w20)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                    JISYFDW(89, OUTCNT) = If(w26 >= 0, "0" & Math.Abs(Decimal.Parse(w26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w26)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                    JISYFDW(90, OUTCNT) = If(w32 >= 0, "0" & Math.Abs(Decimal.Parse(w32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w32)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                    JISYFDW(91, OUTCNT) = If(w38 >= 0, "0" & Math.Abs(Decimal.Parse(w38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w38)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                    JISYFDW(92, OUTCNT) = If(w44 >= 0, "0" & Math.Abs(Decimal.Parse(w44 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w44 * 100000)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                    JISYFDW(93, OUTCNT) = If(w50 >= 0, "0" & Math.Abs(Decimal.Parse(w50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w50)).ToString("000000000000"))      '旧　非会員医療機関数　医科（国保指定）[J0018]
                    JISYFDW(94, OUTCNT) = If(w56 >= 0, "0" & Math.Abs(Decimal.Parse(w56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w56)).ToString("000000000000"))      '旧　非会員医療機関数　歯科（国保指定）[J0019]

                    JISYFDW(49, OUTCNT) = If(LenB(w03) < 10, w03 & New String(" "c, 10 - LenB(w03)), w03)                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                    JISYFDW(95, OUTCNT) = If(w09 >= 0, "0" & Math.Abs(Decimal.Parse(w09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w09)).ToString("000000000000"))      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                    JISYFDW(96, OUTCNT) = If(w15 >= 0, "0" & Math.Abs(Decimal.Parse(w15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w15)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                    JISYFDW(97, OUTCNT) = If(w21 >= 0, "0" & Math.Abs(Decimal.Parse(w21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w21)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                    JISYFDW(98, OUTCNT) = If(w27 >= 0, "0" & Math.Abs(Decimal.Parse(w27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w27)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                    JISYFDW(99, OUTCNT) = If(w33 >= 0, "0" & Math.Abs(Decimal.Parse(w33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w33)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                    JISYFDW(100, OUTCNT) = If(w39 >= 0, "0" & Math.Abs(Decimal.Parse(w39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w39)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                    JISYFDW(101, OUTCNT) = If(w45 >= 0, "0" & Math.Abs(Decimal.Parse(w45 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w45 * 100000)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                    JISYFDW(102, OUTCNT) = If(w51 >= 0, "0" & Math.Abs(Decimal.Parse(w51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w51)).ToString("000000000000"))      '旧　非会員医療機関数　医科（国保指定）[J0018]
                    JISYFDW(103, OUTCNT) = If(w57 >= 0, "0" & Math.Abs(Decimal.Parse(w57)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w57)).ToString("000000000000"))      '旧　非会員医療機関数　歯科（国保指定）[J0019]

                    JISYFDW(50, OUTCNT) = If(LenB(w04) < 10, w04 & New String(" "c, 10 - LenB(w04)), w04)                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                    JISYFDW(104, OUTCNT) = If(w10 >= 0, "0" & Math.Abs(Decimal.Parse(w10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w10)).ToString("000000000000"))      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                    JISYFDW(105, OUTCNT) = If(w16 >= 0, "0" & Math.Abs(Decimal.Parse(w16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w16)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                    JISYFDW(106, OUTCNT) = If(w22 >= 0, "0" & Math.Abs(Decimal.Parse(w22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w22)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                    JISYFDW(107, OUTCNT) = If(w28 >= 0, "0" & Math.Abs(Decimal.Parse(w28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w28)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                    JISYFDW(108, OUTCNT) = If(w34 >= 0, "0" & Math.Abs(Decimal.Parse(w34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w34)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                    JISYFDW(109, OUTCNT) = If(w40 >= 0, "0" & Math.Abs(Decimal.Parse(w40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w40)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                    JISYFDW(110, OUTCNT) = If(w46 >= 0, "0" & Math.Abs(Decimal.Parse(w46 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w46 * 100000)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                    JISYFDW(111, OUTCNT) = If(w52 >= 0, "0" & Math.Abs(Decimal.Parse(w52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w52)).ToString("000000000000"))      '旧　非会員医療機関数　医科（国保指定）[J0018]
                    JISYFDW(112, OUTCNT) = If(w58 >= 0, "0" & Math.Abs(Decimal.Parse(w58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w58)).ToString("000000000000"))      '旧　非会員医療機関数　歯科（国保指定）[J0019]

                    JISYFDW(51, OUTCNT) = If(LenB(w05) < 10, w05 & New String(" "c, 10 - LenB(w05)), w05)                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                    JISYFDW(113, OUTCNT) = If(w11 >= 0, "0" & Math.Abs(Decimal.Parse(w11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11)).ToString("000000000000"))      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                    JISYFDW(114, OUTCNT) = If(w17 >= 0, "0" & Math.Abs(Decimal.Parse(w17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w17)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                    JISYFDW(115, OUTCNT) = If(w23 >= 0, "0" & Math.Abs(Decimal.Parse(w23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w23)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                    JISYFDW(116, OUTCNT) = If(w29 >= 0, "0" & Math.Abs(Decimal.Parse(w29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w29)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                    JISYFDW(117, OUTCNT) = If(w35 >= 0, "0" & Math.Abs(Decimal.Parse(w35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w35)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                    JISYFDW(118, OUTCNT) = If(w41 >= 0, "0" & Math.Abs(Decimal.Parse(w41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w41)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                    JISYFDW(119, OUTCNT) = If(w47 >= 0, "0" & Math.Abs(Decimal.Parse(w47 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w47 * 100000)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                    JISYFDW(120, OUTCNT) = If(w53 >= 0, "0" & Math.Abs(Decimal.Parse(w53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w53)).ToString("000000000000"))      '旧　非会員医療機関数　医科（国保指定）[J0018]
                    JISYFDW(121, OUTCNT) = If(w59 >= 0, "0" & Math.Abs(Decimal.Parse(w59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w59)).ToString("000000000000"))      '旧　非会員医療機関数　歯科（国保指定）[J0019]

                    JISYFDW(52, OUTCNT) = If(LenB(w06) < 10, w06 & New String(" "c, 10 - LenB(w06)), w06)                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                    JISYFDW(122, OUTCNT) = If(w12 >= 0, "0" & Math.Abs(Decimal.Parse(w12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w12)).ToString("000000000000"))      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                    JISYFDW(123, OUTCNT) = If(w18 >= 0, "0" & Math.Abs(Decimal.Parse(w18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w18)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                    JISYFDW(124, OUTCNT) = If(w24 >= 0, "0" & Math.Abs(Decimal.Parse(w24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w24)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                    JISYFDW(125, OUTCNT) = If(w30 >= 0, "0" & Math.Abs(Decimal.Parse(w30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w30)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                    JISYFDW(126, OUTCNT) = If(w36 >= 0, "0" & Math.Abs(Decimal.Parse(w36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w36)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                    JISYFDW(127, OUTCNT) = If(w42 >= 0, "0" & Math.Abs(Decimal.Parse(w42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w42)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                    JISYFDW(128, OUTCNT) = If(w48 >= 0, "0" & Math.Abs(Decimal.Parse(w48 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w48 * 100000)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                    JISYFDW(129, OUTCNT) = If(w54 >= 0, "0" & Math.Abs(Decimal.Parse(w54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w54)).ToString("000000000000"))      '旧　非会員医療機関数　医科（国保指定）[J0018]
                    JISYFDW(130, OUTCNT) = If(w60 >= 0, "0" & Math.Abs(Decimal.Parse(w60)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w60)).ToString("000000000000"))      '旧　非会員医療機関数　歯科（国保指定）[J0019]

                    JISYFDW(53, OUTCNT) = If(LenB(w07) < 10, w07 & New String(" "c, 10 - LenB(w07)), w07)                      '旧　日管協会員医療機関数　医科（病床有）[J0001]
                    JISYFDW(131, OUTCNT) = If(w13 >= 0, "0" & Math.Abs(Decimal.Parse(w13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w13)).ToString("000000000000"))      '旧　日管協会員医療機関数　医科（病床無）[J0011]
                    JISYFDW(132, OUTCNT) = If(w19 >= 0, "0" & Math.Abs(Decimal.Parse(w19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w19)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床有）[J0012]
                    JISYFDW(133, OUTCNT) = If(w25 >= 0, "0" & Math.Abs(Decimal.Parse(w25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w25)).ToString("000000000000"))      '旧　日管協会員医療機関数　歯科（病床無）[J0013]
                    JISYFDW(134, OUTCNT) = If(w31 >= 0, "0" & Math.Abs(Decimal.Parse(w31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w31)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床有）[J0014]
                    JISYFDW(135, OUTCNT) = If(w37 >= 0, "0" & Math.Abs(Decimal.Parse(w37)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w37)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　医科（病床無）[J0015]
                    JISYFDW(136, OUTCNT) = If(w43 >= 0, "0" & Math.Abs(Decimal.Parse(w43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w43)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床有）[J0016]
                    JISYFDW(137, OUTCNT) = If(w49 >= 0, "0" & Math.Abs(Decimal.Parse(w49 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w49 * 100000)).ToString("000000000000"))      '旧　日管協以外の会員医療機関数　歯科（病床無）[J0017]
                    JISYFDW(138, OUTCNT) = If(w55 >= 0, "0" & Math.Abs(Decimal.Parse(w55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w55)).ToString("000000000000"))      '旧　非会員医療機関数　医科（国保指定）[J0018]
                    JISYFDW(139, OUTCNT) = If(w61 >= 0, "0" & Math.Abs(Decimal.Parse(w61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w61)).ToString("000000000000"))      '旧　非会員医療機関数　歯科（国保指定）[J0019]

                Loop
            End If
            ' Leaving the Try through GoTo still runs Finally, so the outer reader is disposed
            ' before Exit1.
            GoTo Exit1
        Catch ex As Exception
            ' Rewrapped with the function name in front of the message, with the original kept as
            ' the inner exception; Exit1 is not reached on this path.
            Throw New Exception("DJOY07021FZ02 " & ex.Message, ex)
        Finally
            If SS02M IsNot Nothing Then SS02M.Dispose()
            ' Runs on success and on failure alike.
            If SS01M IsNot Nothing Then
                SS01M.Dispose()
            End If
        End Try
Exit1:
        DJOY07021FZ02 = True
    End Function
End Class
