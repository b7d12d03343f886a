' Reads rows of JISY08KF721 for one prefecture code. For each row it also reads the matching
' JISY08KF722 row, then appends one fixed-width record to the shared array JISYFDW and counts it
' in OUTCNT. The outer reader cn2 drives the loop. For each of its rows, a second query is built
' from that row's NENDO, TCD, HCD and KBN and read through cn3, which is reopened per row and
' closed in Finally. Amounts become 13-character signed strings and codes are zero-padded. Insurer
' codes 901 through 914 are excluded in the query itself.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends records after any already in JISYFDW, because OUTCNT is only incremented here and
    ''' never reset. Returns True whenever it finishes; on any error it throws instead, so False is
    ''' never returned.
    ''' </summary>
    Public Function DJOY070211F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim cn2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim cn3 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim 全ーSQL As String = ""
        Dim 全ーSQL2 As String = ""


        全ーSQL = "Select "
        全ーSQL += " tb1.NENDO As tb1_NENDO"
        全ーSQL += ", tb1.TCD As tb1_TCD"
        全ーSQL += ", tb1.HCD As tb1_HCD"
        全ーSQL += ", tb1.J0001 As tb1_J0001"
        全ーSQL += ", tb1.J0011 As tb1_J0011"
        全ーSQL += ", tb1.J0012 As tb1_J0012"
        全ーSQL += ", tb1.J0013 As tb1_J0013"
        全ーSQL += ", tb1.J0014 As tb1_J0014"
        全ーSQL += ", tb1.J0015 As tb1_J0015"
        全ーSQL += ", tb1.J0016 As tb1_J0016"
        全ーSQL += ", tb1.J0017 As tb1_J0017"
        全ーSQL += ", tb1.J0018 As tb1_J0018"
        全ーSQL += ", tb1.J0019 As tb1_J0019"

        全ーSQL += ", tb1.NENDO  As tb1_NENDO "
        全ーSQL += ", tb1.TCD  As tb1_TCD "
        全ーSQL += ", tb1.HCD  As tb1_HCD "
        全ーSQL += ", tb1.KBN As tb1_KBN"
        全ーSQL += " from JISY08KF721 As tb1 "

        ' An empty insurer number leaves HCD unfiltered, which selects every qualifying insurer in
        ' the prefecture. TCD and HCD pass through Val, so "12a" becomes 12 and non-numeric input
        ' becomes 0. The year and KBN strings are quoted, with any apostrophes doubled.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            全ーSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
            "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
            "  and   tb1.DIV=30" & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
            "  and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
            "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            全ーSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
            "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
            "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & _
            "  and   tb1.DIV=30" & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
            "  and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
            "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        Dim k1 As Boolean = False

        Try

            cn2 = dbj.ExecuteSql2(全ーSQL)
            If cn2.HasRows = True Then
                While cn2.Read

                    ' NENDO is read as a Date and rewritten as yyyy/MM/dd, so the inner query
                    ' compares against a literal in that form.
                    Dim w年度 As Date = cn2("tb1_NENDO")
                    全ーSQL2 = ""

                    全ーSQL2 += "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    全ーSQL2 += " FROM JISY08KF722 As t1"

                    全ーSQL2 &= " WHERE  t1.NENDO='" & w年度.ToString("yyyy/MM/dd") & "'" _
                    & " AND t1.TCD=" & cn2("tb1_TCD") _
                    & " AND t1.HCD=" & cn2("tb1_HCD") _
                    & " AND t1.KBN   = '" & cn2("tb1_KBN") & "'"

                    ' Each outer row opens a fresh inner reader, so the previous one is disposed
                    ' first. The last one is disposed in Finally.
                    If cn3 IsNot Nothing Then cn3.Dispose()
                    cn3 = dbj.ExecuteSql2(全ーSQL2)

                    ' When no JISY08KF722 row matches, or a column is null, the matching entry
                    ' stays "0". Slot 8 is never filled.
                    Dim 該当者数() As String = New String(8) {"0", "0", "0", "0", "0", "0", "0", "0", "0"}

                    ' Only the first matching row is read; any further matches are ignored.
                    If cn3.HasRows = True Then
                        cn3.Read()
                        If IsDBNull(cn3("t1_J2501")) = False Then 該当者数(0) = cn3("t1_J2501")
                        If IsDBNull(cn3("t1_J2502")) = False Then 該当者数(1) = cn3("t1_J2502")
                        If IsDBNull(cn3("t1_J2503")) = False Then 該当者数(2) = cn3("t1_J2503")
                        If IsDBNull(cn3("t1_J2504")) = False Then 該当者数(3) = cn3("t1_J2504")
                        If IsDBNull(cn3("t1_J2505")) = False Then 該当者数(4) = cn3("t1_J2505")
                        If IsDBNull(cn3("t1_J2506")) = False Then 該当者数(5) = cn3("t1_J2506")
                        If IsDBNull(cn3("t1_J2508")) = False Then 該当者数(6) = cn3("t1_J2508")
                        If IsDBNull(cn3("t1_J2509")) = False Then 該当者数(7) = cn3("t1_J2509")
                    End If

                    Dim J2501 As String = 該当者数(0)
                    Dim J2502 As String = 該当者数(1)
                    Dim J2503 As String = 該当者数(2)
                    Dim J2504 As String = 該当者数(3)
                    Dim J2505 As String = 該当者数(4)
                    Dim J2506 As String = 該当者数(5)
                    Dim J2508 As String = 該当者数(6)
                    Dim J2509 As String = 該当者数(7)

                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so fields run along the
                    ' first index (0 to 200) and each record is a column at index OUTCNT. Example:
                    ' with OUTCNT at 0 on entry, the first record lands in column 1.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year, so a NENDO of 2019/04/01 gives "19". Fields 1
                    ' and 2 are TCD and HCD zero-padded to 2 and 3 digits, so HCD 7 gives "007".
                    JISYFDW(0, OUTCNT) = Date.Parse(cn2("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(cn2("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(cn2("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    ' Stamped with the run date rather than the data year, so output from the same
                    ' data differs between days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val turns an empty or non-numeric lookup result into 0, which format "0"
                    ' writes as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cn2("tb1_HCD") & " and TCD=" & cn2("tb1_TCD"))).ToString("0")

                    JISYFDW(6, OUTCNT) = New String(" ", 84) ''ユーザー保留

                    ' Pads J0001 with spaces until LenB reaches 10. Values whose LenB is already
                    ' 10 or more are kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(cn2("tb1_J0001")) < 10, cn2("tb1_J0001") & New String(" ", 10 - LenB(cn2("tb1_J0001"))), cn2("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative), then the absolute value in 12 digits. Example:
                    ' -1234 gives "-000000001234".
                    JISYFDW(77, OUTCNT) = If(cn2("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(cn2("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(cn2("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(cn2("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(cn2("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(cn2("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 0.12345 is written as
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(cn2("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(cn2("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(cn2("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(cn2("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(cn2("tb1_J0019"))).ToString("000000000000"))
                    ' The KF722 values are strings compared with 0 through late binding under
                    ' Option Strict Off. A missing row or null column leaves "0", which is written
                    ' as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J2501 >= 0, "0" & Abs(Decimal.Parse(J2501)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2501)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J2502 >= 0, "0" & Abs(Decimal.Parse(J2502)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2502)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J2503 >= 0, "0" & Abs(Decimal.Parse(J2503)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2503)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J2504 >= 0, "0" & Abs(Decimal.Parse(J2504)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2504)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J2505 >= 0, "0" & Abs(Decimal.Parse(J2505)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2505)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J2506 >= 0, "0" & Abs(Decimal.Parse(J2506)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2506)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J2508 >= 0, "0" & Abs(Decimal.Parse(J2508)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2508)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J2509 >= 0, "0" & Abs(Decimal.Parse(J2509)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J2509)).ToString("000000000000"))


                End While
            End If
        Catch ex As Exception
            ' Wraps any failure with the method name prefixed to the message and keeps the
            ' original as the inner exception.
            Throw New Exception("DJOY070211F06 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so both readers are closed even when the loop
            ' throws partway through a row.
            If cn3 IsNot Nothing Then cn3.Dispose()
            If Not cn2 Is Nothing Then
                cn2.Dispose()
            End If
        End Try

        k1 = True

        Return k1

    End Function


End Class
