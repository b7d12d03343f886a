' Fills the shared two-dimensional array JISYFDW with output rows, one for each DIV=8 record of
' JISY08F21C that matches a year range, a prefecture and optionally one insurer. For each such
' record, two more queries on the same year, TCD and HCD fetch the DIV=9 row of JISY08F21C and the
' row of JISY08F22C. The amounts from all three rows are written side by side as sign-prefixed,
' zero-padded fields. OUTCNT is the shared row counter and ReDim Preserve keeps earlier rows, so
' each call appends after whatever is already in JISYFDW. Numeric key parameters pass through
' ToNumericLiteral9 before they are placed in the SQL text.
Option Explicit On 

Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI.Page

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared as quoted strings, so they must match the stored NENDO text
    ''' format. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must parse as a Long, and so must gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ unless it is empty;
    ''' otherwise ToNumericLiteral9 throws before the Try block, so that exception is not wrapped
    ''' with the method name.
    ''' </summary>
    Public Function DJOY07022F02(ByVal g開始年度 As String,
                             ByVal g終了年度 As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                             ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' objCMD1 is the outer reader and stays open for the whole loop, while objCMD2 is replaced
        ' by each per-row sub-query and disposed before each replacement.
        Dim objCMD1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim objCMD2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlState As String = ""
        Dim SqlState2 As String = ""

        '★2次AS　DIV=8T
        SqlState = "Select "

        ' The aliased columns are read back by name further down, so renaming an alias here means
        ' changing every objCMD1("...") lookup that uses it.
        SqlState += " tb1.NENDO As tb1_NENDO"
        SqlState += ", tb1.TCD As tb1_TCD"
        SqlState += ", tb1.HCD As tb1_HCD"
        SqlState += ", tb1.J0001 As tb1_J0001"
        SqlState += ", tb1.J0011 As tb1_J0011"
        SqlState += ", tb1.J0012 As tb1_J0012"
        SqlState += ", tb1.J0013 As tb1_J0013"
        SqlState += ", tb1.J0014 As tb1_J0014"
        SqlState += ", tb1.J0015 As tb1_J0015"
        SqlState += ", tb1.J0016 As tb1_J0016"
        SqlState += ", tb1.J0017 As tb1_J0017"
        SqlState += ", tb1.J0018 As tb1_J0018"
        SqlState += ", tb1.J0019 As tb1_J0019"
        SqlState += ", tb1.NENDO  As tb1_NENDO "
        SqlState += ", tb1.TCD  As tb1_TCD "
        SqlState += ", tb1.HCD  As tb1_HCD "
        ' Only DIV=8 rows of JISY08F21C drive the output; the DIV=9 rows of the same table are
        ' fetched separately per row.
        SqlState += " from JISY08F21C As tb1 "
        '★2004/01/30
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number, every insurer in the prefecture qualifies. Single quotes in
            ' the year strings are doubled so they stay inside the literal. A row is kept only if
            ' its insurer exists in 保険者マスタ and its 報告マスタ row has J_FPD=1. When no 報告マスタ row
            ' exists, the subquery gives NULL, the comparison is not true, and the row drops out.
            ' HCD values 901 through 914 are excluded in both branches.
            SqlState += " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & ToNumericLiteral9(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "  and   tb1.DIV=8" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                        & " tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                        & " and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the other branch, narrowed to one insurer by a numeric HCD
            ' comparison.
            SqlState += " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & ToNumericLiteral9(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=" & ToNumericLiteral9(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.DIV=8" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                        & " tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                        & " and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Try covers the queries and the formatting, so any failure from here on is rethrown
        ' with the method name in front.
        Try

            ' If there are no rows, the loop is skipped and no output row is added.
            objCMD1 = dbj.ExecuteSql2(SqlState)

            '読込
            If objCMD1.HasRows = True Then
                ' Each outer row yields exactly one new JISYFDW row, even when both sub-queries
                ' find nothing.
                Do While objCMD1.Read

                    ' NENDO is converted to Date so that it can be re-emitted as yyyy/MM/dd in the
                    ' sub-queries. For example, 1 April 2003 becomes '2003/04/01'. In .NET the "/"
                    ' in that format becomes the current culture's date separator.
                    Dim s年度 As Date = objCMD1("tb1_NENDO")
                    SqlState2 = ""
                    SqlState2 = SqlState2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SqlState2 = SqlState2 & " FROM JISY08F21C As t1"
                    ' TCD and HCD are pasted unquoted from the outer row, so the sub-query matches
                    ' the same numeric keys.
                    SqlState2 = SqlState2 & " WHERE  t1.NENDO='" & s年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objCMD1("tb1_TCD") & " AND t1.HCD=" & objCMD1("tb1_HCD")
                    ' The database evaluates 1+8 as 9, so this fetches the DIV=9 companion of the
                    ' DIV=8 row.
                    SqlState2 = SqlState2 & " AND t1.DIV=1+8"

                    ' Disposing before reassigning closes the previous sub-query's reader;
                    ' otherwise it would stay open until the Finally block.
                    If objCMD2 IsNot Nothing Then objCMD2.Dispose()
                    objCMD2 = dbj.ExecuteSql2(SqlState2)

                    ' Has eleven slots, 0 to 10, and only 0 to 9 are filled. A NULL amount, or no
                    ' matching row, leaves its slot at "0".
                    Dim strArray1(10) As String
                    For k As Integer = 0 To 9
                        ' Within 0 to 9, k Mod 10 is zero only when k = 0, so this presets slots 1
                        ' to 9 and leaves slot 0 unset until J0001 is read.
                        If k Mod 10 <> 0 Then strArray1(k) = "0"
                    Next

                    ' Only the first matching row is used; any further rows for the same keys are
                    ' ignored.
                    If objCMD2.HasRows = True AndAlso objCMD2.Read() Then
                        If Not IsDBNull(objCMD2("t1_J0001")) Then
                            strArray1(0) = objCMD2("t1_J0001")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0011")) Then
                            strArray1(1) = objCMD2("t1_J0011")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0012")) Then
                            strArray1(2) = objCMD2("t1_J0012")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0013")) Then
                            strArray1(3) = objCMD2("t1_J0013")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0014")) Then
                            strArray1(4) = objCMD2("t1_J0014")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0015")) Then
                            strArray1(5) = objCMD2("t1_J0015")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0016")) Then
                            strArray1(6) = objCMD2("t1_J0016")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0017")) Then
                            strArray1(7) = objCMD2("t1_J0017")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0018")) Then
                            strArray1(8) = objCMD2("t1_J0018")
                        End If
                        If Not IsDBNull(objCMD2("t1_J0019")) Then
                            strArray1(9) = objCMD2("t1_J0019")
                        End If
                    End If

                    ' The JISY08F22C lookup has no DIV condition, so it takes the first row for
                    ' the year, prefecture and insurer.
                    SqlState2 = ""
                    SqlState2 = SqlState2 & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    SqlState2 = SqlState2 & " FROM JISY08F22C As t1"
                    SqlState2 = SqlState2 & " WHERE  t1.NENDO='" & s年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objCMD1("tb1_TCD") & " AND t1.HCD=" & objCMD1("tb1_HCD")

                    If objCMD2 IsNot Nothing Then objCMD2.Dispose()
                    ' The DIV=9 reader is closed above before this query replaces it.
                    objCMD2 = dbj.ExecuteSql2(SqlState2)

                    ' Nine slots are declared, and slots 0 to 7 are preset to "0" so that a
                    ' missing row or a NULL column still formats as zero.
                    Dim strArray2(8) As String
                    For k As Integer = 0 To 7
                        strArray2(k) = "0"
                    Next

                    ' As with the first sub-query, only the first row is read, and a NULL column
                    ' keeps its "0".
                    If objCMD2.HasRows = True AndAlso objCMD2.Read() Then
                        If Not IsDBNull(objCMD2("t1_J1501")) Then
                            strArray2(0) = objCMD2("t1_J1501")
                        End If
                        If Not IsDBNull(objCMD2("t1_J1502")) Then
                            strArray2(1) = objCMD2("t1_J1502")
                        End If
                        If Not IsDBNull(objCMD2("t1_J1503")) Then
                            strArray2(2) = objCMD2("t1_J1503")
                        End If
                        If Not IsDBNull(objCMD2("t1_J1504")) Then
                            strArray2(3) = objCMD2("t1_J1504")
                        End If
                        If Not IsDBNull(objCMD2("t1_J1505")) Then
                            strArray2(4) = objCMD2("t1_J1505")
                        End If
                        If Not IsDBNull(objCMD2("t1_J1506")) Then
                            strArray2(5) = objCMD2("t1_J1506")
                        End If
                        If Not IsDBNull(objCMD2("t1_J1508")) Then
                            strArray2(6) = objCMD2("t1_J1508")
                        End If
                        If Not IsDBNull(objCMD2("t1_J1509")) Then
                            strArray2(7) = objCMD2("t1_J1509")
                        End If
                    End If

                    ' The slot order follows the SELECT order of the first sub-query: slot 0 is
                    ' J0001 and slots 1 to 9 are J0011 to J0019.
                    Dim SLTB1_J As String = strArray1(0)
                    Dim SLTB1_Br1 As String = strArray1(1)
                    Dim SLTB1_Br2 As String = strArray1(2)
                    Dim SLTB1_Ah1 As String = strArray1(3)
                    Dim SLTB1_Ah2 As String = strArray1(4)
                    Dim SLTB1_As As String = strArray1(5)
                    Dim SLTB1_C_Br As String = strArray1(6)
                    Dim SLTB1_C_Ah As String = strArray1(7)
                    Dim SLTB1_C_As As String = strArray1(8)
                    Dim SLTB1_C_G As String = strArray1(9)

                    ' Slots 0 to 7 map to J1501 to J1506, then J1508 and J1509, in the SELECT
                    ' order of the second sub-query.
                    Dim SLTB2_B1_1 As String = strArray2(0)
                    Dim SLTB2_B1_2_Br As String = strArray2(1)
                    Dim SLTB2_B1_2_Ah As String = strArray2(2)
                    Dim SLTB2_B1_2_As As String = strArray2(3)
                    Dim SLTB2_B2 As String = strArray2(4)
                    Dim SLTB2_B3_Br As String = strArray2(5)
                    Dim SLTB2_C_Ah As String = strArray2(6)
                    Dim SLTB2_C_As As String = strArray2(7)

                    ' OUTCNT is incremented before use, so a counter starting at 0 writes its
                    ' first row at index 1.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only grow the last dimension, so the column bound stays
                    ' fixed at 200 and earlier rows keep their values. Columns 0 to 6 below form
                    ' the record header: a two-digit year ("03" for 2003), a two-digit TCD, a
                    ' three-digit HCD, the record kind "02", today's date as yyMMdd, the insurer
                    ' division from 保険者マスタ, and 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度
                    JISYFDW(0, OUTCNT) = _
                        Date.Parse(objCMD1("tb1_NENDO")).ToString("yy")

                    '都道府県番号
                    JISYFDW(1, OUTCNT) = _
                        Val(objCMD1("tb1_TCD")).ToString("00")

                    '保険者番号
                    JISYFDW(2, OUTCNT) = _
                        Val(objCMD1("tb1_HCD")).ToString("000")

                    'レコード区分
                    '1:データレコード 2:保険者内訳レコード
                    '3:保険者合計レコード 4:都道府県計レコード 9:エンドレコード 
                    JISYFDW(3, OUTCNT) = "02"


                    '作成年月日
                    JISYFDW(4, OUTCNT) = _
                        Date.Today.ToString("yyMMdd")

                    '保険者区分
                    JISYFDW(5, OUTCNT) = _
                        Val(Refer2("保険者マスタ", "DIV", "HCD=" & objCMD1("tb1_HCD") & " and TCD=" & objCMD1("tb1_TCD"))).ToString("0")

                    'バイト数
                    JISYFDW(6, OUTCNT) = _
                           New String(" ", 84)

                    ' When LenB reports fewer than 10, the value is right-padded with 10 minus
                    ' that count in spaces. For example, a LenB of 6 adds 4 spaces; 10 or more is
                    ' left unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(objCMD1("tb1_J0001")) < 10, objCMD1("tb1_J0001") & New String(" ", 10 - LenB(objCMD1("tb1_J0001"))), objCMD1("tb1_J0001"))
                    ' Each amount becomes 13 characters: "0" for zero or positive values and "-"
                    ' for negative ones, followed by the absolute value in 12 zero-padded digits.
                    ' For example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' format has no decimal places, so any fraction is not written.
                    JISYFDW(77, OUTCNT) = If(objCMD1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(objCMD1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objCMD1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objCMD1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objCMD1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(objCMD1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as integer digits. For example, 0.12345 becomes 12345 and is written
                    ' as "0000000012345".
                    JISYFDW(83, OUTCNT) = If(objCMD1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(objCMD1("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(objCMD1("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objCMD1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(objCMD1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCMD1("tb1_J0019"))).ToString("000000000000"))

                    ' This is the DIV=9 counterpart of column 47. It uses the value read from
                    ' J0001 in the first sub-query.
                    JISYFDW(48, OUTCNT) = If(LenB(SLTB1_J) < 10, SLTB1_J & New String(" ", 10 - LenB(SLTB1_J)), SLTB1_J)
                    ' With Option Strict off, the string is converted to a number for the >= 0
                    ' test, so each slot must hold numeric text.
                    JISYFDW(86, OUTCNT) = If(SLTB1_Br1 >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_Br1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_Br1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(SLTB1_Br2 >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_Br2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_Br2)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(SLTB1_Ah1 >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_Ah1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_Ah1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(SLTB1_Ah2 >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_Ah2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_Ah2)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(SLTB1_As >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_As)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_As)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(SLTB1_C_Br >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_C_Br)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_C_Br)).ToString("000000000000"))
                    ' Slot 7 holds the DIV=9 J0017, so it gets the same ×100000 scaling as column
                    ' 83. The numeric text is converted before the multiplication.
                    JISYFDW(92, OUTCNT) = If(SLTB1_C_Ah >= 0, "0" & Math.Abs(Decimal.Parse(CStr(SLTB1_C_Ah * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(SLTB1_C_Ah * 100000))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(SLTB1_C_As >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_C_As)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_C_As)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(SLTB1_C_G >= 0, "0" & Math.Abs(Decimal.Parse(SLTB1_C_G)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB1_C_G)).ToString("000000000000"))

                    ' Columns 95 to 102 take the JISY08F22C amounts in slot order, using the same
                    ' 13-character sign and zero-pad layout.
                    JISYFDW(95, OUTCNT) = If(SLTB2_B1_1 >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_B1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_B1_1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(SLTB2_B1_2_Br >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_B1_2_Br)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_B1_2_Br)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(SLTB2_B1_2_Ah >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_B1_2_Ah)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_B1_2_Ah)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(SLTB2_B1_2_As >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_B1_2_As)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_B1_2_As)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(SLTB2_B2 >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_B2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_B2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(SLTB2_B3_Br >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_B3_Br)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_B3_Br)).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = If(SLTB2_C_Ah >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_C_Ah)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_C_Ah)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(SLTB2_C_As >= 0, "0" & Math.Abs(Decimal.Parse(SLTB2_C_As)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SLTB2_C_As)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains the method
            ' name as a prefix.
            Throw New Exception("DJOY07022F02 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw. objCMD2 may be Nothing
            ' if no outer row was read.
            If objCMD2 IsNot Nothing Then objCMD2.Dispose()
            If objCMD1 IsNot Nothing Then
                objCMD1.Dispose()
            End If
        End Try

        ' True is returned whenever the method completes, including when no rows matched. Failures
        ' reach the caller only as the rethrown exception.
        Return True

    End Function

    ''' <summary>
    ''' Parses the text as a Long with invariant culture and writes it back, so the result contains
    ''' only digits and an optional leading minus sign. For example, " 07" gives "7". Empty or
    ''' non-numeric text throws FormatException, and values outside the Long range throw
    ''' OverflowException.
    ''' </summary>
    Private Shared Function ToNumericLiteral9(ByVal value As String) As String
        Return Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture) _
            .ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
