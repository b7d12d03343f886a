' Builds one output record per matching insurer and year from JISY08F11B rows with DIV=15, storing
' each record as a column of the shared JISYFDW array at index OUTCNT. For every such row, two
' more queries run on the same connection: one joins the fifteen DIV rows (01 to 15) of the same
' NENDO, TCD and HCD to gather each J0161 value, and one reads nine columns from JISY08F12B. All
' numbers are then written as fixed-width text into set field slots of the record. Callers must
' set OUTCNT and JISYFDW before the call, because the method only appends after whatever rows
' already exist.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Math
Imports System.Data.SqlClient
Imports System.Web.HttpServerUtility
Imports System.Web.UI.WebControls.Expressions
Imports TALBETRA.CmnCls
Imports TALBETRA.cmCheckKey
Imports TALBETRA.modFunction
Imports TALBETRA.clsYMD
Imports TALBETRA.modErrSet
Imports TALBETRA.ClsReport_S4
Imports TALBETRA.clsCREATE_S4
Imports TALBETRA.ClsReport_S6
Imports TALBETRA.ClsReport_S6_ROUSAI
Imports TALBETRA.ClsReport_2ROUSAI

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it finishes, so a caller learns of failure only through the exception
    ''' thrown from the Catch block. The year bounds are compared as text in a BETWEEN clause, and
    ''' the prefecture and insurer codes are written into the SQL unquoted.
    ''' </summary>
    Function DJOY07016F03(ByVal g開始年度 As String, ByVal g終了年度 As String,
                      ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '1.共通部*************************************************************************************************
        Dim ODR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim ODR2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR1 As String = ""
        Dim SQLSTR2 As String = ""

        '2.JISY08F11Bから処理に必要なレコードを取り出す*****************************************************
        SQLSTR1 = "Select "
        SQLSTR1 += " tb1.NENDO As tb1_NENDO"
        SQLSTR1 += ", tb1.TCD As tb1_TCD"
        SQLSTR1 += ", tb1.HCD As tb1_HCD"
        SQLSTR1 += ", tb1.J0001 As tb1_J0001"
        SQLSTR1 += ", tb1.J0011 As tb1_J0011"
        SQLSTR1 += ", tb1.J0012 As tb1_J0012"
        SQLSTR1 += ", tb1.J0013 As tb1_J0013"
        SQLSTR1 += ", tb1.J0014 As tb1_J0014"
        SQLSTR1 += ", tb1.J0015 As tb1_J0015"
        SQLSTR1 += ", tb1.J0016 As tb1_J0016"
        SQLSTR1 += ", tb1.J0017 As tb1_J0017"
        SQLSTR1 += ", tb1.J0018 As tb1_J0018"
        SQLSTR1 += ", tb1.J0019 As tb1_J0019"

        SQLSTR1 += ", tb1.NENDO  As tb1_NENDO "
        SQLSTR1 += ", tb1.TCD  As tb1_TCD "
        SQLSTR1 += ", tb1.HCD  As tb1_HCD "

        ' Only the DIV=15 row of each year, prefecture and insurer is read here; the other
        ' fourteen DIV rows are reached later through the self-join.
        SQLSTR1 += " from JISY08F11B As tb1 "

        '2.2.8 保険者毎に全市町村の数字を取り出す              *****************************************************
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer given, every insurer of the prefecture qualifies if it exists in
            ' 保険者マスタ, its 報告マスタ row has J_FPD=1, and its HCD is not one of 901 to 914.
            SQLSTR1 &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                                "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                                "  and   tb1.DIV=15 " &
                                "and   EXISTS(SELECT HCD FROM 保険者マスタ " &
                                "WHERE HCD =  tb1.HCD " &
                                "and TCD=tb1.TCD)  " &
                                "and   (select J_FPD from 報告マスタ " &
                                "where TCD=tb1.TCD " &
                                "  and   HCD=tb1.HCD)=1 " &
                                "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, narrowed to the single insurer code gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
            SQLSTR1 &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                            "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " &
                            " and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                                "  and   tb1.DIV=15 " &
                            "and   EXISTS(SELECT HCD FROM 保険者マスタ " &
                                "WHERE HCD =  tb1.HCD " &
                                "and TCD=tb1.TCD)  " &
                                "and   (select J_FPD from 報告マスタ " &
                                "where TCD=tb1.TCD " &
                                "  and   HCD=tb1.HCD)=1 " &
                                "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        Try
            ' An empty result skips the loop, so the method returns True without adding any
            ' records.
            ODR1 = dbj.ExecuteSql2(SQLSTR1)

            If ODR1.HasRows Then
                While ODR1.Read()
                    '前期

                    Dim w前期保健所OMIT As Date = CType(ODR1("tb1_NENDO"), Date)

                    SQLSTR2 = ""
                    ' Each alias t1 to t15 stands for the same table filtered to one DIV value, so
                    ' a single result row gives J0161 for all fifteen divisions side by side.
                    SQLSTR2 &= "SELECT t1.J0161 As t1_J0161" _
                    & ",t2.J0161 As t2_J0161" _
                    & ",t3.J0161 As t3_J0161" _
                    & ",t4.J0161 As t4_J0161" _
                    & ",t5.J0161 As t5_J0161" _
                    & ",t6.J0161 As t6_J0161" _
                    & ",t7.J0161 As t7_J0161" _
                    & ",t8.J0161 As t8_J0161" _
                    & ",t9.J0161 As t9_J0161" _
                    & ",t10.J0161 As t10_J0161" _
                    & ",t11.J0161 As t11_J0161" _
                    & ",t12.J0161 As t12_J0161" _
                    & ",t13.J0161 As t13_J0161" _
                    & ",t14.J0161 As t14_J0161" _
                    & ",t15.J0161 As t15_J0161"

                    ' Fifteen copies of JISY08F11B are listed with no JOIN keyword; the WHERE
                    ' clause below supplies all of the join conditions.
                    SQLSTR2 &= " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5" _
                    & ",JISY08F11B As t6,JISY08F11B As t7,JISY08F11B As t8,JISY08F11B As t9,JISY08F11B As t10"
                    SQLSTR2 &= ",JISY08F11B As t11,JISY08F11B As t12,JISY08F11B As t13,JISY08F11B As t14,JISY08F11B As t15"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is then pinned to
                    ' the outer row's keys. If any one of the fifteen DIV rows is missing, the
                    ' join returns nothing and every J0161 slot keeps "0".
                    SQLSTR2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                    & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                    & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                    & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                    & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                    & " AND t1.NENDO = t7.NENDO AND t1.TCD   = t7.TCD AND t1.HCD   = t7.HCD" _
                    & " AND t1.NENDO = t8.NENDO AND t1.TCD   = t8.TCD AND t1.HCD   = t8.HCD" _
                    & " AND t1.NENDO = t9.NENDO AND t1.TCD   = t9.TCD AND t1.HCD   = t9.HCD" _
                    & " AND t1.NENDO = t10.NENDO AND t1.TCD   = t10.TCD AND t1.HCD   = t10.HCD"
                    SQLSTR2 &= " AND t1.NENDO = t11.NENDO AND t1.TCD   = t11.TCD AND t1.HCD   = t11.HCD" _
                    & " AND t1.NENDO = t12.NENDO AND t1.TCD   = t12.TCD AND t1.HCD   = t12.HCD" _
                    & " AND t1.NENDO = t13.NENDO AND t1.TCD   = t13.TCD AND t1.HCD   = t13.HCD" _
                    & " AND t1.NENDO = t14.NENDO AND t1.TCD   = t14.TCD AND t1.HCD   = t14.HCD" _
                    & " AND t1.NENDO = t15.NENDO AND t1.TCD   = t15.TCD AND t1.HCD   = t15.HCD" _
                    & " AND  t1.NENDO='" & w前期保健所OMIT.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & ODR1("tb1_TCD") _
                    & " AND t1.HCD=" & ODR1("tb1_HCD")

                    ' The DIV numbers give the order: t1 holds DIV 01 and t15 holds DIV 15, which
                    ' is the same row the outer query is reading.
                    SQLSTR2 &= " AND t1.DIV=01 AND t2.DIV=02 AND t3.DIV=03 AND t4.DIV=04 AND t5.DIV=05" _
                    & " AND t6.DIV=06 AND t7.DIV=07 AND t8.DIV=08 AND t9.DIV=09 AND t10.DIV=10" _
                    & " AND t11.DIV=11 AND t12.DIV=12 AND t13.DIV=13 AND t14.DIV=14 AND t15.DIV=15"


                    ' The reader from the previous loop pass is released before a new one is
                    ' opened, so only one inner reader is open at a time.
                    If ODR2 IsNot Nothing Then ODR2.Dispose()
                    ODR2 = dbj.ExecuteSql2(SQLSTR2)

                    ' Only indexes 0 to 14 are filled and read. Each slot starts as "0" so that a
                    ' missing row or a NULL J0161 still formats as a zero field.
                    Dim cRU(15) As String
                    For k As Integer = 0 To 14
                        cRU(k) = "0"
                    Next
                    ' Only the first row is read. Each non-null J0161 replaces the "0" default for
                    ' its DIV position.
                    If ODR2.HasRows AndAlso ODR2.Read() Then
                        If Not (IsDBNull(ODR2("t1_J0161"))) Then
                            cRU(0) = ODR2("t1_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t2_J0161"))) Then
                            cRU(1) = ODR2("t2_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t3_J0161"))) Then
                            cRU(2) = ODR2("t3_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t4_J0161"))) Then
                            cRU(3) = ODR2("t4_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t5_J0161"))) Then
                            cRU(4) = ODR2("t5_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t6_J0161"))) Then
                            cRU(5) = ODR2("t6_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t7_J0161"))) Then
                            cRU(6) = ODR2("t7_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t8_J0161"))) Then
                            cRU(7) = ODR2("t8_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t9_J0161"))) Then
                            cRU(8) = ODR2("t9_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t10_J0161"))) Then
                            cRU(9) = ODR2("t10_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t11_J0161"))) Then
                            cRU(10) = ODR2("t11_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t12_J0161"))) Then
                            cRU(11) = ODR2("t12_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t13_J0161"))) Then
                            cRU(12) = ODR2("t13_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t14_J0161"))) Then
                            cRU(13) = ODR2("t14_J0161")
                        End If
                        If Not (IsDBNull(ODR2("t15_J0161"))) Then
                            cRU(14) = ODR2("t15_J0161")
                        End If
                    End If

                    '自費

                    SQLSTR2 = ""
                    ' Reads nine JISY08F12B values for the same year, prefecture and insurer.
                    ' Their order here sets their order in cZI and in fields 101 to 109.
                    SQLSTR2 &= "SELECT t1.J1311 As t1_J1311" _
                    & ",t1.J1501 As t1_J1501" _
                    & ",t1.J1502 As t1_J1502" _
                    & ",t1.J1503 As t1_J1503" _
                    & ",t1.J1504 As t1_J1504" _
                    & ",t1.J1505 As t1_J1505" _
                    & ",t1.J1506 As t1_J1506" _
                    & ",t1.J1508 As t1_J1508" _
                    & ",t1.J1509 As t1_J1509"

                    SQLSTR2 &= " FROM JISY08F12B As t1"
                    SQLSTR2 &= " WHERE  t1.NENDO='" & w前期保健所OMIT.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & ODR1("tb1_TCD") _
                    & " AND t1.HCD=" & ODR1("tb1_HCD")

                    ' The J0161 reader is finished at this point; disposing it before reuse keeps
                    ' the single-reader pattern used above.
                    If ODR2 IsNot Nothing Then ODR2.Dispose()
                    ODR2 = dbj.ExecuteSql2(SQLSTR2)

                    ' Slots 0 to 8 are used and each defaults to "0", so an insurer with no
                    ' JISY08F12B row still gets nine zero fields.
                    Dim cZI(9) As String
                    For k As Integer = 0 To 8
                        cZI(k) = "0"
                    Next
                    ' If the table holds several rows for these keys, only the first one read is
                    ' used.
                    If ODR2.HasRows AndAlso ODR2.Read() Then
                        If Not (IsDBNull(ODR2("t1_J1311"))) Then
                            cZI(0) = ODR2("t1_J1311")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1501"))) Then
                            cZI(1) = ODR2("t1_J1501")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1502"))) Then
                            cZI(2) = ODR2("t1_J1502")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1503"))) Then
                            cZI(3) = ODR2("t1_J1503")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1504"))) Then
                            cZI(4) = ODR2("t1_J1504")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1505"))) Then
                            cZI(5) = ODR2("t1_J1505")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1506"))) Then
                            cZI(6) = ODR2("t1_J1506")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1508"))) Then
                            cZI(7) = ODR2("t1_J1508")
                        End If
                        If Not (IsDBNull(ODR2("t1_J1509"))) Then
                            cZI(8) = ODR2("t1_J1509")
                        End If
                    End If
                    ' w01 to w15 hold the J0161 values for DIV 01 to 15, and w01b to w09b hold the
                    ' nine JISY08F12B values, in the same order as the SELECT.
                    Dim w01 As String = cRU(0)
                    Dim w02 As String = cRU(1)
                    Dim w03 As String = cRU(2)
                    Dim w04 As String = cRU(3)
                    Dim w05 As String = cRU(4)
                    Dim w06 As String = cRU(5)
                    Dim w07 As String = cRU(6)
                    Dim w08 As String = cRU(7)
                    Dim w09 As String = cRU(8)
                    Dim w10 As String = cRU(9)
                    Dim w11 As String = cRU(10)
                    Dim w12 As String = cRU(11)
                    Dim w13 As String = cRU(12)
                    Dim w14 As String = cRU(13)
                    Dim w15 As String = cRU(14)
                    Dim w01b As String = cZI(0)
                    Dim w02b As String = cZI(1)
                    Dim w03b As String = cZI(2)
                    Dim w04b As String = cZI(3)
                    Dim w05b As String = cZI(4)
                    Dim w06b As String = cZI(5)
                    Dim w07b As String = cZI(6)
                    Dim w08b As String = cZI(7)
                    Dim w09b As String = cZI(8)

                    ' The counter is shared with the rest of the class and is raised before the
                    ' write, so this record goes into the slot after the last one already in use.
                    OUTCNT += 1
                    ' ReDim Preserve can grow only the last dimension, which is why records are
                    ' columns: field indexes stay 0 to 200 and OUTCNT picks the record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO; for example, a NENDO in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(ODR1("tb1_NENDO")).ToString("yy")
                    ' Val drops any non-numeric tail and the format pads to two digits, so a TCD
                    ' of 7 becomes "07"; an HCD of 45 becomes "045" on the next line.
                    JISYFDW(1, OUTCNT) = Val(ODR1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(ODR1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Stamps the record with today's date, so running this on two different days
                    ' gives different output for the same data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Refer2 is given the 保険者マスタ table, its DIV column and a condition on the
                    ' outer row's HCD and TCD. Val turns a non-numeric result into 0, and the "0"
                    ' format drops any fractional part.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ODR1("tb1_HCD") & " and TCD=" & ODR1("tb1_TCD"))).ToString("0")
                    ' Field 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(Chr(&H20), 84)

                    ' Pads J0001 with spaces up to 10 by the length LenB reports; for example, a
                    ' length of 6 gets 4 spaces. Values of length 10 or more are stored unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(ODR1("tb1_J0001")) < 10, ODR1("tb1_J0001") & New String(Chr(&H20), 10 - LenB(ODR1("tb1_J0001"))), ODR1("tb1_J0001"))

                    ' Each numeric field is 13 characters: a sign character ("0" for zero or more,
                    ' "-" for less) followed by twelve zero-padded digits of the absolute value.
                    ' For example, -123 becomes "-000000000123" and 45 becomes "0000000000045". A
                    ' NULL here causes the comparison to throw, which ends the whole run through
                    ' the Catch block.
                    JISYFDW(77, OUTCNT) = If(ODR1("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(ODR1("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(ODR1("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(ODR1("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(ODR1("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(ODR1("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as whole digits; 0.25 becomes 25000, stored as "0000000025000". Any digits
                    ' past the fifth decimal place are left to the "000000000000" format to round
                    ' away.
                    JISYFDW(83, OUTCNT) = If(ODR1("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(ODR1("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(ODR1("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(ODR1("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(ODR1("tb1_J0019"))).ToString("000000000000"))
                    ' Fields 86 to 100 take the J0161 values for DIV 01 to 15 in order. With
                    ' Option Strict Off, the string w01 is converted to a number for the >= 0
                    ' test.
                    JISYFDW(86, OUTCNT) = If(w01 >= 0, "0" & Abs(Decimal.Parse(w01)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w01)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w02 >= 0, "0" & Abs(Decimal.Parse(w02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w02)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w03 >= 0, "0" & Abs(Decimal.Parse(w03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w03)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w04 >= 0, "0" & Abs(Decimal.Parse(w04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w04)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(w05 >= 0, "0" & Abs(Decimal.Parse(w05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w05)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w06 >= 0, "0" & Abs(Decimal.Parse(w06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w06)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(w07 >= 0, "0" & Abs(Decimal.Parse(w07)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w07)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(w08 >= 0, "0" & Abs(Decimal.Parse(w08)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w08)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w09 >= 0, "0" & Abs(Decimal.Parse(w09)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w09)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(w10 >= 0, "0" & Abs(Decimal.Parse(w10)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w10)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w11 >= 0, "0" & Abs(Decimal.Parse(w11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w11)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w12 >= 0, "0" & Abs(Decimal.Parse(w12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w12)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w13 >= 0, "0" & Abs(Decimal.Parse(w13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w13)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w14 >= 0, "0" & Abs(Decimal.Parse(w14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w14)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w15 >= 0, "0" & Abs(Decimal.Parse(w15)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w15)).ToString("000000000000"))
                    ' Fields 101 to 109 take the nine JISY08F12B values in SELECT order, formatted
                    ' the same way as the fields above.
                    JISYFDW(101, OUTCNT) = If(w01b >= 0, "0" & Abs(Decimal.Parse(w01b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w01b)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w02b >= 0, "0" & Abs(Decimal.Parse(w02b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w02b)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(w03b >= 0, "0" & Abs(Decimal.Parse(w03b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w03b)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(w04b >= 0, "0" & Abs(Decimal.Parse(w04b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w04b)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(w05b >= 0, "0" & Abs(Decimal.Parse(w05b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w05b)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(w06b >= 0, "0" & Abs(Decimal.Parse(w06b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w06b)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(w07b >= 0, "0" & Abs(Decimal.Parse(w07b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w07b)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(w08b >= 0, "0" & Abs(Decimal.Parse(w08b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w08b)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(w09b >= 0, "0" & Abs(Decimal.Parse(w09b)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w09b)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Any failure, such as a conversion error or a query error, is rethrown with the
            ' method name added to the message and the original kept as the inner exception.
            ' Records already added to JISYFDW and OUTCNT are not rolled back.
            Throw New Exception("DJOY07016F03 " & ex.Message, ex)
        Finally
            ' Runs on both the success path and the error path, so neither reader stays open after
            ' the method exits.
            If ODR2 IsNot Nothing Then ODR2.Dispose()
            ODR1?.Dispose()
        End Try
        ' Reached only when no exception was thrown; the number of records added is the rise in
        ' OUTCNT.
        Return True
    End Function

End Class
