' Turns rows of JISY08KF731 into fixed-width text fields in the shared array JISYFDW, one array
' column per output record, counted by OUTCNT. DJOY070321F07 first selects the DIV 28 rows that
' match the year range, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gKBN and, when it is given, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For each of
' those rows it runs a second query that fetches the six rows with DIV 29 to 34 sharing the same
' NENDO, TCD, HCD and KBN. The summary row and the six detail rows are written as padded codes and
' signed 13-character amounts into fixed field slots of that column. DJOY070321F07IntegerLiteral
' checks the numeric arguments before they are put unquoted into the SQL. Option Strict Off is
' needed because the code compares reader values and strings with 0 and converts them to Date and
' String through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Records are appended after whatever JISYFDW already holds, since OUTCNT is not reset here,
    ''' so consecutive calls build one combined set. g開始年度 and g終了年度 become quoted literals in a
    ''' BETWEEN against NENDO, which includes both ends. A failure inside the Try is rethrown, so a
    ''' caller sees either True or an exception.
    ''' </summary>
    Function DJOY070321F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' OdbcDR walks the summary rows. OdbcDR2 holds the detail query for the current summary
        ' row and is replaced on every iteration. Both start as Nothing so the Finally block can
        ' tell whether each one was opened.
        Dim OdbcDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim OdbcDR2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        ' Holds the current row's NENDO so it can be written back as yyyy/MM/dd text in the detail
        ' query.
        Dim NENDO As Date
        ' The summary query returns its columns under tb1_ aliases, and the loop reads them back
        ' by those names.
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
        strSQL += ", tb1.KBN  As tb1_KBN "
        strSQL += " from JISY08KF731 As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means no HCD filter, so every HCD under the TCD is exported. Any
        ' other value must parse as an integer and limits the export to that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
        ' Text arguments are quoted with each ' doubled, so a value such as O'A becomes 'O''A' and
        ' stays one literal. TCD goes in unquoted after the integer check. A non-integer
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ makes the helper throw here, before the Try, so that exception reaches
        ' the caller without the method-name prefix. A TCD/HCD pair with no 報告マスタ row makes the
        ' J_FPD subquery NULL, which is not equal to 1, so that row is dropped.
        strSQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & DJOY070321F07IntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" & "  and  " & " tb1.DIV=28" & "" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " " & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
        ' Same filter as the other branch, plus tb1.HCD equal to the checked gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, also
        ' unquoted. A value such as "abc" throws from the helper before any query runs.
        strSQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & DJOY070321F07IntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and  " & " tb1.HCD=" & DJOY070321F07IntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and  " & " tb1.DIV=28" & "" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " " & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If
        ' The True at the end is reached only when the Try block finishes without throwing, so
        ' this is the value left if control never gets there.
        DJOY070321F07 = False
        Try
            ' dbj.ExecuteSql2 supplies the summary reader. The detail queries below are issued
            ' while this reader is still being read.
            OdbcDR = dbj.ExecuteSql2(strSQL)
            ' With no matching summary rows nothing is appended, OUTCNT is unchanged, and the
            ' method still returns True.
            If OdbcDR.HasRows = True Then
                Do
                    ' Read returning False ends the loop after the last summary row.
                    If OdbcDR.Read() = False Then Exit Do
                    ' The implicit conversion to Date relies on Option Strict Off. A NENDO that
                    ' cannot convert throws, and the Catch wraps it.
                    NENDO = OdbcDR("tb1_NENDO")
                    ' Reset so that no text from the previous row's detail query carries into this
                    ' one.
                    strSQL2 = ""
                    ' Six aliases of the same table, t1 to t6, each give nine columns in the same
                    ' order: J0001, J0011 to J0015, and J0017 to J0019. That makes 54 columns in
                    ' all.
                    strSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six copies are joined with commas, so only the equalities in the WHERE
                    ' clause pair them. Without those equalities every row would pair with every
                    ' other.
                    strSQL2 += " FROM JISY08KF731 As t1,JISY08KF731 As t2,JISY08KF731 As t3,JISY08KF731 As t4,JISY08KF731 As t5,JISY08KF731 As t6"
                    ' All six aliases are tied to t1 on NENDO, TCD, HCD and KBN, and t1 is pinned
                    ' to the current summary row's keys. TCD and HCD are put in unquoted from the
                    ' reader, while KBN is quoted with ' doubled.
                    strSQL2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdbcDR("tb1_TCD") & " AND t1.HCD=" & OdbcDR("tb1_HCD") & " AND t1.KBN   = '" & Replace(OdbcDR("tb1_KBN").ToString(), "'", "''") & "'"
                    ' The DIV values are written as sums, so t1 to t6 need DIV 29, 30, 31, 32, 33
                    ' and 34. If any one of the six is missing, the inner join returns no row and
                    ' every detail slot keeps its start value.
                    strSQL2 += " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"
                    ' The previous iteration's detail reader is disposed before the new query
                    ' replaces it, so only one detail reader is open at a time.
                    If OdbcDR2 IsNot Nothing Then OdbcDR2.Dispose()
                    OdbcDR2 = dbj.ExecuteSql2(strSQL2)
                    ' tmpJ has 55 slots, 0 to 54. Slot 9*(n-1)+m holds column m of alias tn, where
                    ' m runs from 0 for J0001 to 8 for J0019. For example t3_J0014 goes to 9*2+4 =
                    ' 22.
                    Dim tmpJ(54) As String
                    ' The list sets "0" in every slot except 54, the J0001 slots (0, 9, 18, 27,
                    ' 36, 45) and the J0017 slots (6, 15, 24, 33, 42, 51). Those excepted slots
                    ' start as Nothing, and the other seven amount slots of each alias start as
                    ' "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        tmpJ(k) = "0"
                    Next
                    If OdbcDR2.HasRows = True Then
                        ' Only the first joined row is used. If HasRows is False, or a column is
                        ' DBNull, the matching slots keep their start values ("0" for the amounts).
                        OdbcDR2.Read()
                        ' Each non-null t1 column is copied over its start value. With Option
                        ' Strict Off the reader value is converted to String on assignment.
                        If IsDBNull(OdbcDR2("t1_J0001")) = False Then tmpJ(0) = OdbcDR2("t1_J0001")
                        If IsDBNull(OdbcDR2("t1_J0011")) = False Then tmpJ(1) = OdbcDR2("t1_J0011")
                        If IsDBNull(OdbcDR2("t1_J0012")) = False Then tmpJ(2) = OdbcDR2("t1_J0012")
                        If IsDBNull(OdbcDR2("t1_J0013")) = False Then tmpJ(3) = OdbcDR2("t1_J0013")
                        If IsDBNull(OdbcDR2("t1_J0014")) = False Then tmpJ(4) = OdbcDR2("t1_J0014")
                        If IsDBNull(OdbcDR2("t1_J0015")) = False Then tmpJ(5) = OdbcDR2("t1_J0015")
                        If IsDBNull(OdbcDR2("t1_J0017")) = False Then tmpJ(6) = OdbcDR2("t1_J0017")
                        If IsDBNull(OdbcDR2("t1_J0018")) = False Then tmpJ(7) = OdbcDR2("t1_J0018")
                        If IsDBNull(OdbcDR2("t1_J0019")) = False Then tmpJ(8) = OdbcDR2("t1_J0019")
                        ' t2 columns fill slots 9 to 17, in the same column order as t1.
                        If IsDBNull(OdbcDR2("t2_J0001")) = False Then tmpJ(9) = OdbcDR2("t2_J0001")
                        If IsDBNull(OdbcDR2("t2_J0011")) = False Then tmpJ(10) = OdbcDR2("t2_J0011")
                        If IsDBNull(OdbcDR2("t2_J0012")) = False Then tmpJ(11) = OdbcDR2("t2_J0012")
                        If IsDBNull(OdbcDR2("t2_J0013")) = False Then tmpJ(12) = OdbcDR2("t2_J0013")
                        If IsDBNull(OdbcDR2("t2_J0014")) = False Then tmpJ(13) = OdbcDR2("t2_J0014")
                        If IsDBNull(OdbcDR2("t2_J0015")) = False Then tmpJ(14) = OdbcDR2("t2_J0015")
                        If IsDBNull(OdbcDR2("t2_J0017")) = False Then tmpJ(15) = OdbcDR2("t2_J0017")
                        If IsDBNull(OdbcDR2("t2_J0018")) = False Then tmpJ(16) = OdbcDR2("t2_J0018")
                        If IsDBNull(OdbcDR2("t2_J0019")) = False Then tmpJ(17) = OdbcDR2("t2_J0019")
                        ' t3 columns fill slots 18 to 26.
                        If IsDBNull(OdbcDR2("t3_J0001")) = False Then tmpJ(18) = OdbcDR2("t3_J0001")
                        If IsDBNull(OdbcDR2("t3_J0011")) = False Then tmpJ(19) = OdbcDR2("t3_J0011")
                        If IsDBNull(OdbcDR2("t3_J0012")) = False Then tmpJ(20) = OdbcDR2("t3_J0012")
                        If IsDBNull(OdbcDR2("t3_J0013")) = False Then tmpJ(21) = OdbcDR2("t3_J0013")
                        If IsDBNull(OdbcDR2("t3_J0014")) = False Then tmpJ(22) = OdbcDR2("t3_J0014")
                        If IsDBNull(OdbcDR2("t3_J0015")) = False Then tmpJ(23) = OdbcDR2("t3_J0015")
                        If IsDBNull(OdbcDR2("t3_J0017")) = False Then tmpJ(24) = OdbcDR2("t3_J0017")
                        If IsDBNull(OdbcDR2("t3_J0018")) = False Then tmpJ(25) = OdbcDR2("t3_J0018")
                        If IsDBNull(OdbcDR2("t3_J0019")) = False Then tmpJ(26) = OdbcDR2("t3_J0019")
                        ' t4 columns fill slots 27 to 35.
                        If IsDBNull(OdbcDR2("t4_J0001")) = False Then tmpJ(27) = OdbcDR2("t4_J0001")
                        If IsDBNull(OdbcDR2("t4_J0011")) = False Then tmpJ(28) = OdbcDR2("t4_J0011")
                        If IsDBNull(OdbcDR2("t4_J0012")) = False Then tmpJ(29) = OdbcDR2("t4_J0012")
                        If IsDBNull(OdbcDR2("t4_J0013")) = False Then tmpJ(30) = OdbcDR2("t4_J0013")
                        If IsDBNull(OdbcDR2("t4_J0014")) = False Then tmpJ(31) = OdbcDR2("t4_J0014")
                        If IsDBNull(OdbcDR2("t4_J0015")) = False Then tmpJ(32) = OdbcDR2("t4_J0015")
                        If IsDBNull(OdbcDR2("t4_J0017")) = False Then tmpJ(33) = OdbcDR2("t4_J0017")
                        If IsDBNull(OdbcDR2("t4_J0018")) = False Then tmpJ(34) = OdbcDR2("t4_J0018")
                        If IsDBNull(OdbcDR2("t4_J0019")) = False Then tmpJ(35) = OdbcDR2("t4_J0019")
                        ' t5 columns fill slots 36 to 44.
                        If IsDBNull(OdbcDR2("t5_J0001")) = False Then tmpJ(36) = OdbcDR2("t5_J0001")
                        If IsDBNull(OdbcDR2("t5_J0011")) = False Then tmpJ(37) = OdbcDR2("t5_J0011")
                        If IsDBNull(OdbcDR2("t5_J0012")) = False Then tmpJ(38) = OdbcDR2("t5_J0012")
                        If IsDBNull(OdbcDR2("t5_J0013")) = False Then tmpJ(39) = OdbcDR2("t5_J0013")
                        If IsDBNull(OdbcDR2("t5_J0014")) = False Then tmpJ(40) = OdbcDR2("t5_J0014")
                        If IsDBNull(OdbcDR2("t5_J0015")) = False Then tmpJ(41) = OdbcDR2("t5_J0015")
                        If IsDBNull(OdbcDR2("t5_J0017")) = False Then tmpJ(42) = OdbcDR2("t5_J0017")
                        If IsDBNull(OdbcDR2("t5_J0018")) = False Then tmpJ(43) = OdbcDR2("t5_J0018")
                        If IsDBNull(OdbcDR2("t5_J0019")) = False Then tmpJ(44) = OdbcDR2("t5_J0019")
                        ' t6 columns fill slots 45 to 53.
                        If IsDBNull(OdbcDR2("t6_J0001")) = False Then tmpJ(45) = OdbcDR2("t6_J0001")
                        If IsDBNull(OdbcDR2("t6_J0011")) = False Then tmpJ(46) = OdbcDR2("t6_J0011")
                        If IsDBNull(OdbcDR2("t6_J0012")) = False Then tmpJ(47) = OdbcDR2("t6_J0012")
                        If IsDBNull(OdbcDR2("t6_J0013")) = False Then tmpJ(48) = OdbcDR2("t6_J0013")
                        If IsDBNull(OdbcDR2("t6_J0014")) = False Then tmpJ(49) = OdbcDR2("t6_J0014")
                        If IsDBNull(OdbcDR2("t6_J0015")) = False Then tmpJ(50) = OdbcDR2("t6_J0015")
                        If IsDBNull(OdbcDR2("t6_J0017")) = False Then tmpJ(51) = OdbcDR2("t6_J0017")
                        If IsDBNull(OdbcDR2("t6_J0018")) = False Then tmpJ(52) = OdbcDR2("t6_J0018")
                        If IsDBNull(OdbcDR2("t6_J0019")) = False Then tmpJ(53) = OdbcDR2("t6_J0019")
                    End If
                    ' O_Jxxxx_n gives the slot of column Jxxxx for alias tn, which is DIV 28+n.
                    ' For example O_J0011_1 is slot 1 and O_J0011_6 is slot 46.
                    Dim O_J0001_1 As String = tmpJ(0)
                    Dim O_J0001_2 As String = tmpJ(9)
                    Dim O_J0001_3 As String = tmpJ(18)
                    Dim O_J0001_4 As String = tmpJ(27)
                    Dim O_J0001_5 As String = tmpJ(36)
                    Dim O_J0001_6 As String = tmpJ(45)
                    Dim O_J0011_1 As String = tmpJ(1)
                    Dim O_J0011_2 As String = tmpJ(10)
                    Dim O_J0011_3 As String = tmpJ(19)
                    Dim O_J0011_4 As String = tmpJ(28)
                    Dim O_J0011_5 As String = tmpJ(37)
                    Dim O_J0011_6 As String = tmpJ(46)
                    Dim O_J0012_1 As String = tmpJ(2)
                    Dim O_J0012_2 As String = tmpJ(11)
                    Dim O_J0012_3 As String = tmpJ(20)
                    Dim O_J0012_4 As String = tmpJ(29)
                    Dim O_J0012_5 As String = tmpJ(38)
                    Dim O_J0012_6 As String = tmpJ(47)
                    Dim O_J0013_1 As String = tmpJ(3)
                    Dim O_J0013_2 As String = tmpJ(12)
                    Dim O_J0013_3 As String = tmpJ(21)
                    Dim O_J0013_4 As String = tmpJ(30)
                    Dim O_J0013_5 As String = tmpJ(39)
                    Dim O_J0013_6 As String = tmpJ(48)
                    Dim O_J0014_1 As String = tmpJ(4)
                    Dim O_J0014_2 As String = tmpJ(13)
                    Dim O_J0014_3 As String = tmpJ(22)
                    Dim O_J0014_4 As String = tmpJ(31)
                    Dim O_J0014_5 As String = tmpJ(40)
                    Dim O_J0014_6 As String = tmpJ(49)
                    Dim O_J0015_1 As String = tmpJ(5)
                    Dim O_J0015_2 As String = tmpJ(14)
                    Dim O_J0015_3 As String = tmpJ(23)
                    Dim O_J0015_4 As String = tmpJ(32)
                    Dim O_J0015_5 As String = tmpJ(41)
                    Dim O_J0015_6 As String = tmpJ(50)
                    Dim O_J0017_1 As String = tmpJ(6)
                    Dim O_J0017_2 As String = tmpJ(15)
                    Dim O_J0017_3 As String = tmpJ(24)
                    Dim O_J0017_4 As String = tmpJ(33)
                    Dim O_J0017_5 As String = tmpJ(42)
                    Dim O_J0017_6 As String = tmpJ(51)
                    Dim O_J0018_1 As String = tmpJ(7)
                    Dim O_J0018_2 As String = tmpJ(16)
                    Dim O_J0018_3 As String = tmpJ(25)
                    Dim O_J0018_4 As String = tmpJ(34)
                    Dim O_J0018_5 As String = tmpJ(43)
                    Dim O_J0018_6 As String = tmpJ(52)
                    Dim O_J0019_1 As String = tmpJ(8)
                    Dim O_J0019_2 As String = tmpJ(17)
                    Dim O_J0019_3 As String = tmpJ(26)
                    Dim O_J0019_4 As String = tmpJ(35)
                    Dim O_J0019_5 As String = tmpJ(44)
                    Dim O_J0019_6 As String = tmpJ(53)
                    ' OUTCNT is shared with the rest of the class and is advanced before writing,
                    ' so the new record goes in column OUTCNT and earlier columns are kept.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so the field index stays
                    ' fixed at 0 to 200 and the record index grows by one per summary row. Field
                    ' slots this method never assigns stay Nothing for the new record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO, taken by parsing the reader value as
                    ' a date.
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcDR("tb1_NENDO")).ToString("yy")
                    ' Val reads the number and "00" pads it, so TCD 5 gives "05". A value of 100
                    ' or more prints all its digits, so the field is not cut to two.
                    JISYFDW(1, OUTCNT) = Val(OdbcDR("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits in the same way, so 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(OdbcDR("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "07" for every record written by this method.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Field 4 is today's date from the local clock as yyMMdd, not a value from the
                    ' table.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' The master lookup is keyed on HCD and TCD, as the EXISTS check above also
                    ' matches TCD. An empty result makes Val give "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcDR("tb1_HCD") & " and TCD=" & OdbcDR("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Field 47 holds the summary row's J0001 padded with spaces until LenB reports
                    ' 10. A value already at 10 or more is kept as it is, not cut. The detail
                    ' codes in fields 48 to 53 follow the same rule.
                    JISYFDW(47, OUTCNT) = If((LenB(OdbcDR("tb1_J0001")) < 10), OdbcDR("tb1_J0001") & New String(" ", (10 - LenB(OdbcDR("tb1_J0001")))), OdbcDR("tb1_J0001"))
                    ' Amounts are one sign character, "0" for zero or above and "-" below zero,
                    ' then the absolute value in 12 digits. For example 1234 gives "0000000001234"
                    ' and -56 gives "-000000000056". A value needing more than 12 digits prints
                    ' all of them, which lengthens the field. Fields 77 to 84 take the summary
                    ' row's eight amount columns in order.
                    JISYFDW(77, OUTCNT) = If(OdbcDR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdbcDR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdbcDR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbcDR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbcDR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits. For example 0.12345 scales to 12345 and is written
                    ' "0000000012345".
                    JISYFDW(82, OUTCNT) = If(OdbcDR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdbcDR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdbcDR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcDR("tb1_J0019"))).ToString("000000000000"))
                    ' Fields 48 to 53 take J0001 of aliases t1 to t6, and each alias's eight
                    ' amounts follow in fields 77+8n to 84+8n. So t1 fills 85 to 92 and t6 fills
                    ' 125 to 132.
                    JISYFDW(48, OUTCNT) = If((LenB(O_J0001_1) < 10), O_J0001_1 & New String(" ", (10 - LenB(O_J0001_1))), O_J0001_1)
                    ' Detail values are strings here, so the >= 0 test relies on late-bound
                    ' conversion of the text to a number. A slot still at "0" is written
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(O_J0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0011_1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(O_J0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0012_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(O_J0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0013_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(O_J0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0014_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(O_J0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0015_1)).ToString("000000000000"))
                    ' A detail value not filled (no detail row, or a null column) is still "0" and
                    ' is written as zero.
                    JISYFDW(90, OUTCNT) = If(O_J0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0017_1 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(O_J0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0018_1)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(O_J0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0019_1)).ToString("000000000000"))
                    ' Alias t2, with DIV 30, writes J0001 to field 49 and its amounts to fields 93
                    ' to 100.
                    JISYFDW(49, OUTCNT) = If((LenB(O_J0001_2) < 10), O_J0001_2 & New String(" ", (10 - LenB(O_J0001_2))), O_J0001_2)
                    JISYFDW(93, OUTCNT) = If(O_J0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0011_2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(O_J0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0012_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(O_J0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0013_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(O_J0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0014_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(O_J0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0015_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(O_J0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(O_J0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0018_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(O_J0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0019_2)).ToString("000000000000"))
                    ' Alias t3, with DIV 31, writes J0001 to field 50 and its amounts to fields
                    ' 101 to 108.
                    JISYFDW(50, OUTCNT) = If((LenB(O_J0001_3) < 10), O_J0001_3 & New String(" ", (10 - LenB(O_J0001_3))), O_J0001_3)
                    JISYFDW(101, OUTCNT) = If(O_J0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0011_3)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(O_J0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0012_3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(O_J0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0013_3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(O_J0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0014_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(O_J0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0015_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(O_J0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(O_J0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0018_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(O_J0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0019_3)).ToString("000000000000"))
                    ' Alias t4, with DIV 32, writes J0001 to field 51 and its amounts to fields
                    ' 109 to 116.
                    JISYFDW(51, OUTCNT) = If((LenB(O_J0001_4) < 10), O_J0001_4 & New String(" ", (10 - LenB(O_J0001_4))), O_J0001_4)
                    JISYFDW(109, OUTCNT) = If(O_J0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0011_4)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(O_J0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0012_4)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(O_J0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0013_4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(O_J0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0014_4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(O_J0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0015_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(O_J0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(O_J0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0018_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(O_J0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0019_4)).ToString("000000000000"))
                    ' Alias t5, with DIV 33, writes J0001 to field 52 and its amounts to fields
                    ' 117 to 124.
                    JISYFDW(52, OUTCNT) = If((LenB(O_J0001_5) < 10), O_J0001_5 & New String(" ", (10 - LenB(O_J0001_5))), O_J0001_5)
                    JISYFDW(117, OUTCNT) = If(O_J0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0011_5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(O_J0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0012_5)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(O_J0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0013_5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(O_J0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0014_5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(O_J0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0015_5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(O_J0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(O_J0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0018_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(O_J0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0019_5)).ToString("000000000000"))
                    ' Alias t6, with DIV 34, writes J0001 to field 53 and its amounts to fields
                    ' 125 to 132.
                    JISYFDW(53, OUTCNT) = If((LenB(O_J0001_6) < 10), O_J0001_6 & New String(" ", (10 - LenB(O_J0001_6))), O_J0001_6)
                    JISYFDW(125, OUTCNT) = If(O_J0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0011_6)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(O_J0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0012_6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(O_J0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0013_6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(O_J0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0014_6)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(O_J0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0015_6)).ToString("000000000000"))
                    ' The same scaling by 100000 used for field 82 applies to every J0017 amount,
                    ' here for t6 in field 130.
                    JISYFDW(130, OUTCNT) = If(O_J0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(O_J0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0018_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(O_J0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(O_J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(O_J0019_6)).ToString("000000000000"))
                Loop
            End If
        Catch e As Exception
            ' Any failure from the summary query onward, including a value that fails to convert,
            ' is rethrown with the method name in front and the original kept as InnerException.
            ' The Finally block still disposes both readers.
            Throw New Exception("DJOY070321F07 " & e.Message, e)
        Finally
            ' The detail reader is closed before the summary reader. Both are closed whether the
            ' loop finished or threw.
            If OdbcDR2 IsNot Nothing Then OdbcDR2.Dispose()
            If OdbcDR IsNot Nothing Then OdbcDR.Dispose()
        End Try
        ' Reached only when the Try block did not throw, so the result is True whenever the method
        ' returns normally.
        DJOY070321F07 = True
    End Function

    ''' <summary>
    ''' Checks that value is an integer under the invariant culture and returns the same string, not
    ''' the parsed number. So anything Long.Parse accepts, such as surrounding spaces or a leading
    ''' sign, goes into the SQL exactly as written.
    ''' </summary>
    Private Shared Function DJOY070321F07IntegerLiteral(ByVal value As String) As String
        ' The parsed result is discarded and only the exceptions matter. Text such as "" or "12a"
        ' gives FormatException, a value past the Long range gives OverflowException, and Nothing
        ' gives ArgumentNullException.
        Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture)
        ' For example "13" returns "13" and " 13" returns " 13", spaces included.
        Return value
    End Function
End Class
