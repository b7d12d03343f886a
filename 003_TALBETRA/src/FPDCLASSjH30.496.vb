' Appends formatted output records to the shared JISYFDW array for one report section.
' DJOY070211F03 reads summary rows from JISY08KF721 for a NENDO range, a TCD, DIV 15 and a KBN,
' optionally narrowed to one HCD. For each summary row it runs a second query on JISY08KF722 with
' that row's NENDO, TCD, HCD and KBN to fetch detail amounts. Both sets of values become
' fixed-width strings in a new column of JISYFDW, and OUTCNT counts the records already stored, so
' repeated calls append after earlier ones.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' A normal return is always True, because any failure leaves through the rethrown exception in
    ''' the Catch block.
    ''' </summary>
    Public Function DJOY070211F03(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rrs walks the summary rows; rrs3 holds the current row's detail reader and is declared
        ' outside the loop so Finally can dispose the last one.
        Dim rrs As OdbcDataReader = Nothing
        Dim rrs3 As OdbcDataReader = Nothing
        Dim SqlSTR As String = ""
        Dim SqlSTRm As String = ""

        SqlSTR = "Select "
        SqlSTR += " tb1.NENDO As tb1_NENDO" 'DateTime
        SqlSTR += ", tb1.TCD As tb1_TCD"
        SqlSTR += ", tb1.HCD As tb1_HCD"
        SqlSTR += ", tb1.J0001 As tb1_J0001"
        SqlSTR += ", tb1.J0011 As tb1_J0011"
        SqlSTR += ", tb1.J0012 As tb1_J0012"
        SqlSTR += ", tb1.J0013 As tb1_J0013"
        SqlSTR += ", tb1.J0014 As tb1_J0014"
        SqlSTR += ", tb1.J0015 As tb1_J0015"
        SqlSTR += ", tb1.J0016 As tb1_J0016"
        SqlSTR += ", tb1.J0017 As tb1_J0017"
        SqlSTR += ", tb1.J0018 As tb1_J0018"
        SqlSTR += ", tb1.J0019 As tb1_J0019"

        ' The key columns repeat under the same aliases; KBN is added here because the detail
        ' query matches on it.
        SqlSTR += ", tb1.NENDO  As tb1_NENDO " 'キー
        SqlSTR += ", tb1.TCD  As tb1_TCD " 'キー
        SqlSTR += ", tb1.HCD  As tb1_HCD " 'キー
        SqlSTR += ", tb1.KBN As tb1_KBN" 'キー


        SqlSTR += " from JISY08KF721 As tb1 "

        ' An empty HCD argument takes every qualifying HCD for the TCD; otherwise the only
        ' difference is the extra HCD equality.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted literals with single quotes doubled, while TCD goes through
            ' Val, so non-numeric text becomes 0. Rows must exist in 保険者マスタ, have J_FPD = 1 in
            ' 報告マスタ, and have an HCD outside the string values 901 to 914.
            SqlSTR += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                      " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                      " and   tb1.DIV=15" &
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                      "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                      "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                      " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' HCD also goes through Val, so "012" is sent as 12.
            SqlSTR += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                      " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " &
                      " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " &
                      " and   tb1.DIV=15" &
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                      "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                      "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                      " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        DJOY070211F03 = False
        Try
            rrs = dbj.ExecuteSql2(SqlSTR)
            ' With no matching rows nothing is appended and OUTCNT is unchanged.
            If rrs.HasRows Then
                Do Until rrs.Read = False
                    'まず単票を取得する。

                    Dim TANNENDO As DateTime = rrs("tb1_NENDO")

                    SqlSTRm = ""
                    SqlSTRm = SqlSTRm & "SELECT" &
                         " t1.J1501 As t1_J1501" &
                         ",t1.J1502 As t1_J1502" &
                         ",t1.J1503 As t1_J1503" &
                         ",t1.J1504 As t1_J1504" &
                         ",t1.J1505 As t1_J1505" &
                         ",t1.J1506 As t1_J1506" &
                         ",t1.J1508 As t1_J1508" &
                         ",t1.J1509 As t1_J1509"
                    SqlSTRm += " FROM JISY08KF722 As t1"
                    ' The detail row is matched on the summary row's own keys, with NENDO written
                    ' as yyyy/MM/dd text.
                    SqlSTRm += " WHERE " &
                                        " t1.NENDO='" & TANNENDO.ToString("yyyy/MM/dd") & "'" &
                                        " AND t1.TCD=" & rrs("tb1_TCD") &
                                        " AND t1.HCD=" & rrs("tb1_HCD") &
                                        " AND t1.KBN   = '" & rrs("tb1_KBN") & "'"

                    ' The previous row's detail reader is disposed before a new one opens, so at
                    ' most one detail reader is open at a time.
                    If rrs3 IsNot Nothing Then rrs3.Dispose()
                    rrs3 = dbj.ExecuteSql2(SqlSTRm)

                    ' Amount entries stay "0" when there is no detail row or a column is null, and
                    ' are written as zero.
                    Dim 件数デイリー(8) As String
                    ' The array has upper bound 8 (nine slots), but only indexes 0 to 7 are filled
                    ' and read, one per detail column.
                    For k As Integer = 0 To 7
                        件数デイリー(k) = "0"
                    Next
                    ' Only the first detail row is read; any further rows for the same keys are
                    ' ignored.
                    If rrs3.HasRows AndAlso rrs3.Read Then
                        If IsDBNull(rrs3("t1_J1501")) = False Then
                            件数デイリー(0) = rrs3("t1_J1501")
                        End If
                        If IsDBNull(rrs3("t1_J1502")) = False Then
                            件数デイリー(1) = rrs3("t1_J1502")
                        End If
                        If IsDBNull(rrs3("t1_J1503")) = False Then
                            件数デイリー(2) = rrs3("t1_J1503")
                        End If
                        If IsDBNull(rrs3("t1_J1504")) = False Then
                            件数デイリー(3) = rrs3("t1_J1504")
                        End If
                        If IsDBNull(rrs3("t1_J1505")) = False Then
                            件数デイリー(4) = rrs3("t1_J1505")
                        End If
                        If IsDBNull(rrs3("t1_J1506")) = False Then
                            件数デイリー(5) = rrs3("t1_J1506")
                        End If
                        If IsDBNull(rrs3("t1_J1508")) = False Then
                            件数デイリー(6) = rrs3("t1_J1508")
                        End If
                        If IsDBNull(rrs3("t1_J1509")) = False Then
                            件数デイリー(7) = rrs3("t1_J1509")
                        End If
                    End If
                    ' J1507 is not selected, so the eight values map to J1501 to J1506, J1508 and
                    ' J1509 in that order.
                    Dim J1501 As String = 件数デイリー(0)
                    Dim J1502 As String = 件数デイリー(1)
                    Dim J1503 As String = 件数デイリー(2)
                    Dim J1504 As String = 件数デイリー(3)
                    Dim J1505 As String = 件数デイリー(4)
                    Dim J1506 As String = 件数デイリー(5)
                    Dim J1508 As String = 件数デイリー(6)
                    Dim J1509 As String = 件数デイリー(7)

                    'データの追加
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so each record is a
                    ' column indexed by OUTCNT, and the first dimension holds fields 0 to 200.
                    ' OUTCNT is raised first, so the new record lands at the new upper bound.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'DateTimeをStringに変換
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rrs("tb1_NENDO")).ToString("yy") 'ヘッダー情報（0～4）を設定する

                    ' TCD and HCD are zero-padded: TCD 5 gives "05" and HCD 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(rrs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rrs("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "03", and field 4 is the run date, so the same data
                    ' yields different output on different days.
                    JISYFDW(3, OUTCNT) = "03"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up by HCD and TCD and written as at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rrs("tb1_HCD") & " and TCD=" & rrs("tb1_TCD"))).ToString("0") 'ヘッダー情報（5)を設定する

                    ' Field 6 is 84 spaces. Fields 7 to 46, 48 to 76 and 94 to 200 are not set
                    ' here and stay Nothing in a newly added column.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)    '空白

                    'TYPE
                    JISYFDW(47, OUTCNT) = If(LenB(rrs("tb1_J0001")) < 10, rrs("tb1_J0001") & New String(" ", 10 - LenB(rrs("tb1_J0001"))), rrs("tb1_J0001"))

                    ' Each amount becomes a sign character, "0" for zero or positive and "-" for
                    ' negative, followed by the absolute value in 12 digits. For example, -1234
                    ' gives "-000000001234" and 56 gives "0000000000056".
                    JISYFDW(77, OUTCNT) = If(rrs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rrs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rrs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rrs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rrs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rrs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 0.12345 becomes 12345 and is
                    ' written "0000000012345". A scaled value needing more than 12 digits is
                    ' written in full, not cut.
                    JISYFDW(83, OUTCNT) = If(rrs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rrs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rrs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rrs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rrs("tb1_J0019"))).ToString("000000000000"))

                    ' Detail values are strings; the >= 0 test converts them to numbers, so the
                    ' default "0" is written as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J1501 >= 0, "0" & Math.Abs(Decimal.Parse(J1501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1501)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J1502 >= 0, "0" & Math.Abs(Decimal.Parse(J1502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1502)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J1503 >= 0, "0" & Math.Abs(Decimal.Parse(J1503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1503)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J1504 >= 0, "0" & Math.Abs(Decimal.Parse(J1504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1504)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J1505 >= 0, "0" & Math.Abs(Decimal.Parse(J1505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1505)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J1506 >= 0, "0" & Math.Abs(Decimal.Parse(J1506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1506)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J1508 >= 0, "0" & Math.Abs(Decimal.Parse(J1508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1508)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J1509 >= 0, "0" & Math.Abs(Decimal.Parse(J1509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J1509)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' Any error, including a parse failure in a single row, is rethrown with the method
            ' name prefixed and the original kept as the inner exception. Records already appended
            ' remain in JISYFDW, and OUTCNT keeps its raised value.
            Throw New Exception("DJOY070211F03 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and failure alike, the detail reader first.
            If rrs3 IsNot Nothing Then rrs3.Dispose()
            If rrs IsNot Nothing Then rrs.Dispose()
        End Try
        DJOY070211F03 = True
    End Function

End Class
