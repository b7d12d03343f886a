' Builds output records for form "12" from JISY08KF721 rows in a year range, prefecture and KBN,
' optionally narrowed to one insurer. For each header row it looks up one matching JISY08KF722 row
' by the same NENDO, TCD, HCD and KBN, then appends a column to the class-level JISYFDW array and
' counts it in OUTCNT. Callers that run several such methods accumulate into the same array, so
' OUTCNT must already hold the last filled column index. Values become fixed-width text: amounts
' use a sign character plus 12 zero-padded digits.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every matching row has been appended. Any database or conversion error is
    ''' rethrown with the method name prefixed, so False is never seen by the caller.
    ''' </summary>
    Public Function DJOY070211F12(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Ocm As System.Data.Odbc.OdbcCommand
        Dim OcmS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim OcmL As System.Data.Odbc.OdbcDataReader = Nothing
        Dim KENSU1 As Double
        Dim SQL As String = ""
        Dim WRK年度 As Date
        Dim WRKSQL As String = ""

        ' The header query reads the key columns (NENDO, TCD, HCD), the amount columns J0011–J0019
        ' and KBN. KBN is needed later to key the detail lookup.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0001 As tb1_J0001"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += ", tb1.KBN As tb1_KBN"
        SQL += " from JISY08KF721 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture. Otherwise HCD is also
        ' matched. Both branches keep only DIV=60 rows that have a 保険者マスタ row and a 報告マスタ J_FPD of
        ' 1. Both also leave out HCD values '901' through '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                        "  and   tb1.DIV=60" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & _
                        " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" & _
                        " and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                        "   and   tb1.KBN='" & gKBN & "'"
        Else
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                        "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                        "   and   tb1.DIV=60" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & _
                        " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" & _
                        " and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                        "   and   tb1.KBN='" & gKBN & "'"
        End If

        DJOY070211F12 = False

        Try

            OcmS = dbj.ExecuteSql2(SQL)

            If OcmS.HasRows = True Then

                Do While OcmS.Read

                    ' The detail query is matched on NENDO re-formatted as yyyy/MM/dd. For
                    ' example, a NENDO of 2023-04-01 becomes '2023/04/01'.
                    WRK年度 = OcmS("tb1_NENDO")

                    WRKSQL = ""
                    WRKSQL &= "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    WRKSQL &= " FROM JISY08KF722 As t1"
                    WRKSQL &= " WHERE " &
                              " t1.NENDO='" & WRK年度.ToString("yyyy/MM/dd") & "'" &
                              " AND t1.TCD=" & OcmS("tb1_TCD") &
                              " AND t1.HCD=" & OcmS("tb1_HCD") &
                              " AND t1.KBN   = '" & OcmS("tb1_KBN") & "'"

                    ' Closes the previous row's detail reader before opening the next one, so at
                    ' most one detail reader is open at a time.
                    If OcmL IsNot Nothing Then OcmL.Dispose()
                    OcmL = dbj.ExecuteSql2(WRKSQL)

                    ' All seven detail values default to "0". A header row with no detail row, or
                    ' with NULL detail columns, still produces zero-filled fields.
                    Dim wk(7) As String
                    For k As Integer = 0 To 6
                        wk(k) = "0"
                    Next

                    ' Only the first detail row is read. Any further matches for the same key are
                    ' ignored.
                    If OcmL.HasRows AndAlso OcmL.Read() Then
                        If Not IsDBNull(OcmL("t1_J4501")) Then wk(0) = OcmL("t1_J4501")
                        If Not IsDBNull(OcmL("t1_J4502")) Then wk(1) = OcmL("t1_J4502")
                        If Not IsDBNull(OcmL("t1_J4503")) Then wk(2) = OcmL("t1_J4503")
                        If Not IsDBNull(OcmL("t1_J4504")) Then wk(3) = OcmL("t1_J4504")
                        If Not IsDBNull(OcmL("t1_J4505")) Then wk(4) = OcmL("t1_J4505")
                        If Not IsDBNull(OcmL("t1_J4508")) Then wk(5) = OcmL("t1_J4508")
                        If Not IsDBNull(OcmL("t1_J4509")) Then wk(6) = OcmL("t1_J4509")
                    End If

                    Dim T64015010 As String = wk(0)
                    Dim T64015020 As String = wk(1)
                    Dim T64015030 As String = wk(2)
                    Dim T64015040 As String = wk(3)
                    Dim T64015050 As String = wk(4)
                    Dim T64015060 As String = wk(5)
                    Dim T64015070 As String = wk(6)


                    ' Each header row gets the next column. ReDim Preserve can only grow the last
                    ' dimension, so the field dimension stays fixed at indexes 0–200. Slots this
                    ' method does not assign stay Nothing.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO; 2023-04-01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(OcmS("tb1_NENDO")).ToString("yy")                   '処理年
                    ' Val then "00" pads the prefecture to two digits: 1 gives "01". HCD below is
                    ' padded to three digits: 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(OcmS("tb1_TCD")).ToString("00")                            '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(OcmS("tb1_HCD")).ToString("000")                           '保険者番号
                    JISYFDW(3, OUTCNT) = "12"                                                                   '様式番号
                    ' The processing date is the run date, not NENDO. Rows written on 5 March 2024
                    ' all carry "240305".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '処理年月日
                    ' Takes the DIV that Refer2 returns for this insurer and prefecture, written
                    ' without padding. Val turns a non-numeric result into 0, which gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OcmS("tb1_HCD") & " and TCD=" & OcmS("tb1_TCD"))).ToString("0") '享受施設分類コード

                    ' Slot 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                   ' 　スペース

                    ' Right-pads the code with spaces up to a LenB of 10. A 7-unit code gets 3
                    ' spaces. Longer codes are kept as they are and not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(OcmS("tb1_J0001")) < 10, OcmS("tb1_J0001") & New String(" "c, 10 - LenB(OcmS("tb1_J0001"))), OcmS("tb1_J0001"))                      '医療機関コード
                    ' Sign-and-magnitude format, 13 characters long. 45 gives "0000000000045" and
                    ' -123 gives "-000000000123". Decimal.Parse expects text that parses as a
                    ' number; anything else throws and ends the run.
                    JISYFDW(77, OUTCNT) = If(OcmS("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0011"))).ToString("000000000000"))                      '１．療養の給付等
                    JISYFDW(78, OUTCNT) = If(OcmS("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0012"))).ToString("000000000000"))                      '２．訪問看護
                    JISYFDW(79, OUTCNT) = If(OcmS("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0013"))).ToString("000000000000"))                      '３．訪問看護(老人家庭)
                    JISYFDW(80, OUTCNT) = If(OcmS("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0014"))).ToString("000000000000"))                      '４．訪問指導
                    JISYFDW(81, OUTCNT) = If(OcmS("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0015"))).ToString("000000000000"))                      '５．移送(公費分再掲)
                    ' Unlike its neighbours, J0017 is multiplied by 100000 before formatting. 1.5
                    ' gives 150000, written as "0000000150000". A fractional part left after
                    ' scaling is rounded away by the integer format.
                    JISYFDW(82, OUTCNT) = If(OcmS("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0017") * 100000)).ToString("000000000000"))                      '７．費用額
                    JISYFDW(83, OUTCNT) = If(OcmS("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0018"))).ToString("000000000000"))                      '療養の給付等(内服薬)【再掲】
                    JISYFDW(84, OUTCNT) = If(OcmS("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(OcmS("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OcmS("tb1_J0019"))).ToString("000000000000"))                      '訪問看護(内服薬)【再掲】

                    ' Under Option Strict Off, the string is converted to a number for the >= 0
                    ' test. The "0" default therefore passes and gives "0000000000000".
                    JISYFDW(85, OUTCNT) = If(T64015010 >= 0, "0" & Math.Abs(Decimal.Parse(T64015010)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T64015010)).ToString("000000000000"))                      '支給決定障害者等の数(F1)(0)
                    JISYFDW(86, OUTCNT) = If(T64015020 >= 0, "0" & Math.Abs(Decimal.Parse(T64015020)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T64015020)).ToString("000000000000"))                      '支給決定障害者等の数(F1)(1)
                    JISYFDW(87, OUTCNT) = If(T64015030 >= 0, "0" & Math.Abs(Decimal.Parse(T64015030)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T64015030)).ToString("000000000000"))                      '支給決定障害者等の数(F1)(2)
                    JISYFDW(88, OUTCNT) = If(T64015040 >= 0, "0" & Math.Abs(Decimal.Parse(T64015040)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T64015040)).ToString("000000000000"))                      '入院外／件数(F1)(0)
                    JISYFDW(89, OUTCNT) = If(T64015050 >= 0, "0" & Math.Abs(Decimal.Parse(T64015050)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T64015050)).ToString("000000000000"))                      '入院外／件数(F1)(1)
                    JISYFDW(90, OUTCNT) = If(T64015060 >= 0, "0" & Math.Abs(Decimal.Parse(T64015060)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T64015060)).ToString("000000000000"))                      '入院外／件数(F1)(2)
                    ' Detail values fill the consecutive slots 85–91, directly after the header
                    ' amounts in 77–84.
                    JISYFDW(91, OUTCNT) = If(T64015070 >= 0, "0" & Math.Abs(Decimal.Parse(T64015070)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T64015070)).ToString("000000000000"))                      '入院外／日数(F1)(0)


                Loop

            End If

        Catch ex As System.Exception
            ' Keeps the original exception as InnerException so its stack trace is preserved.
            Throw New System.Exception("DJOY070211F12 " + ex.Message, ex)
        Finally
            ' Runs whether the loop finished or threw, so neither reader stays open. A failed run
            ' can still leave columns already appended and OUTCNT already raised.
            If OcmL IsNot Nothing Then OcmL.Dispose()
            If IsNothing(OcmS) = False Then OcmS.Dispose()
        End Try
        ' Reached only when no exception escaped. A query that matches no rows also returns True
        ' and leaves OUTCNT unchanged.
        DJOY070211F12 = True
    End Function

End Class
