' Builds fixed-width text records in the class-level JISYFDW array from the tables JISY08KF731 and
' JISY08KF732, for a range of NENDO dates, one prefecture code (TCD), one KBN value and optionally
' one insurer code (HCD). DJOY070311F01 first reads the DIV=1 rows that pass the filters. For each
' one it runs two follow-up queries: one fetches the matching DIV 2 to 7 rows as a single joined
' row, and the other fetches J0151 from JISY08KF732. Every value is then turned into a padded or
' signed zero-filled string and stored in a fixed slot of a new JISYFDW column, and OUTCNT is
' advanced so that it always holds the index of the last column written.
Imports Microsoft.AspNet.Identity
Imports System.Web
Imports System.Web.UI
Imports TALBETRA.CmnClass
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Fills JISYFDW with one column per qualifying DIV=1 row and leaves OUTCNT as the last column
    ''' index. It returns True whenever it returns. Any failure is thrown instead of returned, so
    ''' callers cannot receive False. g開始年度 and g終了年度 are compared as text against NENDO with
    ''' BETWEEN, so their format must match the stored values. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means all
    ''' insurers of the prefecture are included.
    ''' </summary>
    Public Function DJOY070311F01(ByVal g開始年度 As String, _
                            ByVal g終了年度 As String, _
                            ByVal gKBN As String, _
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                            ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' dRead05 walks the header (DIV=1) rows, and dRead07 is reused for every follow-up query.
        ' Both are declared outside the Try so that the Finally block can release them.
        Dim dRead05 As OdbcDataReader = Nothing
        Dim dRead07 As OdbcDataReader = Nothing
        Dim SqlSTRING05 As String = ""
        Dim SqlSTRING07 As String = ""

        ' -1 means no record yet; the first header row raises it to 0. If the query returns
        ' nothing, OUTCNT stays -1, so callers can tell an empty result apart from one record.
        OUTCNT = -1
        ' Resets the output to 201 field slots (0 to 200) by one record column. Records sit on the
        ' second dimension because ReDim Preserve can only grow the last dimension of an array.
        ReDim JISYFDW(200, 0)

        ' The tb1_ aliases are the names the loop later passes to dRead05.Item. Renaming a column
        ' here without changing those lookups would fail at run time.
        SqlSTRING05 = "Select "
        SqlSTRING05 += " tb1.NENDO As tb1_NENDO"
        SqlSTRING05 += ", tb1.TCD As tb1_TCD"
        SqlSTRING05 += ", tb1.HCD As tb1_HCD"
        SqlSTRING05 += ", tb1.NENDO  As tb1_NENDO "
        SqlSTRING05 += ", tb1.TCD  As tb1_TCD "
        SqlSTRING05 += ", tb1.HCD  As tb1_HCD "
        SqlSTRING05 += ", tb1.KBN As tb1_KBN"
        SqlSTRING05 += ", tb1.J0001 As tb1_J0001"
        SqlSTRING05 += ", tb1.J0011 As tb1_J0011"
        SqlSTRING05 += ", tb1.J0012 As tb1_J0012"
        SqlSTRING05 += ", tb1.J0013 As tb1_J0013"
        SqlSTRING05 += ", tb1.J0014 As tb1_J0014"
        SqlSTRING05 += ", tb1.J0015 As tb1_J0015"
        SqlSTRING05 += ", tb1.J0016 As tb1_J0016"
        SqlSTRING05 += ", tb1.J0017 As tb1_J0017"
        SqlSTRING05 += ", tb1.J0018 As tb1_J0018"
        SqlSTRING05 += ", tb1.J0019 As tb1_J0019"
        SqlSTRING05 += ", tb1.KBN  As tb1_KBN "
        SqlSTRING05 += " from JISY08KF731 As tb1 "
        ' The two branches differ only in the extra tb1.HCD condition. Without an insurer code,
        ' every HCD of the prefecture that passes the other filters is returned.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Text parameters have their single quotes doubled before they are embedded. The
            ' prefecture code goes through Val, so only its leading number reaches the SQL, and an
            ' empty code becomes TCD=0. Rows are kept only when the insurer exists in 保険者マスタ for
            ' the same TCD, when 報告マスタ has J_FPD=1 for that TCD/HCD pair, and when HCD is not one
            ' of 901 to 914.
            SqlSTRING05 += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & "  and " & " tb1.DIV=1" _
            & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD)" _
            & "  and " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & " HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
            & "  and " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the other branch, plus tb1.HCD set to the numeric value of
            ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For example, "012" becomes HCD=12, and "" cannot reach this branch.
            SqlSTRING05 += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
            & "  and " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
            & "  and " & " tb1.DIV=1" _
            & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD)" _
            & "  and " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & " HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
            & "  and " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' Set to True only after the Try block finishes without an exception. An error leaves
        ' through the Throw in the Catch block, so the False value is never returned.
        Dim R_FLG As Boolean = False
        Try
            ' dbj.ExecuteSql2 returns the reader that the loop walks. Each header row then
            ' triggers two more ExecuteSql2 calls while this reader is still open.
            dRead05 = dbj.ExecuteSql2(SqlSTRING05)

            If dRead05.HasRows Then

                ' Each header row produces exactly one output column, whatever the follow-up
                ' queries return.
                Do Until dRead05.Read = False

                    ' NENDO is read as a Date so that it can be written back into the follow-up
                    ' queries in the fixed yyyy/MM/dd text form.
                    Dim J_NENDO As Date = dRead05.Item("tb1_NENDO")

                    SqlSTRING07 = ""
                    ' Selects J0001 and J0011 to J0019 from six copies of the same table, aliased
                    ' t1 to t6. Each alias supplies one DIV value, so the result is one wide row
                    ' instead of six narrow ones.
                    SqlSTRING07 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Self-joins JISY08KF731 six times. Each copy is later pinned to a different
                    ' DIV, and all copies share the header row's key.
                    SqlSTRING07 += " FROM JISY08KF731 As t1,JISY08KF731 As t2,JISY08KF731 As t3,JISY08KF731 As t4,JISY08KF731 As t5,JISY08KF731 As t6"
                    ' Every alias is tied to t1 on NENDO, TCD, HCD and KBN, and t1 is tied to the
                    ' current header row's key. The key values are copied from dRead05 as they
                    ' were read, and only KBN is quoted.
                    SqlSTRING07 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " & " t1.NENDO='" & J_NENDO.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & dRead05.Item("tb1_TCD") & " AND t1.HCD=" & dRead05.Item("tb1_HCD") & " AND t1.KBN   = '" & dRead05.Item("tb1_KBN") & "'"
                    ' The DIV conditions evaluate to t1=2, t2=3, t3=4, t4=5, t5=6 and t6=7. If any
                    ' one of those DIV rows is missing, the join returns no row at all.
                    SqlSTRING07 += " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    ' Releases the reader from the previous header row before the variable is
                    ' overwritten. Otherwise that reader would no longer be reachable by the
                    ' Finally block.
                    If dRead07 IsNot Nothing Then dRead07.Dispose()
                    dRead07 = dbj.ExecuteSql2(SqlSTRING07)

                    ' Holds the 60 values of the joined row. Alias tN fills indexes 10*(N-1) to
                    ' 10*(N-1)+9: J0001 at +0, and J0011 to J0019 at +1 to +9. Index 60 is never
                    ' filled.
                    Dim J_DATA(60) As String
                    ' Only the listed indexes start as "0". Every other index, including each
                    ' multiple of ten where J0001 goes, starts as Nothing until a non-null column
                    ' is read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        J_DATA(k) = "0"
                    Next

                    ' When no row comes back, or a column is DBNull, the J_DATA entry keeps its
                    ' start value, so a missing amount is written as zero.
                    If dRead07.HasRows AndAlso dRead07.Read Then
                        ' Only the first joined row is read. If the key matches several rows per
                        ' DIV, the extra rows are ignored.
                        If IsDBNull((dRead07.Item("t1_J0001"))) = False Then J_DATA(0) = dRead07.Item("t1_J0001")
                        If IsDBNull((dRead07.Item("t1_J0011"))) = False Then J_DATA(1) = dRead07.Item("t1_J0011")
                        If IsDBNull((dRead07.Item("t1_J0012"))) = False Then J_DATA(2) = dRead07.Item("t1_J0012")
                        If IsDBNull((dRead07.Item("t1_J0013"))) = False Then J_DATA(3) = dRead07.Item("t1_J0013")
                        If IsDBNull((dRead07.Item("t1_J0014"))) = False Then J_DATA(4) = dRead07.Item("t1_J0014")
                        If IsDBNull((dRead07.Item("t1_J0015"))) = False Then J_DATA(5) = dRead07.Item("t1_J0015")
                        If IsDBNull((dRead07.Item("t1_J0016"))) = False Then J_DATA(6) = dRead07.Item("t1_J0016")
                        If IsDBNull((dRead07.Item("t1_J0017"))) = False Then J_DATA(7) = dRead07.Item("t1_J0017")
                        If IsDBNull((dRead07.Item("t1_J0018"))) = False Then J_DATA(8) = dRead07.Item("t1_J0018")
                        If IsDBNull((dRead07.Item("t1_J0019"))) = False Then J_DATA(9) = dRead07.Item("t1_J0019")
                        ' From here on, t2 (DIV=3) fills indexes 10 to 19. The pattern continues
                        ' up to t6 (DIV=7), which fills 50 to 59.
                        If IsDBNull((dRead07.Item("t2_J0001"))) = False Then J_DATA(10) = dRead07.Item("t2_J0001")
                        If IsDBNull((dRead07.Item("t2_J0011"))) = False Then J_DATA(11) = dRead07.Item("t2_J0011")
                        If IsDBNull((dRead07.Item("t2_J0012"))) = False Then J_DATA(12) = dRead07.Item("t2_J0012")
                        If IsDBNull((dRead07.Item("t2_J0013"))) = False Then J_DATA(13) = dRead07.Item("t2_J0013")
                        If IsDBNull((dRead07.Item("t2_J0014"))) = False Then J_DATA(14) = dRead07.Item("t2_J0014")
                        If IsDBNull((dRead07.Item("t2_J0015"))) = False Then J_DATA(15) = dRead07.Item("t2_J0015")
                        If IsDBNull((dRead07.Item("t2_J0016"))) = False Then J_DATA(16) = dRead07.Item("t2_J0016")
                        If IsDBNull((dRead07.Item("t2_J0017"))) = False Then J_DATA(17) = dRead07.Item("t2_J0017")
                        If IsDBNull((dRead07.Item("t2_J0018"))) = False Then J_DATA(18) = dRead07.Item("t2_J0018")
                        If IsDBNull((dRead07.Item("t2_J0019"))) = False Then J_DATA(19) = dRead07.Item("t2_J0019")
                        If IsDBNull((dRead07.Item("t3_J0001"))) = False Then J_DATA(20) = dRead07.Item("t3_J0001")
                        If IsDBNull((dRead07.Item("t3_J0011"))) = False Then J_DATA(21) = dRead07.Item("t3_J0011")
                        If IsDBNull((dRead07.Item("t3_J0012"))) = False Then J_DATA(22) = dRead07.Item("t3_J0012")
                        If IsDBNull((dRead07.Item("t3_J0013"))) = False Then J_DATA(23) = dRead07.Item("t3_J0013")
                        If IsDBNull((dRead07.Item("t3_J0014"))) = False Then J_DATA(24) = dRead07.Item("t3_J0014")
                        If IsDBNull((dRead07.Item("t3_J0015"))) = False Then J_DATA(25) = dRead07.Item("t3_J0015")
                        If IsDBNull((dRead07.Item("t3_J0016"))) = False Then J_DATA(26) = dRead07.Item("t3_J0016")
                        If IsDBNull((dRead07.Item("t3_J0017"))) = False Then J_DATA(27) = dRead07.Item("t3_J0017")
                        If IsDBNull((dRead07.Item("t3_J0018"))) = False Then J_DATA(28) = dRead07.Item("t3_J0018")
                        If IsDBNull((dRead07.Item("t3_J0019"))) = False Then J_DATA(29) = dRead07.Item("t3_J0019")
                        If IsDBNull((dRead07.Item("t4_J0001"))) = False Then J_DATA(30) = dRead07.Item("t4_J0001")
                        If IsDBNull((dRead07.Item("t4_J0011"))) = False Then J_DATA(31) = dRead07.Item("t4_J0011")
                        If IsDBNull((dRead07.Item("t4_J0012"))) = False Then J_DATA(32) = dRead07.Item("t4_J0012")
                        If IsDBNull((dRead07.Item("t4_J0013"))) = False Then J_DATA(33) = dRead07.Item("t4_J0013")
                        If IsDBNull((dRead07.Item("t4_J0014"))) = False Then J_DATA(34) = dRead07.Item("t4_J0014")
                        If IsDBNull((dRead07.Item("t4_J0015"))) = False Then J_DATA(35) = dRead07.Item("t4_J0015")
                        If IsDBNull((dRead07.Item("t4_J0016"))) = False Then J_DATA(36) = dRead07.Item("t4_J0016")
                        If IsDBNull((dRead07.Item("t4_J0017"))) = False Then J_DATA(37) = dRead07.Item("t4_J0017")
                        If IsDBNull((dRead07.Item("t4_J0018"))) = False Then J_DATA(38) = dRead07.Item("t4_J0018")
                        If IsDBNull((dRead07.Item("t4_J0019"))) = False Then J_DATA(39) = dRead07.Item("t4_J0019")
                        If IsDBNull((dRead07.Item("t5_J0001"))) = False Then J_DATA(40) = dRead07.Item("t5_J0001")
                        If IsDBNull((dRead07.Item("t5_J0011"))) = False Then J_DATA(41) = dRead07.Item("t5_J0011")
                        If IsDBNull((dRead07.Item("t5_J0012"))) = False Then J_DATA(42) = dRead07.Item("t5_J0012")
                        If IsDBNull((dRead07.Item("t5_J0013"))) = False Then J_DATA(43) = dRead07.Item("t5_J0013")
                        If IsDBNull((dRead07.Item("t5_J0014"))) = False Then J_DATA(44) = dRead07.Item("t5_J0014")
                        If IsDBNull((dRead07.Item("t5_J0015"))) = False Then J_DATA(45) = dRead07.Item("t5_J0015")
                        If IsDBNull((dRead07.Item("t5_J0016"))) = False Then J_DATA(46) = dRead07.Item("t5_J0016")
                        If IsDBNull((dRead07.Item("t5_J0017"))) = False Then J_DATA(47) = dRead07.Item("t5_J0017")
                        If IsDBNull((dRead07.Item("t5_J0018"))) = False Then J_DATA(48) = dRead07.Item("t5_J0018")
                        If IsDBNull((dRead07.Item("t5_J0019"))) = False Then J_DATA(49) = dRead07.Item("t5_J0019")
                        If IsDBNull((dRead07.Item("t6_J0001"))) = False Then J_DATA(50) = dRead07.Item("t6_J0001")
                        If IsDBNull((dRead07.Item("t6_J0011"))) = False Then J_DATA(51) = dRead07.Item("t6_J0011")
                        If IsDBNull((dRead07.Item("t6_J0012"))) = False Then J_DATA(52) = dRead07.Item("t6_J0012")
                        If IsDBNull((dRead07.Item("t6_J0013"))) = False Then J_DATA(53) = dRead07.Item("t6_J0013")
                        If IsDBNull((dRead07.Item("t6_J0014"))) = False Then J_DATA(54) = dRead07.Item("t6_J0014")
                        If IsDBNull((dRead07.Item("t6_J0015"))) = False Then J_DATA(55) = dRead07.Item("t6_J0015")
                        If IsDBNull((dRead07.Item("t6_J0016"))) = False Then J_DATA(56) = dRead07.Item("t6_J0016")
                        If IsDBNull((dRead07.Item("t6_J0017"))) = False Then J_DATA(57) = dRead07.Item("t6_J0017")
                        If IsDBNull((dRead07.Item("t6_J0018"))) = False Then J_DATA(58) = dRead07.Item("t6_J0018")
                        If IsDBNull((dRead07.Item("t6_J0019"))) = False Then J_DATA(59) = dRead07.Item("t6_J0019")
                    End If

                    ' 前納レコードの作成
                    SqlSTRING07 = ""
                    ' Reads a single value, J0151, from JISY08KF732 for the same NENDO, TCD, HCD
                    ' and KBN as the header row. It ends up in slot 140 of the output.
                    SqlSTRING07 += "SELECT t1.J0151 As t1_J0151"
                    SqlSTRING07 += " FROM JISY08KF732 As t1"
                    ' Uses the same key text as the joined query, so both lookups hit the same
                    ' NENDO/TCD/HCD/KBN combination.
                    SqlSTRING07 += " WHERE " & " t1.NENDO='" & J_NENDO.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & dRead05.Item("tb1_TCD") & " AND t1.HCD=" & dRead05.Item("tb1_HCD") & " AND t1.KBN   = '" & dRead05.Item("tb1_KBN") & "'"
                    ' The joined-row reader is fully consumed by now, so it is released before
                    ' this query replaces it.
                    If dRead07 IsNot Nothing Then dRead07.Dispose()
                    dRead07 = dbj.ExecuteSql2(SqlSTRING07)

                    ' Only index 0 is read from this array. It stays Nothing when the query
                    ' returns no row or J0151 is DBNull.
                    Dim J_MAE(1) As String

                    If dRead07.HasRows AndAlso dRead07.Read Then
                        If IsDBNull((dRead07.Item("t1_J0151"))) = False Then J_MAE(0) = dRead07.Item("t1_J0151")
                    End If

                    ' MAEKIN is formatted into slot 140, scaled by 100,000,000.
                    Dim MAEKIN As String = J_MAE(0)

                    ' Unpacks J_DATA into one variable per DIV block and column. M01_k corresponds
                    ' to alias tk, which is DIV k+1.
                    Dim M01_1J0001 As String = J_DATA(0)
                    Dim M01_2J0001 As String = J_DATA(10)
                    Dim M01_3J0001 As String = J_DATA(20)
                    Dim M01_4J0001 As String = J_DATA(30)
                    Dim M01_5J0001 As String = J_DATA(40)
                    Dim M01_6J0001 As String = J_DATA(50)
                    Dim M01_1J0011 As String = J_DATA(1)
                    Dim M01_2J0011 As String = J_DATA(11)
                    Dim M01_3J0011 As String = J_DATA(21)
                    Dim M01_4J0011 As String = J_DATA(31)
                    Dim M01_5J0011 As String = J_DATA(41)
                    Dim M01_6J0011 As String = J_DATA(51)
                    Dim M01_1J0012 As String = J_DATA(2)
                    Dim M01_2J0012 As String = J_DATA(12)
                    Dim M01_3J0012 As String = J_DATA(22)
                    Dim M01_4J0012 As String = J_DATA(32)
                    Dim M01_5J0012 As String = J_DATA(42)
                    Dim M01_6J0012 As String = J_DATA(52)
                    Dim M01_1J0013 As String = J_DATA(3)
                    Dim M01_2J0013 As String = J_DATA(13)
                    Dim M01_3J0013 As String = J_DATA(23)
                    Dim M01_4J0013 As String = J_DATA(33)
                    Dim M01_5J0013 As String = J_DATA(43)
                    Dim M01_6J0013 As String = J_DATA(53)
                    Dim M01_1J0014 As String = J_DATA(4)
                    Dim M01_2J0014 As String = J_DATA(14)
                    Dim M01_3J0014 As String = J_DATA(24)
                    Dim M01_4J0014 As String = J_DATA(34)
                    Dim M01_5J0014 As String = J_DATA(44)
                    Dim M01_6J0014 As String = J_DATA(54)
                    Dim M01_1J0015 As String = J_DATA(5)
                    Dim M01_2J0015 As String = J_DATA(15)
                    Dim M01_3J0015 As String = J_DATA(25)
                    Dim M01_4J0015 As String = J_DATA(35)
                    Dim M01_5J0015 As String = J_DATA(45)
                    Dim M01_6J0015 As String = J_DATA(55)
                    Dim M01_1J0016 As String = J_DATA(6)
                    Dim M01_2J0016 As String = J_DATA(16)
                    Dim M01_3J0016 As String = J_DATA(26)
                    Dim M01_4J0016 As String = J_DATA(36)
                    Dim M01_5J0016 As String = J_DATA(46)
                    Dim M01_6J0016 As String = J_DATA(56)
                    Dim M01_1J0017 As String = J_DATA(7)
                    Dim M01_2J0017 As String = J_DATA(17)
                    Dim M01_3J0017 As String = J_DATA(27)
                    Dim M01_4J0017 As String = J_DATA(37)
                    Dim M01_5J0017 As String = J_DATA(47)
                    Dim M01_6J0017 As String = J_DATA(57)
                    Dim M01_1J0018 As String = J_DATA(8)
                    Dim M01_2J0018 As String = J_DATA(18)
                    Dim M01_3J0018 As String = J_DATA(28)
                    Dim M01_4J0018 As String = J_DATA(38)
                    Dim M01_5J0018 As String = J_DATA(48)
                    Dim M01_6J0018 As String = J_DATA(58)
                    Dim M01_1J0019 As String = J_DATA(9)
                    Dim M01_2J0019 As String = J_DATA(19)
                    Dim M01_3J0019 As String = J_DATA(29)
                    Dim M01_4J0019 As String = J_DATA(39)
                    Dim M01_5J0019 As String = J_DATA(49)
                    Dim M01_6J0019 As String = J_DATA(59)

                    ' Adds one record column for this header row. The growth is done inside the
                    ' loop because the number of qualifying rows is not known in advance.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the columns already written. Only the second dimension grows,
                    ' and field slots stay 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is turned into a two-digit year. For example, a value of 2023/04/01
                    ' gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dRead05.Item("tb1_NENDO")).ToString("yy") '年度
                    ' TCD is zero-padded to two digits, so 7 becomes "07".
                    JISYFDW(1, OUTCNT) = Val(dRead05.Item("tb1_TCD")).ToString("00") '都道府県コード
                    ' HCD is zero-padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(dRead05.Item("tb1_HCD")).ToString("000") '保険者番号
                    ' Every record gets the same fixed text "01" in this slot.
                    JISYFDW(3, OUTCNT) = "01" 'シーケンス連番
                    ' Uses the server's current date, not NENDO. A run on 5 March 2024 writes
                    ' "240305".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成日時
                    ' Refer2 is given 保険者マスタ, the column DIV and a condition built from the row's
                    ' HCD and TCD. Val turns the returned value into a number, which is formatted
                    ' with no padding. Text that does not start with a number becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dRead05.Item("tb1_HCD") & " and TCD=" & dRead05.Item("tb1_TCD"))).ToString("0")
                    ' Fills slot 6 with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '空白
                    ' Slot 140 holds a sign character followed by 12 digits of the absolute value
                    ' of J0151 × 100,000,000. For example, 0.25 gives 25,000,000 and is written as
                    ' "0000025000000", while -0.25 gives "-000025000000". The integer-only format
                    ' rounds away any remaining fraction.
                    JISYFDW(140, OUTCNT) = If(CDbl(MAEKIN) >= 0, "0" & Math.Abs(decimal.Parse((CDbl(MAEKIN) * 100000000D))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((CDbl(MAEKIN) * 100000000D))).ToString("000000000000"))
                    ' J0001 is right-padded with spaces until LenB reports 10. If LenB returns 6,
                    ' four spaces are appended. Values that LenB already reports as 10 or more are
                    ' kept as they are, without cutting.
                    JISYFDW(47, OUTCNT) = If(LenB(dRead05.Item("tb1_J0001")) < 10, dRead05.Item("tb1_J0001") & New String(" "c, 10 - LenB(dRead05.Item("tb1_J0001"))), dRead05.Item("tb1_J0001"))
                    ' Header amounts are written as a sign character ("0" for zero or positive,
                    ' "-" for negative) followed by the absolute value in at least 12 digits. For
                    ' example, 1234 becomes "0000000001234" and -56 becomes "-000000000056". The
                    ' format does not cut wider values, so a 13-digit amount makes the field one
                    ' character longer.
                    JISYFDW(77, OUTCNT) = If(dRead05.Item("tb1_J0011") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dRead05.Item("tb1_J0012") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dRead05.Item("tb1_J0013") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dRead05.Item("tb1_J0014") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dRead05.Item("tb1_J0015") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dRead05.Item("tb1_J0016") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is the only header amount scaled before formatting: it is multiplied
                    ' by 100,000. For example, 1.5 becomes 150000 and is written as
                    ' "0000000150000".
                    JISYFDW(83, OUTCNT) = If(dRead05.Item("tb1_J0017") >= 0, "0" & Math.Abs(decimal.Parse((dRead05.Item("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((dRead05.Item("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dRead05.Item("tb1_J0018") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dRead05.Item("tb1_J0019") >= 0, "0" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(dRead05.Item("tb1_J0019"))).ToString("000000000000"))

                    ' The DIV=2 block follows the header's pattern. J0001 is padded into slot 48,
                    ' and J0011 to J0019 go into slots 86 to 94. Each following DIV block moves
                    ' the J0001 slot up by one and the amount slots up by nine.
                    JISYFDW(48, OUTCNT) = If(LenB(M01_1J0001) < 10, M01_1J0001 + New String(" "c, 10 - LenB(M01_1J0001)), M01_1J0001)
                    ' The value arrives as a string from J_DATA, so it is converted with CDbl for
                    ' the sign test and parsed again for the digits. An entry still at its "0"
                    ' start value is written as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(M01_1J0011) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0011)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(M01_1J0012) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0012)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(M01_1J0013) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0013)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(M01_1J0014) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0014)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(M01_1J0015) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0015)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(M01_1J0016) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0016)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0016)).ToString("000000000000"))
                    ' As in the header, J0017 is scaled by 100,000 before formatting. For example,
                    ' 0.5 becomes 50000 and is written as "0000000050000".
                    JISYFDW(92, OUTCNT) = If(CDbl(M01_1J0017) >= 0, "0" & Math.Abs(decimal.Parse((CDbl(M01_1J0017) * 100000D))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((CDbl(M01_1J0017) * 100000D))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(M01_1J0018) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0018)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(M01_1J0019) >= 0, "0" & Math.Abs(decimal.Parse(M01_1J0019)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_1J0019)).ToString("000000000000"))

                    ' DIV=3 block: J0001 goes into slot 49, and J0011 to J0019 go into slots 95 to
                    ' 103.
                    JISYFDW(49, OUTCNT) = If(LenB(M01_2J0001) < 10, M01_2J0001 + New String(" "c, 10 - LenB(M01_2J0001)), M01_2J0001)
                    JISYFDW(95, OUTCNT) = If(CDbl(M01_2J0011) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0011)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0011)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(M01_2J0012) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0012)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0012)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(M01_2J0013) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0013)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0013)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(M01_2J0014) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0014)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0014)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(M01_2J0015) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0015)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0015)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(M01_2J0016) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0016)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0016)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(M01_2J0017) >= 0, "0" & Math.Abs(decimal.Parse((CDbl(M01_2J0017) * 100000D))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((CDbl(M01_2J0017) * 100000D))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(M01_2J0018) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0018)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0018)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(M01_2J0019) >= 0, "0" & Math.Abs(decimal.Parse(M01_2J0019)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_2J0019)).ToString("000000000000"))

                    ' DIV=4 block: J0001 goes into slot 50, and J0011 to J0019 go into slots 104
                    ' to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(M01_3J0001) < 10, M01_3J0001 + New String(" "c, 10 - LenB(M01_3J0001)), M01_3J0001)
                    JISYFDW(104, OUTCNT) = If(CDbl(M01_3J0011) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0011)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0011)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(M01_3J0012) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0012)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0012)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(M01_3J0013) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0013)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0013)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(M01_3J0014) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0014)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0014)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(M01_3J0015) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0015)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0015)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(M01_3J0016) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0016)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0016)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(M01_3J0017) >= 0, "0" & Math.Abs(decimal.Parse((CDbl(M01_3J0017) * 100000D))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((CDbl(M01_3J0017) * 100000D))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(M01_3J0018) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0018)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0018)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(M01_3J0019) >= 0, "0" & Math.Abs(decimal.Parse(M01_3J0019)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_3J0019)).ToString("000000000000"))

                    ' DIV=5 block: J0001 goes into slot 51, and J0011 to J0019 go into slots 113
                    ' to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(M01_4J0001) < 10, M01_4J0001 + New String(" "c, 10 - LenB(M01_4J0001)), M01_4J0001)
                    JISYFDW(113, OUTCNT) = If(CDbl(M01_4J0011) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0011)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0011)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(M01_4J0012) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0012)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0012)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(M01_4J0013) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0013)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0013)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(M01_4J0014) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0014)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0014)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(M01_4J0015) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0015)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0015)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(M01_4J0016) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0016)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0016)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(M01_4J0017) >= 0, "0" & Math.Abs(decimal.Parse((CDbl(M01_4J0017) * 100000D))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((CDbl(M01_4J0017) * 100000D))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(M01_4J0018) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0018)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0018)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(M01_4J0019) >= 0, "0" & Math.Abs(decimal.Parse(M01_4J0019)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_4J0019)).ToString("000000000000"))

                    ' DIV=6 block: J0001 goes into slot 52, and J0011 to J0019 go into slots 122
                    ' to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(M01_5J0001) < 10, M01_5J0001 + New String(" "c, 10 - LenB(M01_5J0001)), M01_5J0001)
                    JISYFDW(122, OUTCNT) = If(CDbl(M01_5J0011) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0011)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0011)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(M01_5J0012) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0012)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0012)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(M01_5J0013) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0013)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0013)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(M01_5J0014) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0014)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0014)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(M01_5J0015) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0015)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0015)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(M01_5J0016) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0016)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0016)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(M01_5J0017) >= 0, "0" & Math.Abs(decimal.Parse((CDbl(M01_5J0017) * 100000D))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((CDbl(M01_5J0017) * 100000D))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(M01_5J0018) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0018)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0018)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(M01_5J0019) >= 0, "0" & Math.Abs(decimal.Parse(M01_5J0019)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_5J0019)).ToString("000000000000"))

                    ' DIV=7 block: J0001 goes into slot 53, and J0011 to J0019 go into slots 131
                    ' to 139. Slot 140, set earlier, follows directly after.
                    JISYFDW(53, OUTCNT) = If(LenB(M01_6J0001) < 10, M01_6J0001 + New String(" "c, 10 - LenB(M01_6J0001)), M01_6J0001)
                    JISYFDW(131, OUTCNT) = If(CDbl(M01_6J0011) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0011)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0011)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(M01_6J0012) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0012)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0012)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(M01_6J0013) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0013)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0013)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(M01_6J0014) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0014)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0014)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(M01_6J0015) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0015)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0015)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(M01_6J0016) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0016)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0016)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(M01_6J0017) >= 0, "0" & Math.Abs(decimal.Parse((CDbl(M01_6J0017) * 100000D))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse((CDbl(M01_6J0017) * 100000D))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(M01_6J0018) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0018)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0018)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(M01_6J0019) >= 0, "0" & Math.Abs(decimal.Parse(M01_6J0019)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(M01_6J0019)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception. Columns already added to JISYFDW and the value of OUTCNT are
            ' not rolled back.
            Throw New Exception("DJOY070311F01 " & ex.Message, ex)
        Finally
            ' At this point dRead07 holds the reader from the last query run, which is the
            ' JISY08KF732 lookup if any header row was processed.
            If dRead07 IsNot Nothing Then dRead07.Dispose()
            ' Runs on both success and failure so the header and detail readers are always released.
            If dRead05 IsNot Nothing Then
                dRead05.Dispose()
            End If
        End Try
        ' Reached only when the Try block completed, because a caught error leaves through the
        ' Throw above.
        R_FLG = True

        Return R_FLG
    End Function


End Class
