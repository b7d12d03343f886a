' Builds one SQL query over JISY08KF711 and turns each result row into one record in the shared
' two-dimensional array JISYFDW, advancing the shared counter OUTCNT. The query starts from rows
' with DIV=60 and the given KBN, year range and TCD. It keeps only insurers present in 保険者マスタ
' whose 報告マスタ J_FPD is 1, and drops HCD 901 to 914. Twelve self-joins collect the 入力フラグ of other
' DIV rows for the same key into one string. The caller reads JISYFDW and OUTCNT after the call;
' errors surface as a rethrown exception rather than a False result.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math


Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ chooses the scope: empty means every HCD under the TCD, otherwise a single HCD.
    ''' Both numeric codes are passed through Val, so only their leading digits reach the SQL; for
    ''' example "07" becomes 7 and "" becomes 0.
    ''' </summary>
    Public Function DJOY070112F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim KYDR As OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' Quotes are doubled so these values can sit inside single-quoted SQL literals.
        g開始年度 = Replace(g開始年度, "'", "''")
        g終了年度 = Replace(g終了年度, "'", "''")
        gKBN = Replace(gKBN, "'", "''")
        SQL = "Select "
        ' The columns get aliases because the GROUP BY at the end names these aliases, not the
        ' source columns.
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.HCD As tb1_HCD"
        SQL = SQL & ",W01.入力フラグ AS W01F"
        SQL = SQL & ",W02.入力フラグ AS W02F"
        SQL = SQL & ",W03.入力フラグ AS W03F"
        SQL = SQL & ",W04.入力フラグ AS W04F"
        SQL = SQL & ",W05.入力フラグ AS W05F"
        SQL = SQL & ",W06.入力フラグ AS W06F"
        SQL = SQL & ",W07.入力フラグ AS W07F"
        SQL = SQL & ",W08.入力フラグ AS W08F"
        SQL = SQL & ",W09.入力フラグ AS W09F"
        SQL = SQL & ",W10.入力フラグ AS W10F"
        SQL = SQL & ",W11.入力フラグ AS W11F"
        SQL = SQL & ",W12.入力フラグ AS W12F"
        SQL = SQL & " from JISY08KF711 As tb1 "
        ' Each alias W01 to W12 reads the same table for the same NENDO, TCD, HCD and KBN at one
        ' fixed DIV (7, 8, 9, 22, 23, 24, 37, 38, 39, 52, 53, 54, in that order). LEFT JOIN yields
        ' NULL for a missing DIV row instead of dropping the tb1 row.
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W01"
        SQL = SQL & "  ON(W01.NENDO=tb1.NENDO AND W01.TCD=tb1.TCD AND W01.HCD=tb1.HCD AND W01.KBN='" & gKBN & "' AND W01.DIV=7)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W02"
        SQL = SQL & "  ON(W02.NENDO=tb1.NENDO AND W02.TCD=tb1.TCD AND W02.HCD=tb1.HCD AND W02.KBN='" & gKBN & "' AND W02.DIV=8)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W03"
        SQL = SQL & "  ON(W03.NENDO=tb1.NENDO AND W03.TCD=tb1.TCD AND W03.HCD=tb1.HCD AND W03.KBN='" & gKBN & "' AND W03.DIV=9)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W04"
        SQL = SQL & "  ON(W04.NENDO=tb1.NENDO AND W04.TCD=tb1.TCD AND W04.HCD=tb1.HCD AND W04.KBN='" & gKBN & "' AND W04.DIV=22)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W05"
        SQL = SQL & "  ON(W05.NENDO=tb1.NENDO AND W05.TCD=tb1.TCD AND W05.HCD=tb1.HCD AND W05.KBN='" & gKBN & "' AND W05.DIV=23)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W06"
        SQL = SQL & "  ON(W06.NENDO=tb1.NENDO AND W06.TCD=tb1.TCD AND W06.HCD=tb1.HCD AND W06.KBN='" & gKBN & "' AND W06.DIV=24)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W07"
        SQL = SQL & "  ON(W07.NENDO=tb1.NENDO AND W07.TCD=tb1.TCD AND W07.HCD=tb1.HCD AND W07.KBN='" & gKBN & "' AND W07.DIV=37)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W08"
        SQL = SQL & "  ON(W08.NENDO=tb1.NENDO AND W08.TCD=tb1.TCD AND W08.HCD=tb1.HCD AND W08.KBN='" & gKBN & "' AND W08.DIV=38)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W09"
        SQL = SQL & "  ON(W09.NENDO=tb1.NENDO AND W09.TCD=tb1.TCD AND W09.HCD=tb1.HCD AND W09.KBN='" & gKBN & "' AND W09.DIV=39)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W10"
        SQL = SQL & "  ON(W10.NENDO=tb1.NENDO AND W10.TCD=tb1.TCD AND W10.HCD=tb1.HCD AND W10.KBN='" & gKBN & "' AND W10.DIV=52)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W11"
        SQL = SQL & "  ON(W11.NENDO=tb1.NENDO AND W11.TCD=tb1.TCD AND W11.HCD=tb1.HCD AND W11.KBN='" & gKBN & "' AND W11.DIV=53)"
        SQL = SQL & " LEFT JOIN JISY08KF711 AS W12"
        SQL = SQL & "  ON(W12.NENDO=tb1.NENDO AND W12.TCD=tb1.TCD AND W12.HCD=tb1.HCD AND W12.KBN='" & gKBN & "' AND W12.DIV=54)"
        ' The two branches differ only in the added tb1.HCD condition. NENDO is compared as a
        ' string range, so the two year bounds must share its format.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                & " and " _
                & "  tb1.DIV=60 " _
                & "and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.KBN='" & gKBN & "'"
        Else
            ' In this branch HCD is compared to a number, while the 901 to 914 exclusion still
            ' compares string literals.
            SQL = SQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                & "  and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & "   and " _
                & "  tb1.DIV=60 " _
                & "and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.KBN='" & gKBN & "'"
        End If

        ' Grouping on every selected alias makes identical NENDO/TCD/HCD/flag combinations produce
        ' a single output record.
        SQL = SQL & " group by tb1_NENDO,tb1_TCD,tb1_HCD,W01F,W02F,W03F,W04F,W05F,W06F,W07F,W08F,W09F,W10F,W11F,W12F"

        ' The catch block rethrows, so whenever this method returns normally, the value it returns
        ' is True.
        DJOY070112F13 = False

        Try
            KYDR = dbj.ExecuteSql2(SQL)
            If KYDR.HasRows Then
                While KYDR.Read

                    Dim NENDO As Date = KYDR("tb1_NENDO")

                    ' W00 holds the twelve flags in W01 to W12 order at indexes 0 to 11. Each
                    ' starts as "0", so a DIV row that is missing from the join contributes "0".
                    Dim W00() As String
                    ReDim W00(12)

                    Dim I As Integer
                    For I = 0 To 11
                        W00(I) = "0"
                    Next I

                    If Not IsDBNull(KYDR("W01F")) Then
                        W00(0) = KYDR("W01F")
                    End If
                    If Not IsDBNull(KYDR("W02F")) Then
                        W00(1) = KYDR("W02F")
                    End If
                    If Not IsDBNull(KYDR("W03F")) Then
                        W00(2) = KYDR("W03F")
                    End If
                    If Not IsDBNull(KYDR("W04F")) Then
                        W00(3) = KYDR("W04F")
                    End If
                    If Not IsDBNull(KYDR("W05F")) Then
                        W00(4) = KYDR("W05F")
                    End If
                    If Not IsDBNull(KYDR("W06F")) Then
                        W00(5) = KYDR("W06F")
                    End If
                    If Not IsDBNull(KYDR("W07F")) Then
                        W00(6) = KYDR("W07F")
                    End If
                    If Not IsDBNull(KYDR("W08F")) Then
                        W00(7) = KYDR("W08F")
                    End If
                    If Not IsDBNull(KYDR("W09F")) Then
                        W00(8) = KYDR("W09F")
                    End If
                    If Not IsDBNull(KYDR("W10F")) Then
                        W00(9) = KYDR("W10F")
                    End If
                    If Not IsDBNull(KYDR("W11F")) Then
                        W00(10) = KYDR("W11F")
                    End If
                    If Not IsDBNull(KYDR("W12F")) Then
                        W00(11) = KYDR("W12F")
                    End If

                    ' OUTCNT is raised before use, so the new record goes one column past the
                    ' previous last one. ReDim Preserve can resize only the last dimension, so the
                    ' record index is the second subscript and each record keeps slots 0 to 200.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Each field is fixed-width: a year in 2019 gives "19", TCD 7 gives "07", HCD
                    ' 12 gives "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(KYDR("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(KYDR("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(KYDR("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "13"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup matches on HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & KYDR("tb1_HCD") & " and TCD=" & KYDR("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with 84 blanks.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Slot 77 is Nothing in the newly added column, and & treats Nothing as an
                    ' empty string. For example, flags "1" at W01 and W04 and none elsewhere give
                    ' "100100000000".
                    For I = 0 To 11
                        JISYFDW(77, OUTCNT) = JISYFDW(77, OUTCNT) & W00(I)
                    Next I
                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY070112F13 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether reading finished or failed, and also when the query
            ' returned no rows.
            If KYDR IsNot Nothing Then
                KYDR.Dispose()
            End If

        End Try

        ' This line is reached only when no exception occurred, including when the query matched
        ' nothing and no records were added.
        DJOY070112F13 = True
    End Function

End Class
