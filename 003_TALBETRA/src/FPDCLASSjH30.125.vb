' Walks the columns of the shared two-dimensional array JISYFDW2 and writes a row into table
' JISY08KF722 for each column whose form, record kind and fiscal year match the arguments. A
' column is written only when ワーク有 finds its HCD in the 保険者マスタ work data with SEL=1. Each written
' row combines the column's own fields with four related record arrays fetched through ワーク参照1.
' Rows are keyed by KBN plus a composed CHKKEY. An UPDATE is tried first through dbj.ExecuteSql5,
' and an INSERT follows only when no row was affected. JISYFDW2 must already be filled before the
' call, and any failure is rethrown with the method name and category attached.
Option Strict Off
Imports System.Data.SqlClient
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.AspNet.Identity
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.Expressions
Imports System.Web
Imports System.Web.UI.HtmlControls
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as strings with the date text built in the loop, so the range
    ''' test follows the character order of that text rather than date order. g区分 is written as KBN
    ''' and also selects the row to update.
    ''' </summary>
    Public Function DJIY070211F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        Dim strSQL As String
        Dim t計画年度 As String
        Dim t保険者番号 As String
        Dim t区分 As String
        Dim t計画策定年月日 As String
        Dim iHokensyaArr() As String
        Dim iHokensya2Arr() As String
        Dim cHokensyaArr() As String
        Dim mHokensyaArr() As String
        Dim iRet As Integer

        DJIY070211F15 = False
        Try
            ' With no source array there is nothing to copy, and the method reports False. This is
            ' the only path that returns False without an exception.
            If JISYFDW2 Is Nothing Then
                DJIY070211F15 = False
                Exit Function
            End If
            strSQL = ""
            ' Each column of JISYFDW2 is one record, and the first index picks the field. For
            ' example, 0 is the year code, 2 is HCD, 3 is the record kind and 7 is the form.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column with a blank year code ends the scan, so any later columns are
                ' never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' The year code is offset by 2000. For example, "25" gives 2025 and then
                ' "20250101". A non-numeric code gives Val 0 and so "20000101".
                Dim dNENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is stored in a String through implicit conversion, which Option
                ' Strict Off allows, so dNENDOw holds the date in the current culture's text
                ' format. That text is used for the range test and for NENDO.
                Dim dNENDOw As String = Date.Parse(dNENDO.Substring(0, 4) & "/" & dNENDO.Substring(4, 2) & "/" & dNENDO.Substring(6, 2))
                ' All four conditions use And, so each is evaluated even after one fails. Only
                ' columns of record kind "01" qualify. The other kinds are reached through the
                ' lookups below.
                If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And dNENDOw >= g開始年度 And dNENDOw <= g終了年度 Then
                    t保険者番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    t区分 = "00"
                    t計画年度 = g区分
                    ' The key is the four-digit year, six zeros, the prefecture number, HCD padded
                    ' to three digits and "00". For example, year 2025, prefecture "13" and HCD
                    ' "7" give "20250000001300700".
                    t計画策定年月日 = Date.Parse(dNENDOw).ToString("yyyy") & "000000" & t保険者番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(t区分).ToString("00")
                    ' Columns whose HCD fails this check are skipped without error and produce no
                    ' row.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                        ' All four lookups share the same form, NENDO, TCD and HCD filter and
                        ' differ only in REC (03, 06, 09, 12). The REC 03 and 06 arrays must hold
                        ' at least 18 elements and the REC 09 and 12 arrays at least 16, or the
                        ' indexing below throws into the Catch.
                        iHokensyaArr = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        iHokensya2Arr = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        cHokensyaArr = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=09" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        mHokensyaArr = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=12" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The update is tried first so that running the method again for the same
                        ' year, prefecture and HCD rewrites the row instead of adding a duplicate.
                        strSQL = ""
                        strSQL = strSQL & "UPDATE JISY08KF722"
                        strSQL = strSQL & "   SET "
                        strSQL = strSQL & "NENDO = '" & dNENDOw & "'"
                        strSQL = strSQL & ",TUKI = null"
                        strSQL = strSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        strSQL = strSQL & ",DIV = 00"
                        strSQL = strSQL & ",KBN = '" & SqlText(g区分) & "'"
                        strSQL = strSQL & ",CHKKEY = '" & SqlText(t計画策定年月日) & "'"
                        ' Field 78 is divided by 100000000. For example, 250000000 is written as
                        ' 2.5. Non-numeric text is written as 0 through Val.
                        strSQL = strSQL & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000
                        ' The REC 03 elements 10 to 17 map in order to J1501 to J1506, J1508 and
                        ' J1509. No J1507 is written.
                        strSQL = strSQL & ",J1501 = " & Val(iHokensyaArr(10))
                        strSQL = strSQL & ",J1502 = " & Val(iHokensyaArr(11))
                        strSQL = strSQL & ",J1503 = " & Val(iHokensyaArr(12))
                        strSQL = strSQL & ",J1504 = " & Val(iHokensyaArr(13))
                        strSQL = strSQL & ",J1505 = " & Val(iHokensyaArr(14))
                        strSQL = strSQL & ",J1506 = " & Val(iHokensyaArr(15))
                        strSQL = strSQL & ",J1508 = " & Val(iHokensyaArr(16))
                        strSQL = strSQL & ",J1509 = " & Val(iHokensyaArr(17))
                        ' The REC 06 array uses the same layout as REC 03, with elements 10 to 17
                        ' going to the J25xx columns.
                        strSQL = strSQL & ",J2501 = " & Val(iHokensya2Arr(10))
                        strSQL = strSQL & ",J2502 = " & Val(iHokensya2Arr(11))
                        strSQL = strSQL & ",J2503 = " & Val(iHokensya2Arr(12))
                        strSQL = strSQL & ",J2504 = " & Val(iHokensya2Arr(13))
                        strSQL = strSQL & ",J2505 = " & Val(iHokensya2Arr(14))
                        strSQL = strSQL & ",J2506 = " & Val(iHokensya2Arr(15))
                        strSQL = strSQL & ",J2508 = " & Val(iHokensya2Arr(16))
                        strSQL = strSQL & ",J2509 = " & Val(iHokensya2Arr(17))
                        ' The REC 09 array is shifted by one position. Elements 9 to 15 fill J3501
                        ' to J3505, J3508 and J3509, and no J3506 is written.
                        strSQL = strSQL & ",J3501 = " & Val(cHokensyaArr(9))
                        strSQL = strSQL & ",J3502 = " & Val(cHokensyaArr(10))
                        strSQL = strSQL & ",J3503 = " & Val(cHokensyaArr(11))
                        strSQL = strSQL & ",J3504 = " & Val(cHokensyaArr(12))
                        strSQL = strSQL & ",J3505 = " & Val(cHokensyaArr(13))
                        strSQL = strSQL & ",J3508 = " & Val(cHokensyaArr(14))
                        strSQL = strSQL & ",J3509 = " & Val(cHokensyaArr(15))
                        ' The REC 12 array uses the same seven-value layout as REC 09, going to
                        ' the J45xx columns.
                        strSQL = strSQL & ",J4501 = " & Val(mHokensyaArr(9))
                        strSQL = strSQL & ",J4502 = " & Val(mHokensyaArr(10))
                        strSQL = strSQL & ",J4503 = " & Val(mHokensyaArr(11))
                        strSQL = strSQL & ",J4504 = " & Val(mHokensyaArr(12))
                        strSQL = strSQL & ",J4505 = " & Val(mHokensyaArr(13))
                        strSQL = strSQL & ",J4508 = " & Val(mHokensyaArr(14))
                        strSQL = strSQL & ",J4509 = " & Val(mHokensyaArr(15))
                        ' Every write clears SEL to 0 and stamps CDATE with today's date text.
                        strSQL = strSQL & ",SEL = 0"
                        strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                        strSQL = strSQL & " WHERE "
                        ' t計画年度 holds g区分, so the row is matched on the same KBN that is being
                        ' written. Year, prefecture and HCD are all encoded in CHKKEY, so each
                        ' qualifying column maps to one row.
                        strSQL = strSQL & "KBN = '" & SqlText(t計画年度) & "'"
                        strSQL = strSQL & " AND CHKKEY = '" & SqlText(t計画策定年月日) & "'"
                        ' The affected-row count is converted with CInt, and zero or a negative
                        ' value falls through to the insert. A non-numeric result would make CInt
                        ' throw.
                        If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                            strSQL = ""
                            ' The column list here must stay aligned one-to-one and in order with
                            ' the values list below. Both mirror the UPDATE assignments, so a
                            ' field added to one part must be added to all three.
                            strSQL = strSQL & "Insert Into JISY08KF722"
                            strSQL = strSQL & "  ("
                            strSQL = strSQL & "NENDO"
                            strSQL = strSQL & ",TUKI"
                            strSQL = strSQL & ",TCD"
                            strSQL = strSQL & ",HCD"
                            strSQL = strSQL & ",DIV"
                            strSQL = strSQL & ",KBN"
                            strSQL = strSQL & ",CHKKEY"
                            strSQL = strSQL & ",J0151"
                            strSQL = strSQL & ",J1501"
                            strSQL = strSQL & ",J1502"
                            strSQL = strSQL & ",J1503"
                            strSQL = strSQL & ",J1504"
                            strSQL = strSQL & ",J1505"
                            strSQL = strSQL & ",J1506"
                            strSQL = strSQL & ",J1508"
                            strSQL = strSQL & ",J1509"
                            strSQL = strSQL & ",J2501"
                            strSQL = strSQL & ",J2502"
                            strSQL = strSQL & ",J2503"
                            strSQL = strSQL & ",J2504"
                            strSQL = strSQL & ",J2505"
                            strSQL = strSQL & ",J2506"
                            strSQL = strSQL & ",J2508"
                            strSQL = strSQL & ",J2509"
                            strSQL = strSQL & ",J3501"
                            strSQL = strSQL & ",J3502"
                            strSQL = strSQL & ",J3503"
                            strSQL = strSQL & ",J3504"
                            strSQL = strSQL & ",J3505"
                            strSQL = strSQL & ",J3508"
                            strSQL = strSQL & ",J3509"
                            strSQL = strSQL & ",J4501"
                            strSQL = strSQL & ",J4502"
                            strSQL = strSQL & ",J4503"
                            strSQL = strSQL & ",J4504"
                            strSQL = strSQL & ",J4505"
                            strSQL = strSQL & ",J4508"
                            strSQL = strSQL & ",J4509"
                            strSQL = strSQL & ",SEL"
                            strSQL = strSQL & ",CDATE"
                            strSQL = strSQL & ") Values  ("
                            ' Each value is built from the same expression as its UPDATE
                            ' counterpart, so a row produced by the insert matches one produced by
                            ' the update.
                            strSQL = strSQL & " '" & dNENDOw & "'"
                            strSQL = strSQL & ", null"
                            strSQL = strSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            strSQL = strSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            strSQL = strSQL & "," & "00"
                            strSQL = strSQL & ", '" & SqlText(g区分) & "'"
                            strSQL = strSQL & ",'" & SqlText(t計画策定年月日) & "'"
                            strSQL = strSQL & "," & Val(JISYFDW2(78, i)) / 100000000
                            strSQL = strSQL & "," & Val(iHokensyaArr(10))
                            strSQL = strSQL & "," & Val(iHokensyaArr(11))
                            strSQL = strSQL & "," & Val(iHokensyaArr(12))
                            strSQL = strSQL & "," & Val(iHokensyaArr(13))
                            strSQL = strSQL & "," & Val(iHokensyaArr(14))
                            strSQL = strSQL & "," & Val(iHokensyaArr(15))
                            strSQL = strSQL & "," & Val(iHokensyaArr(16))
                            strSQL = strSQL & "," & Val(iHokensyaArr(17))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(10))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(11))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(12))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(13))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(14))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(15))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(16))
                            strSQL = strSQL & "," & Val(iHokensya2Arr(17))
                            strSQL = strSQL & "," & Val(cHokensyaArr(9))
                            strSQL = strSQL & "," & Val(cHokensyaArr(10))
                            strSQL = strSQL & "," & Val(cHokensyaArr(11))
                            strSQL = strSQL & "," & Val(cHokensyaArr(12))
                            strSQL = strSQL & "," & Val(cHokensyaArr(13))
                            strSQL = strSQL & "," & Val(cHokensyaArr(14))
                            strSQL = strSQL & "," & Val(cHokensyaArr(15))
                            strSQL = strSQL & "," & Val(mHokensyaArr(9))
                            strSQL = strSQL & "," & Val(mHokensyaArr(10))
                            strSQL = strSQL & "," & Val(mHokensyaArr(11))
                            strSQL = strSQL & "," & Val(mHokensyaArr(12))
                            strSQL = strSQL & "," & Val(mHokensyaArr(13))
                            strSQL = strSQL & "," & Val(mHokensyaArr(14))
                            strSQL = strSQL & "," & Val(mHokensyaArr(15))
                            strSQL = strSQL & "," & "0"
                            ' The insert also stamps today's date, matching the UPDATE, so CDATE
                            ' records the last write either way.
                            strSQL = strSQL & ", '" & Date.Today & "'"
                            strSQL = strSQL & ")"
                            iRet = dbj.ExecuteSql5(strSQL)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The method name and category are prefixed to the message, and the original exception
            ' is kept as the inner exception for its stack trace.
            Throw New Exception("DJIY070211F15(" & g区分 & ") " & ex.Message, ex)
        End Try
        ' This is reached only after the loop completes. True is returned even when no column
        ' qualified and nothing was written.
        DJIY070211F15 = True
    End Function

End Class
