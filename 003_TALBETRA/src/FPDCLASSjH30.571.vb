' For each DIV 8 row of JISY08F21A in the year range and prefecture (and one insurer when given),
' the function reads the DIV 9 row of the same table and a row of JISY08F22A for the same year,
' prefecture and insurer. It then appends one output row to the class array JISYFDW at index
' OUTCNT. Columns 0 to 6 hold header text, 47 and 48 hold padded text, and 77 to 102 hold signed
' thirteen-character amounts. The outer reader stays open while the inner queries run, and one
' inner reader variable is disposed and reused for each query. Option Strict Off matters here,
' because database values are compared with 0 and turned into strings through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30



    '-----------------------------------------------------------------------
    '    実質収支の状況（決算）
    '-----------------------------------------------------------------------
    Function DJOY07025F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Each query is rebuilt into this one string; the outer reader has already been opened
        ' when the inner queries overwrite it, so reusing it is harmless.
        Dim W_SQL As String
        ' The outer reader walks the DIV 8 rows and stays open for the whole loop.
        Dim tb1 As OdbcDataReader = Nothing
        ' The inner reader serves both lookup queries of each row, one at a time.
        Dim tb1_1 As OdbcDataReader = Nothing

        W_SQL = ""
        W_SQL = "Select "
        ' Every value is later read back through these tb1_ aliases, never by position.
        W_SQL = W_SQL & " tb1.NENDO As tb1_NENDO"
        W_SQL = W_SQL & ", tb1.TCD As tb1_TCD"
        W_SQL = W_SQL & ", tb1.HCD As tb1_HCD"
        W_SQL = W_SQL & ", tb1.J0001 As tb1_J0001"
        W_SQL = W_SQL & ", tb1.J0011 As tb1_J0011"
        W_SQL = W_SQL & ", tb1.J0012 As tb1_J0012"
        W_SQL = W_SQL & ", tb1.J0013 As tb1_J0013"
        W_SQL = W_SQL & ", tb1.J0014 As tb1_J0014"
        W_SQL = W_SQL & ", tb1.J0015 As tb1_J0015"
        W_SQL = W_SQL & ", tb1.J0016 As tb1_J0016"
        W_SQL = W_SQL & ", tb1.J0017 As tb1_J0017"
        W_SQL = W_SQL & ", tb1.J0018 As tb1_J0018"
        W_SQL = W_SQL & ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD appear a second time under the same aliases; both copies come from
        ' the same column, so a read by alias gets the same value.
        W_SQL = W_SQL & ", tb1.NENDO  As tb1_NENDO "
        W_SQL = W_SQL & ", tb1.TCD  As tb1_TCD "
        W_SQL = W_SQL & ", tb1.HCD  As tb1_HCD "
        ' Both the outer DIV 8 rows and the paired DIV 9 rows come from this table.
        W_SQL = W_SQL & " from JISY08F21A As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Otherwise Val narrows
        ' it to one, and a non-numeric value becomes 0.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            ' Years are compared as quoted strings. Only insurers present in 保険者マスタ, with J_FPD=1
            ' in 報告マスタ, and with HCD outside 901 to 914 are read.
            W_SQL = W_SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=8 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above plus one insurer; TCD and HCD go in unquoted as Val
            ' results, so "05" becomes 5 and the database compares numbers.
            W_SQL = W_SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=8 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Every exception is rethrown from the Catch, so a caller that gets a value back gets True
        ' from the end of the function.
        DJOY07025F02 = False
        Try
            ' With no matching rows, nothing is appended to JISYFDW and the function still returns
            ' True.
            tb1 = dbj.ExecuteSql2(W_SQL)        'SQLの実行

            ' Holds each outer row's NENDO; it keys both inner queries and must convert to a Date.
            Dim dt収集日 As Date               '収集日付

            If tb1.HasRows Then
                While tb1.Read

                    ' The inner queries match NENDO on this date's yyyy/MM/dd text, so the stored
                    ' NENDO must format exactly that way.
                    dt収集日 = tb1("tb1_NENDO")

                    '' レコード番号１以外のデータ作成時のSQL文作成
                    W_SQL = ""
                    ' The ten selected columns fill rec1(0) to rec1(9) in this order.
                    W_SQL = W_SQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    W_SQL = W_SQL & " FROM JISY08F21A As t1"
                    ' In a .NET custom format the slash is the current culture's date separator,
                    ' so this text follows the machine's culture; TCD and HCD are spliced from the
                    ' outer row without quotes.
                    W_SQL = W_SQL & " WHERE  t1.NENDO='" & dt収集日.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & tb1("tb1_TCD") & " AND t1.HCD=" & tb1("tb1_HCD")
                    ' Only the first DIV 9 row for the same year, prefecture and insurer is used.
                    W_SQL = W_SQL & " AND t1.DIV=1+8"

                    ' Disposing before each new query keeps only one inner reader open beside the
                    ' outer one; the last is closed in Finally.
                    If tb1_1 IsNot Nothing Then tb1_1.Dispose()
                    tb1_1 = dbj.ExecuteSql2(W_SQL)        'SQLの実行

                    ' rec1 holds eleven slots but only 0 to 9 are filled. A missing row or null
                    ' leaves an amount slot at "0", which is written as zero.
                    Dim rec1(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        rec1(k) = "0"
                    Next
                    ' Read runs only when HasRows is true, and only the first row is read.
                    If tb1_1.HasRows AndAlso tb1_1.Read Then
                        ' Under Option Strict Off each column value is turned into a String as it
                        ' is stored.
                        If IsDBNull(tb1_1("t1_J0001")) = False Then rec1(0) = tb1_1("t1_J0001")
                        If IsDBNull(tb1_1("t1_J0011")) = False Then rec1(1) = tb1_1("t1_J0011")
                        If IsDBNull(tb1_1("t1_J0012")) = False Then rec1(2) = tb1_1("t1_J0012")
                        If IsDBNull(tb1_1("t1_J0013")) = False Then rec1(3) = tb1_1("t1_J0013")
                        If IsDBNull(tb1_1("t1_J0014")) = False Then rec1(4) = tb1_1("t1_J0014")
                        If IsDBNull(tb1_1("t1_J0015")) = False Then rec1(5) = tb1_1("t1_J0015")
                        If IsDBNull(tb1_1("t1_J0016")) = False Then rec1(6) = tb1_1("t1_J0016")
                        If IsDBNull(tb1_1("t1_J0017")) = False Then rec1(7) = tb1_1("t1_J0017")
                        If IsDBNull(tb1_1("t1_J0018")) = False Then rec1(8) = tb1_1("t1_J0018")
                        If IsDBNull(tb1_1("t1_J0019")) = False Then rec1(9) = tb1_1("t1_J0019")
                    End If

                    ' The second lookup fills rec2 for columns 95 to 102.
                    W_SQL = ""
                    ' J1507 is not selected, so the eight fields fill rec2(0) to rec2(7) in this
                    ' order.
                    W_SQL = W_SQL & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    ' JISY08F22A is keyed here by the same NENDO text, TCD and HCD as the first
                    ' lookup.
                    W_SQL = W_SQL & " FROM JISY08F22A As t1"
                    ' This query has no DIV condition, and only its first row is read.
                    W_SQL = W_SQL & " WHERE  t1.NENDO='" & dt収集日.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & tb1("tb1_TCD") & " AND t1.HCD=" & tb1("tb1_HCD")

                    ' The DIV 9 reader is finished with, because rec1 already holds its values.
                    If tb1_1 IsNot Nothing Then tb1_1.Dispose()
                    tb1_1 = dbj.ExecuteSql2(W_SQL)        'SQLの実行

                    ' Nine slots, of which 0 to 7 are used; all eight start at "0", so a missing
                    ' row or a null writes a zero amount.
                    Dim rec2(8) As String
                    For k As Integer = 0 To 7
                        rec2(k) = "0"
                    Next
                    ' If JISY08F22A has several matching rows, the first one the database returns
                    ' is used.
                    If tb1_1.HasRows AndAlso tb1_1.Read Then
                        If IsDBNull(tb1_1("t1_J1501")) = False Then rec2(0) = tb1_1("t1_J1501")
                        If IsDBNull(tb1_1("t1_J1502")) = False Then rec2(1) = tb1_1("t1_J1502")
                        If IsDBNull(tb1_1("t1_J1503")) = False Then rec2(2) = tb1_1("t1_J1503")
                        If IsDBNull(tb1_1("t1_J1504")) = False Then rec2(3) = tb1_1("t1_J1504")
                        If IsDBNull(tb1_1("t1_J1505")) = False Then rec2(4) = tb1_1("t1_J1505")
                        If IsDBNull(tb1_1("t1_J1506")) = False Then rec2(5) = tb1_1("t1_J1506")
                        If IsDBNull(tb1_1("t1_J1508")) = False Then rec2(6) = tb1_1("t1_J1508")
                        If IsDBNull(tb1_1("t1_J1509")) = False Then rec2(7) = tb1_1("t1_J1509")
                    End If
                    ' The array values are copied into named locals, which are the only inputs to
                    ' columns 48 and 86 to 102 below.
                    Dim rec1_0 As String = rec1(0)
                    Dim rec1_1 As String = rec1(1)
                    Dim rec1_2 As String = rec1(2)
                    Dim rec1_3 As String = rec1(3)
                    Dim rec1_4 As String = rec1(4)
                    Dim rec1_5 As String = rec1(5)
                    Dim rec1_6 As String = rec1(6)
                    Dim rec1_7 As String = rec1(7)
                    Dim rec1_8 As String = rec1(8)
                    Dim rec1_9 As String = rec1(9)

                    ' rec2 values go to columns 95 to 102 in the order of the select list.
                    Dim rec2_0 As String = rec2(0)
                    Dim rec2_1 As String = rec2(1)
                    Dim rec2_2 As String = rec2(2)
                    Dim rec2_3 As String = rec2(3)
                    Dim rec2_4 As String = rec2(4)
                    Dim rec2_5 As String = rec2(5)
                    Dim rec2_6 As String = rec2(6)
                    Dim rec2_7 As String = rec2(7)

                    ' OUTCNT and JISYFDW belong to the class, so the new row's index follows the
                    ' rows already present.
                    OUTCNT += 1
                    ' ReDim Preserve can grow only the last dimension, so columns stay fixed at 0
                    ' to 200. OUTCNT is incremented first, so row 0 stays empty and rows from
                    ' earlier calls are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(tb1("tb1_NENDO")).ToString("yy")
                    ' TCD 1 gives "01" and HCD 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(tb1("tb1_TCD")).ToString("00")
                    ' Val parses the leading digits, so "012" gives 12 and then "012" again.
                    JISYFDW(2, OUTCNT) = Val(tb1("tb1_HCD")).ToString("000")
                    ' Every row this method writes carries record number "02".
                    JISYFDW(3, OUTCNT) = "02"                                                            'レコード番号
                    ' The creation date is the run date, not a date from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup keys on HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tb1("tb1_HCD") & " and TCD=" & tb1("tb1_TCD"))).ToString("0")
                    ' Column 6 is filled with 84 spaces; the columns from 7 to 46, from 49 to 76
                    ' and above 102 are not set here and keep their default for this row.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Values shorter than ten by LenB's count are padded on the right, so "ABC"
                    ' gets seven spaces. Values of ten or more are left unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(tb1("tb1_J0001")) < 10, tb1("tb1_J0001") & Space(10 - LenB(tb1("tb1_J0001"))), tb1("tb1_J0001"))
                    ' Each amount is a sign character plus twelve digits. 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". Fractions are rounded away
                    ' by the format, and values over twelve digits make the field longer.
                    JISYFDW(77, OUTCNT) = If(tb1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000"))        'J0011
                    ' The DIV 8 amounts are used as read, with no null check, so each must be a
                    ' number for the comparison and Decimal.Parse to succeed.
                    JISYFDW(78, OUTCNT) = If(tb1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000"))        'J0012
                    JISYFDW(79, OUTCNT) = If(tb1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000"))        'J0013
                    JISYFDW(80, OUTCNT) = If(tb1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0014"))).ToString("000000000000"))        'J0014
                    JISYFDW(81, OUTCNT) = If(tb1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000"))        'J0015
                    JISYFDW(82, OUTCNT) = If(tb1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000"))        'J0016
                    ' J0017 is scaled by 100000 so five decimal places survive as digits. 1.23456
                    ' gives "0000000123456".
                    JISYFDW(83, OUTCNT) = If(tb1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0017") * 100000)).ToString("000000000000"))        'J0017
                    ' Same sign and twelve-digit layout as the other amounts, with no scaling.
                    JISYFDW(84, OUTCNT) = If(tb1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000"))        'J0018
                    ' The last DIV 8 amount; the DIV 9 block repeats this layout from column 86.
                    JISYFDW(85, OUTCNT) = If(tb1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000"))        'J0019

                    ' The columns from the DIV 9 row (48 and 86 to 94) mirror 47 and 77 to 85 in
                    ' the same order.
                    JISYFDW(48, OUTCNT) = If(LenB(rec1_0) < 10, rec1_0 & Space(10 - LenB(rec1_0)), rec1_0)
                    ' The string is compared with 0 by late binding; a "0" default is not negative
                    ' and gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(rec1_1 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(rec1_2 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_2)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(rec1_3 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_3)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(rec1_4 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_4)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(rec1_5 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_5)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(rec1_6 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_6)).ToString("000000000000"))
                    ' This column pairs with J0017 and is scaled by 100000 in the same way, so 0.5
                    ' gives "0000000050000".
                    JISYFDW(92, OUTCNT) = If(rec1_7 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_7 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(rec1_8 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_8)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(rec1_9 >= 0, "0" & Math.Abs(Decimal.Parse(rec1_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec1_9)).ToString("000000000000"))

                    ' With no JISY08F22A row, columns 95 to 102 all become "0000000000000".
                    JISYFDW(95, OUTCNT) = If(rec2_0 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_0)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(rec2_1 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_1)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(rec2_2 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(rec2_3 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_3)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(rec2_4 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_4)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(rec2_5 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_5)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(rec2_6 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_6)).ToString("000000000000"))
                    ' This is the last column the row gets; the loop then moves to the next DIV 8
                    ' row.
                    JISYFDW(102, OUTCNT) = If(rec2_7 >= 0, "0" & Math.Abs(Decimal.Parse(rec2_7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rec2_7)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The inner exception is kept, so the original stack and type stay available.
            Throw New Exception("DJOY07025F02 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one, on success and on failure alike.
            If tb1_1 IsNot Nothing Then tb1_1.Dispose()
            If tb1 IsNot Nothing Then
                tb1.Dispose()
            End If
        End Try

        ' Reached only when the loop ends without an exception.
        DJOY07025F02 = True
    End Function


End Class
