' Extracts yearly records for one prefecture, and optionally for one insurer, and appends each one
' as a row of formatted text fields to the shared JISYFDW table, counting them in OUTCNT. A header
' query picks the DIV 15 rows of JISY08KF711 that fall in the year range and match the KBN. Each
' such row's insurer must exist in 保険者マスタ, its 報告マスタ J_FPD flag must be 1, and its HCD must not be
' 901 to 914. For each header row, two more queries on the same NENDO, TCD, HCD and KBN key fetch
' the J0161 value of DIV 01 to 15 and nine values from JISY08KF712. The key fields, header amounts
' and these values are then written into fixed field slots of the new record as zero-padded signed
' numbers. A failure is rethrown with the method name prefixed, and both readers are disposed on
' every path.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Web.HttpContext
Imports Microsoft.VisualBasic

Imports System.Data.Odbc
Imports System

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Imports System.Net.Mail

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end years go into a BETWEEN on NENDO as quoted literals, so both bounds are
    ''' included. The prefecture and insurer numbers pass through Val before use. The result is True
    ''' once every header row has been appended; a failure surfaces as an exception.
    ''' </summary>
    Function DJOY070111F03(ByVal g開始年度 As String, _
                           ByVal g終了年度 As String, _
                           ByVal gKBN As String, _
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                           ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Jcmd walks the header rows while Jcmd2 is reused for each detail query. Both are
        ' declared outside the Try so the Finally block can dispose whichever one is open.
        Dim Jcmd As OdbcDataReader = Nothing
        Dim Jcmd2 As OdbcDataReader = Nothing

        ' JSQL holds the header query. JSQL2 is rebuilt for every detail query of every header
        ' row.
        Dim JSQL As String = ""
        Dim JSQL2 As String = ""

        'ヘッダレコードを取得する
        JSQL = "Select "
        ' Every selected column gets a tb1_ alias, and the loop reads values only by these
        ' aliases, so renaming one means changing the matching Jcmd lookup too.
        JSQL = JSQL & " tb1.NENDO As tb1_NENDO"
        JSQL = JSQL & ", tb1.TCD As tb1_TCD"
        JSQL = JSQL & ", tb1.HCD As tb1_HCD"

        ' J0001 becomes text field 47, and J0011 to J0019 become numeric fields 77 to 85 in the
        ' same order.
        JSQL = JSQL & ", tb1.J0001 As tb1_J0001"
        JSQL = JSQL & ", tb1.J0011 As tb1_J0011"
        JSQL = JSQL & ", tb1.J0012 As tb1_J0012"
        JSQL = JSQL & ", tb1.J0013 As tb1_J0013"
        JSQL = JSQL & ", tb1.J0014 As tb1_J0014"
        JSQL = JSQL & ", tb1.J0015 As tb1_J0015"
        JSQL = JSQL & ", tb1.J0016 As tb1_J0016"
        JSQL = JSQL & ", tb1.J0017 As tb1_J0017"
        JSQL = JSQL & ", tb1.J0018 As tb1_J0018"
        JSQL = JSQL & ", tb1.J0019 As tb1_J0019"

        JSQL = JSQL & ", tb1.NENDO  As tb1_NENDO "
        JSQL = JSQL & ", tb1.TCD  As tb1_TCD "
        JSQL = JSQL & ", tb1.HCD  As tb1_HCD "
        JSQL = JSQL & ", tb1.KBN  As tb1_KBN "

        JSQL = JSQL & ", tb1.KBN As tb1_KBN"

        ' Only DIV 15 rows act as headers, so one output record is made for each DIV 15 row that
        ' passes the filters.
        JSQL = JSQL & " from JISY08KF711 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture, and the other branch
        ' adds an HCD match. Apart from that, the two WHERE clauses are identical, so any filter
        ' change has to be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds and in KBN are doubled before they are embedded as
            ' literals. Val turns the prefecture number into a number, e.g. "07" becomes 7, and
            ' text with no leading digits becomes 0. The 報告マスタ subquery must yield one J_FPD per
            ' TCD and HCD, and the row is kept only when that value is 1.
            JSQL = JSQL & " where " _
                      & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                      & "  and " _
                      & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                      & "  and " _
                      & "  tb1.DIV=15" _
                      & " and " _
                      & "  EXISTS(SELECT HCD FROM 保険者マスタ" _
                      & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and " _
                      & "  (select J_FPD from 報告マスタ" _
                      & " where TCD=tb1.TCD  " _
                      & " and " _
                      & "  HCD=tb1.HCD)=1" _
                      & " and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                      & "  and " _
                      & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' The insurer number also goes through Val, so "045" is matched as 45.
            JSQL = JSQL & " where " _
                      & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                      & "  and " _
                      & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                      & "   and " _
                      & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                      & "   and " _
                      & "  tb1.DIV=15" _
                      & " and " _
                      & "  EXISTS(SELECT HCD FROM 保険者マスタ" _
                      & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and " _
                      & "  (select J_FPD from 報告マスタ" _
                      & " where TCD=tb1.TCD  " _
                      & " and " _
                      & "  HCD=tb1.HCD)=1" _
                      & " and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                      & "  and " _
                      & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If
        DJOY070111F03 = False
        Try

            ' dbj.ExecuteSql2 returns an open reader, and the Finally block disposes it.
            Jcmd = dbj.ExecuteSql2(JSQL)

            ' When no header row matches, nothing is appended, OUTCNT is unchanged, and the
            ' function still returns True.
            If Jcmd.HasRows() = True Then
                While Jcmd.Read

                    ' NENDO is converted to Date so the detail queries can embed it in one
                    ' yyyy/MM/dd form. In that format, "/" is replaced by the current culture's
                    ' date separator.
                    Dim wdate As Date

                    wdate = Jcmd("tb1_NENDO")
                    JSQL2 = ""
                    ' The 15-way self-join returns a row only when all DIV 01 to 15 rows exist for
                    ' the same NENDO, TCD, HCD and KBN. If any one is missing, every slot of i6
                    ' stays "0".
                    JSQL2 = JSQL2 & "SELECT " _
                                  & "t1.J0161 As t1_J0161,t2.J0161 As t2_J0161,t3.J0161 As t3_J0161,t4.J0161 As t4_J0161,t5.J0161 As t5_J0161,t6.J0161 As t6_J0161,t7.J0161 As t7_J0161,t8.J0161 As t8_J0161,t9.J0161 As t9_J0161,t10.J0161 As t10_J0161,t11.J0161 As t11_J0161,t12.J0161 As t12_J0161,t13.J0161 As t13_J0161,t14.J0161 As t14_J0161,t15.J0161 As t15_J0161"

                    JSQL2 = JSQL2 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6,JISY08KF711 As t7,JISY08KF711 As t8,JISY08KF711 As t9,JISY08KF711 As t10,JISY08KF711 As t11,JISY08KF711 As t12,JISY08KF711 As t13,JISY08KF711 As t14,JISY08KF711 As t15"
                    ' Every alias is tied to t1 on all four key columns, and t1 is tied to the
                    ' header row's key. If a key and DIV appeared more than once, only the first
                    ' joined row would be read below.
                    JSQL2 = JSQL2 _
                                  & " WHERE t1.NENDO = t2.NENDO" _
                                  & " AND t1.TCD   = t2.TCD" _
                                  & " AND t1.HCD   = t2.HCD" _
                                  & " AND t1.KBN = t2.KBN" _
                                  & " AND t1.NENDO = t3.NENDO" _
                                  & " AND t1.TCD   = t3.TCD" _
                                  & " AND t1.HCD   = t3.HCD" _
                                  & " AND t1.KBN = t3.KBN" _
                                  & " AND t1.NENDO = t4.NENDO" _
                                  & " AND t1.TCD   = t4.TCD" _
                                  & " AND t1.HCD   = t4.HCD" _
                                  & " AND t1.KBN = t4.KBN" _
                                  & " AND t1.NENDO = t5.NENDO" _
                                  & " AND t1.TCD   = t5.TCD" _
                                  & " AND t1.HCD   = t5.HCD" _
                                  & " AND t1.KBN = t5.KBN" _
                                  & " AND t1.NENDO = t6.NENDO" _
                                  & " AND t1.TCD   = t6.TCD" _
                                  & " AND t1.HCD   = t6.HCD" _
                                  & " AND t1.KBN = t6.KBN" _
                                  & " AND t1.NENDO = t7.NENDO" _
                                  & " AND t1.TCD   = t7.TCD" _
                                  & " AND t1.HCD   = t7.HCD" _
                                  & " AND t1.KBN = t7.KBN" _
                                  & " AND t1.NENDO = t8.NENDO" _
                                  & " AND t1.TCD   = t8.TCD" _
                                  & " AND t1.HCD   = t8.HCD" _
                                  & " AND t1.KBN = t8.KBN" _
                                  & " AND t1.NENDO = t9.NENDO" _
                                  & " AND t1.TCD   = t9.TCD" _
                                  & " AND t1.HCD   = t9.HCD" _
                                  & " AND t1.KBN = t9.KBN" _
                                  & " AND t1.NENDO = t10.NENDO" _
                                  & " AND t1.TCD   = t10.TCD" _
                                  & " AND t1.HCD   = t10.HCD" _
                                  & " AND t1.KBN = t10.KBN" _
                                  & " AND t1.NENDO = t11.NENDO" _
                                  & " AND t1.TCD   = t11.TCD" _
                                  & " AND t1.HCD   = t11.HCD" _
                                  & " AND t1.KBN = t11.KBN" _
                                  & " AND t1.NENDO = t12.NENDO" _
                                  & " AND t1.TCD   = t12.TCD" _
                                  & " AND t1.HCD   = t12.HCD" _
                                  & " AND t1.KBN = t12.KBN" _
                                  & " AND t1.NENDO = t13.NENDO" _
                                  & " AND t1.TCD   = t13.TCD" _
                                  & " AND t1.HCD   = t13.HCD" _
                                  & " AND t1.KBN = t13.KBN" _
                                  & " AND t1.NENDO = t14.NENDO" _
                                  & " AND t1.TCD   = t14.TCD" _
                                  & " AND t1.HCD   = t14.HCD" _
                                  & " AND t1.KBN = t14.KBN" _
                                  & " AND t1.NENDO = t15.NENDO" _
                                  & " AND t1.TCD   = t15.TCD" _
                                  & " AND t1.HCD   = t15.HCD" _
                                  & " AND t1.KBN = t15.KBN" _
                                  & " AND " _
                                  & " t1.NENDO='" & wdate.ToString("yyyy/MM/dd") & "'" _
                                  & " AND t1.TCD=" & Jcmd("tb1_TCD") _
                                  & " AND t1.HCD=" & Jcmd("tb1_HCD") _
                                  & " AND t1.KBN   = '" & Jcmd("tb1_KBN") & "'"
                    ' Each alias is pinned to one DIV, so tN_J0161 is the J0161 of DIV N. For
                    ' example, t4_J0161 is the DIV 04 value and lands in i6(3).
                    JSQL2 = JSQL2 _
                                  & " AND t1.DIV=01" _
                                  & " AND t2.DIV=02" _
                                  & " AND t3.DIV=03" _
                                  & " AND t4.DIV=04" _
                                  & " AND t5.DIV=05" _
                                  & " AND t6.DIV=06" _
                                  & " AND t7.DIV=07" _
                                  & " AND t8.DIV=08" _
                                  & " AND t9.DIV=09" _
                                  & " AND t10.DIV=10" _
                                  & " AND t11.DIV=11" _
                                  & " AND t12.DIV=12" _
                                  & " AND t13.DIV=13" _
                                  & " AND t14.DIV=14" _
                                  & " AND t15.DIV=15"

                    ' The previous detail reader is disposed before the variable is overwritten;
                    ' otherwise it would be left undisposed.
                    If Jcmd2 IsNot Nothing Then Jcmd2.Dispose()
                    Jcmd2 = dbj.ExecuteSql2(JSQL2)
                    ' i6 has slots 0 to 15, but only slots 0 to 14 are used, one for each of DIV
                    ' 01 to 15, and each starts as "0".
                    Dim i6(15) As String
                    For k As Integer = 0 To 14
                        i6(k) = "0"
                    Next
                    ' Only the first row is read. A NULL column keeps "0" while the other columns
                    ' take their values.
                    If Jcmd2.HasRows AndAlso Jcmd2.Read() Then

                        If IsDBNull(Jcmd2("t1_J0161")) = False Then i6(0) = Jcmd2("t1_J0161")
                        If IsDBNull(Jcmd2("t2_J0161")) = False Then i6(1) = Jcmd2("t2_J0161")
                        If IsDBNull(Jcmd2("t3_J0161")) = False Then i6(2) = Jcmd2("t3_J0161")
                        If IsDBNull(Jcmd2("t4_J0161")) = False Then i6(3) = Jcmd2("t4_J0161")
                        If IsDBNull(Jcmd2("t5_J0161")) = False Then i6(4) = Jcmd2("t5_J0161")
                        If IsDBNull(Jcmd2("t6_J0161")) = False Then i6(5) = Jcmd2("t6_J0161")
                        If IsDBNull(Jcmd2("t7_J0161")) = False Then i6(6) = Jcmd2("t7_J0161")
                        If IsDBNull(Jcmd2("t8_J0161")) = False Then i6(7) = Jcmd2("t8_J0161")
                        If IsDBNull(Jcmd2("t9_J0161")) = False Then i6(8) = Jcmd2("t9_J0161")
                        If IsDBNull(Jcmd2("t10_J0161")) = False Then i6(9) = Jcmd2("t10_J0161")
                        If IsDBNull(Jcmd2("t11_J0161")) = False Then i6(10) = Jcmd2("t11_J0161")
                        If IsDBNull(Jcmd2("t12_J0161")) = False Then i6(11) = Jcmd2("t12_J0161")
                        If IsDBNull(Jcmd2("t13_J0161")) = False Then i6(12) = Jcmd2("t13_J0161")
                        If IsDBNull(Jcmd2("t14_J0161")) = False Then i6(13) = Jcmd2("t14_J0161")
                        If IsDBNull(Jcmd2("t15_J0161")) = False Then i6(14) = Jcmd2("t15_J0161")
                    End If

                    'Ａ票１
                    JSQL2 = ""
                    ' Nine values are fetched from JISY08KF712 for the same key as the header row,
                    ' and J1507 is not among them.
                    JSQL2 = JSQL2 & "SELECT " _
                                  & "t1.J1311 As t1_J1311,t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    JSQL2 = JSQL2 & " FROM JISY08KF712 As t1"
                    JSQL2 = JSQL2 _
                                  & " WHERE " _
                                  & " t1.NENDO='" & wdate.ToString("yyyy/MM/dd") & "'" _
                                  & " AND t1.TCD=" & Jcmd("tb1_TCD") _
                                  & " AND t1.HCD=" & Jcmd("tb1_HCD") _
                                  & " AND t1.KBN   = '" & Jcmd("tb1_KBN") & "'"

                    If Jcmd2 IsNot Nothing Then Jcmd2.Dispose()
                    Jcmd2 = dbj.ExecuteSql2(JSQL2)
                    ' Slots 0 to 8 of i7 hold the nine values in select order, and slot 9 is
                    ' unused. Without a matching JISY08KF712 row, all nine are written as zero.
                    Dim i7(9) As String
                    For k As Integer = 0 To 8
                        i7(k) = "0"
                    Next
                    ' As with J0161, only the first row is read and a NULL keeps "0".
                    If Jcmd2.HasRows AndAlso Jcmd2.Read() Then
                        If IsDBNull(Jcmd2("t1_J1311")) = False Then i7(0) = Jcmd2("t1_J1311")
                        If IsDBNull(Jcmd2("t1_J1501")) = False Then i7(1) = Jcmd2("t1_J1501")
                        If IsDBNull(Jcmd2("t1_J1502")) = False Then i7(2) = Jcmd2("t1_J1502")
                        If IsDBNull(Jcmd2("t1_J1503")) = False Then i7(3) = Jcmd2("t1_J1503")
                        If IsDBNull(Jcmd2("t1_J1504")) = False Then i7(4) = Jcmd2("t1_J1504")
                        If IsDBNull(Jcmd2("t1_J1505")) = False Then i7(5) = Jcmd2("t1_J1505")
                        If IsDBNull(Jcmd2("t1_J1506")) = False Then i7(6) = Jcmd2("t1_J1506")
                        If IsDBNull(Jcmd2("t1_J1508")) = False Then i7(7) = Jcmd2("t1_J1508")
                        If IsDBNull(Jcmd2("t1_J1509")) = False Then i7(8) = Jcmd2("t1_J1509")
                    End If

                    '合計
                    Dim wJ0161_総数 As String = i6(0)
                    ' The local for i6 index k feeds field 86 + k. For example, i6(3), the DIV 04
                    ' value, goes to field 89.
                    Dim wJ0161_65以下 As String = i6(1)
                    Dim wJ0161_70以下 As String = i6(2)
                    Dim wJ0161_70から75 As String = i6(3)
                    Dim wJ0161_11以下 As String = i6(4)
                    Dim wJ0161_12以下 As String = i6(5)
                    Dim wJ0161_13以下 As String = i6(6)
                    Dim wJ0161_14以下 As String = i6(7)
                    Dim wJ0161_20以下 As String = i6(8)
                    Dim wJ0161_40以下 As String = i6(9)
                    Dim wJ0161_6以下 As String = i6(10)
                    Dim wJ0161_50以下 As String = i6(11)
                    Dim wJ0161_70以上 As String = i6(12)
                    Dim wJ0161_75以上 As String = i6(13)
                    Dim wJ0161_9以下 As String = i6(14)

                    ' In the same way, the local for i7 index k feeds field 101 + k.
                    Dim wJ1311 As String = i7(0)
                    Dim wJ1501 As String = i7(1)
                    Dim wJ1502 As String = i7(2)
                    Dim wJ1503 As String = i7(3)
                    Dim wJ1504 As String = i7(4)
                    Dim wJ1505 As String = i7(5)
                    Dim wJ1506 As String = i7(6)
                    Dim wJ1508 As String = i7(7)
                    Dim wJ1509 As String = i7(8)

                    ' OUTCNT is incremented before use, so the new record sits at the index equal
                    ' to the new count. ReDim Preserve can resize only the last dimension, which
                    ' keeps earlier records and fixes the field range at 0 to 200. Fields not
                    ' assigned below stay Nothing in the new record.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the last two digits of NENDO's year. Fields 1 and 2 pad TCD and
                    ' HCD with zeros, e.g. TCD 7 becomes "07" and HCD 45 becomes "045".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(Jcmd("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(Jcmd("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(Jcmd("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "03" and field 4 is the run date as yyMMdd, so the
                    ' same data run on another day differs in field 4.
                    JISYFDW(3, OUTCNT) = "03"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' This lookup uses HCD and TCD, and is written as one digit. A value of
                    ' 10 or more widens the field.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Jcmd("tb1_HCD") & " and TCD=" & Jcmd("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' J0001 is padded with spaces until its LenB reaches 10, e.g. a LenB of 6 gets
                    ' 4 spaces. A value whose LenB is 10 or more is kept whole and is not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(Jcmd("tb1_J0001")) < 10, Jcmd("tb1_J0001") & New String(" "c, 10 - LenB(Jcmd("tb1_J0001"))), Jcmd("tb1_J0001"))
                    ' Each numeric field starts with a sign slot, "0" for zero or positive and "-"
                    ' for negative, followed by the absolute value in 12 zero-padded digits. For
                    ' example, -1234 gives "-000000001234" and 1234 gives "0000000001234". The
                    ' format has no decimal places, so a fraction is rounded off, and an absolute
                    ' value of more than 12 digits widens the field.
                    JISYFDW(77, OUTCNT) = If(Jcmd("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Jcmd("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Jcmd("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Jcmd("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Jcmd("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(Jcmd("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as digits. For example, 0.12345 becomes 12345 and is written
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(Jcmd("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(Jcmd("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(Jcmd("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(Jcmd("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(Jcmd("tb1_J0019"))).ToString("000000000000"))

                    ' A NULL or missing J0161 keeps its start value "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(wJ0161_総数 >= 0, "0" & Abs(Decimal.Parse(wJ0161_総数)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_総数)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wJ0161_65以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_65以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_65以下)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wJ0161_70以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_70以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_70以下)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wJ0161_70から75 >= 0, "0" & Abs(Decimal.Parse(wJ0161_70から75)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_70から75)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wJ0161_11以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_11以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_11以下)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wJ0161_12以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_12以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_12以下)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wJ0161_13以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_13以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_13以下)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wJ0161_14以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_14以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_14以下)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wJ0161_20以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_20以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_20以下)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wJ0161_40以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_40以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_40以下)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wJ0161_6以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_6以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_6以下)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wJ0161_50以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_50以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_50以下)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wJ0161_70以上 >= 0, "0" & Abs(Decimal.Parse(wJ0161_70以上)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_70以上)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wJ0161_75以上 >= 0, "0" & Abs(Decimal.Parse(wJ0161_75以上)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_75以上)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wJ0161_9以下 >= 0, "0" & Abs(Decimal.Parse(wJ0161_9以下)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ0161_9以下)).ToString("000000000000"))

                    ' Columns 101 to 109 take J1311 then J1501 to J1509 without J1507, matching
                    ' the i7 order. Formatting and the "0" start value are the same as for columns 86
                    ' to 100.
                    JISYFDW(101, OUTCNT) = If(wJ1311 >= 0, "0" & Abs(Decimal.Parse(wJ1311)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1311)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wJ1501 >= 0, "0" & Abs(Decimal.Parse(wJ1501)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1501)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wJ1502 >= 0, "0" & Abs(Decimal.Parse(wJ1502)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1502)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(wJ1503 >= 0, "0" & Abs(Decimal.Parse(wJ1503)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1503)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wJ1504 >= 0, "0" & Abs(Decimal.Parse(wJ1504)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1504)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wJ1505 >= 0, "0" & Abs(Decimal.Parse(wJ1505)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1505)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wJ1506 >= 0, "0" & Abs(Decimal.Parse(wJ1506)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1506)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wJ1508 >= 0, "0" & Abs(Decimal.Parse(wJ1508)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1508)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(wJ1509 >= 0, "0" & Abs(Decimal.Parse(wJ1509)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wJ1509)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Records appended before the failure remain in JISYFDW and are
            ' counted in OUTCNT.
            Throw New Exception("DJOY070111F03 " & ex.Message, ex)
        Finally
            ' The detail reader is disposed before the header reader. A reader that is still
            ' Nothing, as when the header query itself fails, is skipped.
            If Jcmd2 IsNot Nothing Then Jcmd2.Dispose()
            ' The readers are disposed here.
            If Jcmd IsNot Nothing Then
                Jcmd.Dispose()
            End If
        End Try
        ' This line is reached only when the Try block finishes without an exception.
        DJOY070111F03 = True
    End Function
End Class
