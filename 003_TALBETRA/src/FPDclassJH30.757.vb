' Builds fixed-width output records from JISY09F31 and appends each one as a new column of the
' shared array JISYFDW, counting them in OUTCNT. DJOY08031F05 first reads every DIV 19 row in a
' year range for one prefecture code, and optionally one insurer code. For each of those rows it
' runs a second query that fetches the DIV 20 to 25 rows with the same NENDO, TCD and HCD. Values
' from both queries become sign-prefixed twelve-digit amount fields and space-padded label fields
' at fixed array positions. JISYFDW and OUTCNT outlive the call, so a second call appends after
' whatever OUTCNT already holds. ToSqlStringContent escapes the year bounds before they are placed
' in the SQL text.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Takes the start and end year as strings, which are compared directly against NENDO, plus the
    ''' prefecture code and an insurer code. An empty insurer code means every insurer of that
    ''' prefecture. A caller sees either True or an exception whose message begins with the function
    ''' name, because the only normal exit assigns True.
    ''' </summary>
    Public Function DJOY08031F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' strSQL holds the outer query over the DIV 19 rows, while strSQL2 is rebuilt from scratch
        ' for every outer row.
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        ' myReader walks the outer result for the whole method, and ObjCNtemp holds the inner
        ' result for the current outer row and is replaced on each pass. Both are declared outside
        ' Try so the Finally block can dispose them.
        Dim myReader As OdbcDataReader = Nothing
        Dim ObjCNtemp As OdbcDataReader = Nothing

        ' Every column gets a tb1_ alias, and the loop reads the row only through these aliases,
        ' so a rename here needs the same change below. J0016 is not in this list, so the outer
        ' row supplies no value for it.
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

        ' Both branches below apply the same filters. Only DIV 19 rows are kept. The TCD and HCD
        ' pair must exist in 保険者マスタ, and the J_FPD flag in 報告マスタ for that pair must equal 1. HCD
        ' values 901 through 914 are excluded by string comparison.
        strSQL += " from JISY09F31 As tb1 "
        ' An empty insurer code leaves HCD open; any other value adds an HCD equality, and that is
        ' the only difference between the branches. The year bounds are quoted and escaped, so a
        ' bound such as O'x is sent as 'O''x'. The numeric codes go through ToSqlIntegerLiteral
        ' and are not quoted.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where  tb1.NENDO between '" & ToSqlStringContent(g開始年度) & "' and '" & ToSqlStringContent(g終了年度) & "'  " &
                      " and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                      " and   tb1.DIV=19" &
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" &
                      " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL += " where  tb1.NENDO between '" & ToSqlStringContent(g開始年度) & "' and '" & ToSqlStringContent(g終了年度) & "'  " &
                      " and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                      " and   tb1.HCD=" & ToSqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " &
                      " and   tb1.DIV=19" &
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" &
                      " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY08031F05 = False

        ' Both queries and all record building sit in one Try, so the Finally below releases both
        ' readers on every path.
        Try

            '全データ取得
            myReader = dbj.ExecuteSql2(strSQL)

            'メインループ
            If myReader.HasRows Then
                ' Each outer row produces exactly one output record, whether or not the inner
                ' query finds anything.
                Do While myReader.Read = True

                    '対象年度
                    Dim 対象年度 As DateTime
                    対象年度 = myReader("tb1_NENDO")

                    ' NENDO was read back as a DateTime and is formatted as yyyy/MM/dd to match
                    ' t1.NENDO as text. In a .NET custom format the "/" is the current culture's
                    ' date separator. TCD and HCD are copied straight from the outer row into the
                    ' condition.
                    strSQL2 = ""
                    ' Six copies of JISY09F31, t1 to t6, each contribute the same ten columns:
                    ' J0001 and J0011 to J0019. One result row therefore carries sixty values, all
                    ' with distinct aliases.
                    strSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," &
                              "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," &
                              "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," &
                              "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," &
                              "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," &
                              "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL2 += " FROM JISY09F31 As t1,JISY09F31 As t2,JISY09F31 As t3,JISY09F31 As t4,JISY09F31 As t5,JISY09F31 As t6"
                    ' Every copy is tied to t1 by NENDO, TCD and HCD, and t1 is pinned to the
                    ' outer row's key. All six copies therefore describe the same year, prefecture
                    ' and insurer as the outer row.
                    strSQL2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD " &
                               "AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD " &
                               "AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD " &
                               "AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD " &
                               "AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD " &
                               "AND " &
                               " t1.NENDO='" & 対象年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & myReader("tb1_TCD") &
                               " AND t1.HCD=" & myReader("tb1_HCD")
                    ' The database evaluates each sum, so tN is the DIV (N+19) row: t1 is DIV 20,
                    ' t3 is DIV 22 and t6 is DIV 25. These are inner joins, so if any one of the
                    ' six division rows is missing, the whole result is empty.
                    strSQL2 += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    '================DBアクセス================================================================================================================================
                    If ObjCNtemp IsNot Nothing Then ObjCNtemp.Dispose()
                    ' The previous pass's reader is disposed before the new query, so only one
                    ' inner reader is open at a time. The Finally block disposes the last one.
                    ObjCNtemp = dbj.ExecuteSql2(strSQL2)

                    ' 項目B is declared and sized again for each outer row, so no value carries over
                    ' from the previous year or insurer.
                    Dim 項目B() As String ' 1回目投げ込み
                    ' This gives indexes 0 to 60. Table tN fills indexes (N-1)*10 through
                    ' (N-1)*10+9, in the order J0001 then J0011 to J0019, so t3_J0013 is index 23.
                    ' A DBNull column leaves its entry at the start value ("0" for an amount).
                    ReDim 項目B(60)
                    ' Only offsets 1 to 5, 8 and 9 of each block of ten are seeded, which are
                    ' J0011 to J0015, J0018 and J0019. The J0001, J0016 and J0017 positions stay
                    ' Nothing unless the inner row supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        項目B(k) = "0"
                    Next

                    ' Only the first joined row is used. If the join returns nothing, every 項目B
                    ' entry keeps its start value, and the amounts are written as zero.
                    If ObjCNtemp.HasRows AndAlso ObjCNtemp.Read() Then

                        ' Each value is converted to String by late binding as it is stored. The
                        ' position follows the layout, so t2_J0018 lands at 10 + 8 = 18 and
                        ' t6_J0019 at 50 + 9 = 59.
                        If Not IsDBNull(ObjCNtemp("t1_J0001")) Then 項目B(0) = ObjCNtemp("t1_J0001")
                        If Not IsDBNull(ObjCNtemp("t1_J0011")) Then 項目B(1) = ObjCNtemp("t1_J0011")
                        If Not IsDBNull(ObjCNtemp("t1_J0012")) Then 項目B(2) = ObjCNtemp("t1_J0012")
                        If Not IsDBNull(ObjCNtemp("t1_J0013")) Then 項目B(3) = ObjCNtemp("t1_J0013")
                        If Not IsDBNull(ObjCNtemp("t1_J0014")) Then 項目B(4) = ObjCNtemp("t1_J0014")
                        If Not IsDBNull(ObjCNtemp("t1_J0015")) Then 項目B(5) = ObjCNtemp("t1_J0015")
                        If Not IsDBNull(ObjCNtemp("t1_J0016")) Then 項目B(6) = ObjCNtemp("t1_J0016")
                        If Not IsDBNull(ObjCNtemp("t1_J0017")) Then 項目B(7) = ObjCNtemp("t1_J0017")
                        If Not IsDBNull(ObjCNtemp("t1_J0018")) Then 項目B(8) = ObjCNtemp("t1_J0018")
                        If Not IsDBNull(ObjCNtemp("t1_J0019")) Then 項目B(9) = ObjCNtemp("t1_J0019")
                        If Not IsDBNull(ObjCNtemp("t2_J0001")) Then 項目B(10) = ObjCNtemp("t2_J0001")
                        If Not IsDBNull(ObjCNtemp("t2_J0011")) Then 項目B(11) = ObjCNtemp("t2_J0011")
                        If Not IsDBNull(ObjCNtemp("t2_J0012")) Then 項目B(12) = ObjCNtemp("t2_J0012")
                        If Not IsDBNull(ObjCNtemp("t2_J0013")) Then 項目B(13) = ObjCNtemp("t2_J0013")
                        If Not IsDBNull(ObjCNtemp("t2_J0014")) Then 項目B(14) = ObjCNtemp("t2_J0014")
                        If Not IsDBNull(ObjCNtemp("t2_J0015")) Then 項目B(15) = ObjCNtemp("t2_J0015")
                        If Not IsDBNull(ObjCNtemp("t2_J0016")) Then 項目B(16) = ObjCNtemp("t2_J0016")
                        If Not IsDBNull(ObjCNtemp("t2_J0017")) Then 項目B(17) = ObjCNtemp("t2_J0017")
                        If Not IsDBNull(ObjCNtemp("t2_J0018")) Then 項目B(18) = ObjCNtemp("t2_J0018")
                        If Not IsDBNull(ObjCNtemp("t2_J0019")) Then 項目B(19) = ObjCNtemp("t2_J0019")
                        If Not IsDBNull(ObjCNtemp("t3_J0001")) Then 項目B(20) = ObjCNtemp("t3_J0001")
                        If Not IsDBNull(ObjCNtemp("t3_J0011")) Then 項目B(21) = ObjCNtemp("t3_J0011")
                        If Not IsDBNull(ObjCNtemp("t3_J0012")) Then 項目B(22) = ObjCNtemp("t3_J0012")
                        If Not IsDBNull(ObjCNtemp("t3_J0013")) Then 項目B(23) = ObjCNtemp("t3_J0013")
                        If Not IsDBNull(ObjCNtemp("t3_J0014")) Then 項目B(24) = ObjCNtemp("t3_J0014")
                        If Not IsDBNull(ObjCNtemp("t3_J0015")) Then 項目B(25) = ObjCNtemp("t3_J0015")
                        If Not IsDBNull(ObjCNtemp("t3_J0016")) Then 項目B(26) = ObjCNtemp("t3_J0016")
                        If Not IsDBNull(ObjCNtemp("t3_J0017")) Then 項目B(27) = ObjCNtemp("t3_J0017")
                        If Not IsDBNull(ObjCNtemp("t3_J0018")) Then 項目B(28) = ObjCNtemp("t3_J0018")
                        If Not IsDBNull(ObjCNtemp("t3_J0019")) Then 項目B(29) = ObjCNtemp("t3_J0019")
                        If Not IsDBNull(ObjCNtemp("t4_J0001")) Then 項目B(30) = ObjCNtemp("t4_J0001")
                        If Not IsDBNull(ObjCNtemp("t4_J0011")) Then 項目B(31) = ObjCNtemp("t4_J0011")
                        If Not IsDBNull(ObjCNtemp("t4_J0012")) Then 項目B(32) = ObjCNtemp("t4_J0012")
                        If Not IsDBNull(ObjCNtemp("t4_J0013")) Then 項目B(33) = ObjCNtemp("t4_J0013")
                        If Not IsDBNull(ObjCNtemp("t4_J0014")) Then 項目B(34) = ObjCNtemp("t4_J0014")
                        If Not IsDBNull(ObjCNtemp("t4_J0015")) Then 項目B(35) = ObjCNtemp("t4_J0015")
                        If Not IsDBNull(ObjCNtemp("t4_J0016")) Then 項目B(36) = ObjCNtemp("t4_J0016")
                        If Not IsDBNull(ObjCNtemp("t4_J0017")) Then 項目B(37) = ObjCNtemp("t4_J0017")
                        If Not IsDBNull(ObjCNtemp("t4_J0018")) Then 項目B(38) = ObjCNtemp("t4_J0018")
                        If Not IsDBNull(ObjCNtemp("t4_J0019")) Then 項目B(39) = ObjCNtemp("t4_J0019")
                        If Not IsDBNull(ObjCNtemp("t5_J0001")) Then 項目B(40) = ObjCNtemp("t5_J0001")
                        If Not IsDBNull(ObjCNtemp("t5_J0011")) Then 項目B(41) = ObjCNtemp("t5_J0011")
                        If Not IsDBNull(ObjCNtemp("t5_J0012")) Then 項目B(42) = ObjCNtemp("t5_J0012")
                        If Not IsDBNull(ObjCNtemp("t5_J0013")) Then 項目B(43) = ObjCNtemp("t5_J0013")
                        If Not IsDBNull(ObjCNtemp("t5_J0014")) Then 項目B(44) = ObjCNtemp("t5_J0014")
                        If Not IsDBNull(ObjCNtemp("t5_J0015")) Then 項目B(45) = ObjCNtemp("t5_J0015")
                        If Not IsDBNull(ObjCNtemp("t5_J0016")) Then 項目B(46) = ObjCNtemp("t5_J0016")
                        If Not IsDBNull(ObjCNtemp("t5_J0017")) Then 項目B(47) = ObjCNtemp("t5_J0017")
                        If Not IsDBNull(ObjCNtemp("t5_J0018")) Then 項目B(48) = ObjCNtemp("t5_J0018")
                        If Not IsDBNull(ObjCNtemp("t5_J0019")) Then 項目B(49) = ObjCNtemp("t5_J0019")
                        If Not IsDBNull(ObjCNtemp("t6_J0001")) Then 項目B(50) = ObjCNtemp("t6_J0001")
                        If Not IsDBNull(ObjCNtemp("t6_J0011")) Then 項目B(51) = ObjCNtemp("t6_J0011")
                        If Not IsDBNull(ObjCNtemp("t6_J0012")) Then 項目B(52) = ObjCNtemp("t6_J0012")
                        If Not IsDBNull(ObjCNtemp("t6_J0013")) Then 項目B(53) = ObjCNtemp("t6_J0013")
                        If Not IsDBNull(ObjCNtemp("t6_J0014")) Then 項目B(54) = ObjCNtemp("t6_J0014")
                        If Not IsDBNull(ObjCNtemp("t6_J0015")) Then 項目B(55) = ObjCNtemp("t6_J0015")
                        If Not IsDBNull(ObjCNtemp("t6_J0016")) Then 項目B(56) = ObjCNtemp("t6_J0016")
                        If Not IsDBNull(ObjCNtemp("t6_J0017")) Then 項目B(57) = ObjCNtemp("t6_J0017")
                        If Not IsDBNull(ObjCNtemp("t6_J0018")) Then 項目B(58) = ObjCNtemp("t6_J0018")
                        If Not IsDBNull(ObjCNtemp("t6_J0019")) Then 項目B(59) = ObjCNtemp("t6_J0019")

                    End If

                    ' These named copies only regroup 項目B by column and table for the formatting
                    ' below. The J0016 copies (positions 6, 16, 26 and so on) are not written to
                    ' JISYFDW.
                    Dim t1J0001 As String = 項目B(0)
                    Dim t2J0001 As String = 項目B(10)
                    Dim t3J0001 As String = 項目B(20)
                    Dim t4J0001 As String = 項目B(30)
                    Dim t5J0001 As String = 項目B(40)
                    Dim t6J0001 As String = 項目B(50)

                    Dim t1J0011 As String = 項目B(1)
                    Dim t2J0011 As String = 項目B(11)
                    Dim t3J0011 As String = 項目B(21)
                    Dim t4J0011 As String = 項目B(31)
                    Dim t5J0011 As String = 項目B(41)
                    Dim t6J0011 As String = 項目B(51)


                    Dim t1J0012 As String = 項目B(2)
                    Dim t2J0012 As String = 項目B(12)
                    Dim t3J0012 As String = 項目B(22)
                    Dim t4J0012 As String = 項目B(32)
                    Dim t5J0012 As String = 項目B(42)
                    Dim t6J0012 As String = 項目B(52)

                    Dim t1J0013 As String = 項目B(3)
                    Dim t2J0013 As String = 項目B(13)
                    Dim t3J0013 As String = 項目B(23)
                    Dim t4J0013 As String = 項目B(33)
                    Dim t5J0013 As String = 項目B(43)
                    Dim t6J0013 As String = 項目B(53)

                    Dim t1J0014 As String = 項目B(4)
                    Dim t2J0014 As String = 項目B(14)
                    Dim t3J0014 As String = 項目B(24)
                    Dim t4J0014 As String = 項目B(34)
                    Dim t5J0014 As String = 項目B(44)
                    Dim t6J0014 As String = 項目B(54)

                    Dim t1J0015 As String = 項目B(5)
                    Dim t2J0015 As String = 項目B(15)
                    Dim t3J0015 As String = 項目B(25)
                    Dim t4J0015 As String = 項目B(35)
                    Dim t5J0015 As String = 項目B(45)
                    Dim t6J0015 As String = 項目B(55)

                    Dim t1J0016 As String = 項目B(6)
                    Dim t2J0016 As String = 項目B(16)
                    Dim t3J0016 As String = 項目B(26)
                    Dim t4J0016 As String = 項目B(36)
                    Dim t5J0016 As String = 項目B(46)
                    Dim t6J0016 As String = 項目B(56)

                    Dim t1J0017 As String = 項目B(7)
                    Dim t2J0017 As String = 項目B(17)
                    Dim t3J0017 As String = 項目B(27)
                    Dim t4J0017 As String = 項目B(37)
                    Dim t5J0017 As String = 項目B(47)
                    Dim t6J0017 As String = 項目B(57)

                    Dim t1J0018 As String = 項目B(8)
                    Dim t2J0018 As String = 項目B(18)
                    Dim t3J0018 As String = 項目B(28)
                    Dim t4J0018 As String = 項目B(38)
                    Dim t5J0018 As String = 項目B(48)
                    Dim t6J0018 As String = 項目B(58)

                    Dim t1J0019 As String = 項目B(9)
                    Dim t2J0019 As String = 項目B(19)
                    Dim t3J0019 As String = 項目B(29)
                    Dim t4J0019 As String = 項目B(39)
                    Dim t5J0019 As String = 項目B(49)
                    Dim t6J0019 As String = 項目B(59)


                    '===============================================================================================================================

                    'ＤＢアクセス中にＣＳＶへ書くと途中でロールバックした時にＣＳＶが残ってしまうのでＤＢアクセス完了後にＣＳＶへ書き込む
                    '-----------------------------------------------------------------------------------------------------------------------
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, which is why each record
                    ' is a column. The first dimension stays fixed at 0 to 200 while the second
                    ' grows to OUTCNT. The counter is raised first, so the new record lands at the
                    ' new value; for example, an OUTCNT of 4 puts the record in column 5.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' These are the header fields. The first is the two-digit year of NENDO, so a
                    ' year ending in 07 gives "07". Next come the prefecture code padded to two
                    ' digits (7 becomes "07") and the insurer code padded to three (12 becomes
                    ' "012"). Then follow a fixed "05" and today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "05"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The condition passed to Refer2 names HCD and TCD, like the
                    ' EXISTS check in the main query. Format "0" writes at least one digit and
                    ' does not cut wider values.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    ' Position 6 is a run of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Label fields 47 to 53 hold J0001 for the outer row and then for t1 to t6. A
                    ' value shorter than 10 by LenB gets spaces appended to reach 10, so a LenB of
                    ' 6 gets 4 spaces. A longer value is kept whole.
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J0001")) < 10, myReader("tb1_J0001") & Space(10 - LenB(myReader("tb1_J0001"))), myReader("tb1_J0001"))
                    ' Each amount field is one sign character followed by at least twelve digits
                    ' of the absolute value. The sign is "0" for zero or positive and "-" for
                    ' negative, so 1234 becomes "0000000001234" and -56 becomes "-000000000056".
                    ' Longer values get more digits instead of being cut, and the format rounds
                    ' away any fraction. The outer row fills positions 77 to 84 in the order J0011
                    ' to J0015, J0017, J0018, J0019.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.5 becomes 50000 and is
                    ' written as "0000000050000". The product is converted to a string and parsed
                    ' back by Decimal.Parse under the current culture.
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))


                    ' The t1 to t6 amounts come from 項目B. When the inner query found no row, the
                    ' seeded positions are written from "0" as "0000000000000". The string is
                    ' compared with 0 by late binding, which converts it to a number before the
                    ' sign is chosen.
                    JISYFDW(48, OUTCNT) = If(LenB(t1J0001) < 10, t1J0001 & Space(10 - LenB(t1J0001)), t1J0001)
                    ' Each table takes the eight positions after the previous one, so t1 uses 85
                    ' to 92, in the same column order as the outer row.
                    JISYFDW(85, OUTCNT) = If(t1J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(t1J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t1J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t1J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t1J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0015)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(t1J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t1J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(t1J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t1J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1J0019)).ToString("000000000000"))
                    ' t2 starts at 77 + 2 × 8 = 93 and ends at 100.
                    JISYFDW(49, OUTCNT) = If(LenB(t2J0001) < 10, t2J0001 & Space(10 - LenB(t2J0001)), t2J0001)
                    JISYFDW(93, OUTCNT) = If(t2J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t2J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(t2J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t2J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t2J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t2J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t2J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(t2J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t2J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2J0019)).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(t3J0001) < 10, t3J0001 & Space(10 - LenB(t3J0001)), t3J0001)
                    JISYFDW(101, OUTCNT) = If(t3J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(t3J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(t3J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(t3J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(t3J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(t3J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(t3J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(t3J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t3J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3J0019)).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(LenB(t4J0001) < 10, t4J0001 & Space(10 - LenB(t4J0001)), t4J0001)
                    ' t4 starts at 77 + 4 × 8 = 109 and ends at 116.
                    JISYFDW(109, OUTCNT) = If(t4J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(t4J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(t4J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(t4J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(t4J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(t4J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(t4J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(t4J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t4J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4J0019)).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(t5J0001) < 10, t5J0001 & Space(10 - LenB(t5J0001)), t5J0001)
                    JISYFDW(117, OUTCNT) = If(t5J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(t5J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(t5J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(t5J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(t5J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(t5J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(t5J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(t5J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t5J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5J0019)).ToString("000000000000"))

                    JISYFDW(53, OUTCNT) = If(LenB(t6J0001) < 10, t6J0001 & Space(10 - LenB(t6J0001)), t6J0001)
                    ' t6 takes the last block, 125 to 132, so 132 is the highest position this
                    ' function writes.
                    JISYFDW(125, OUTCNT) = If(t6J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(t6J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(t6J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(t6J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(t6J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(t6J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(t6J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(t6J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t6J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6J0019)).ToString("000000000000"))

                Loop

            End If


        Catch ex As Exception

            ' The wrapper keeps the original exception as its inner exception and adds the
            ' function name to the message. Records already appended to JISYFDW, and the raised
            ' OUTCNT, are not undone.
            Throw New Exception("DJOY08031F05 " & ex.Message, ex)

        Finally
            ' Finally runs on success and on the rethrow alike, so both readers are closed even
            ' when an exception leaves the method.
            If ObjCNtemp IsNot Nothing Then ObjCNtemp.Dispose()
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' This line is reached only when the loop ends without an exception. That includes the
        ' case where the outer query returned no rows and no record was added.
        DJOY08031F05 = True

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit between quotes in the SQL text, so it's
    ''' becomes it''s. Nothing becomes an empty string, and no other character is changed.
    ''' </summary>
    Private Shared Function ToSqlStringContent(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

End Class
