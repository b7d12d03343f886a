' Reads yearly records for one prefecture code, and optionally one insurer code, from JISY08F121
' and appends each one as a row of fixed-position fields to the shared JISYFDW array, moving the
' shared OUTCNT counter forward. A single query self-joins the table twelve times to fetch the
' input flags of twelve DIV codes next to each DIV 01 row, and the read loop packs those flags
' into one field. Rows are only appended, so the value OUTCNT holds on entry decides where the
' first new row lands. Option Strict Off lets reader values be assigned to String and Date without
' explicit conversion.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '----------------------------------------------------------------------
    '   抽出配列数定数(抽出しているデータ)
    '----------------------------------------------------------------------
    Const JPMAX As Integer = 200

    '----------------------------------------------------------------------
    '   役所登録データ
    '----------------------------------------------------------------------
    Public Function DJOY07011F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '開始・終了複数年度版
        Dim OdbcDr1 As OdbcDataReader = Nothing
        Dim SqlS As String = ""

        ' Each output row is a DIV 01 row of tb1, and W01 to W12 add the input flag of twelve
        ' further DIV rows for the same year, prefecture and insurer. The LEFT JOINs keep the row
        ' when a DIV row is missing, and that flag then comes back as NULL.
        SqlS = "SELECT "
        SqlS &= " tb1.NENDO      AS tb1_NENDO"
        SqlS &= ",tb1.TCD        AS tb1_TCD"
        SqlS &= ",tb1.HCD        AS tb1_HCD"
        SqlS &= ",W01.入力フラグ AS W01F"
        SqlS &= ",W02.入力フラグ AS W02F"
        SqlS &= ",W03.入力フラグ AS W03F"
        SqlS &= ",W04.入力フラグ AS W04F"
        SqlS &= ",W05.入力フラグ AS W05F"
        SqlS &= ",W06.入力フラグ AS W06F"
        SqlS &= ",W07.入力フラグ AS W07F"
        SqlS &= ",W08.入力フラグ AS W08F"
        SqlS &= ",W09.入力フラグ AS W09F"
        SqlS &= ",W10.入力フラグ AS W10F"
        SqlS &= ",W11.入力フラグ AS W11F"
        SqlS &= ",W12.入力フラグ AS W12F"
        SqlS &= " FROM JISY08F121 As tb1 "
        SqlS &= " LEFT JOIN JISY08F121 AS W01"
        ' The DIV set depends on the insurer code. HCD 150 falls in 1–299, so W01 joins DIV 13 and
        ' the set is 13,14,15,28,29,30,43,44,45,58,59,60. HCD 500 joins DIV 7 and uses the set 6
        ' lower, 7,8,9,22,23,24,37,38,39,52,53,54.
        SqlS &= "  ON(W01.NENDO=tb1.NENDO AND W01.TCD=tb1.TCD AND W01.HCD=tb1.HCD AND W01.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 13 ELSE 7 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W02"
        SqlS &= "  ON(W02.NENDO=tb1.NENDO AND W02.TCD=tb1.TCD AND W02.HCD=tb1.HCD AND W02.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 14 ELSE 8 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W03"
        SqlS &= "  ON(W03.NENDO=tb1.NENDO AND W03.TCD=tb1.TCD AND W03.HCD=tb1.HCD AND W03.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 15 ELSE 9 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W04"
        SqlS &= "  ON(W04.NENDO=tb1.NENDO AND W04.TCD=tb1.TCD AND W04.HCD=tb1.HCD AND W04.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 28 ELSE 22 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W05"
        SqlS &= "  ON(W05.NENDO=tb1.NENDO AND W05.TCD=tb1.TCD AND W05.HCD=tb1.HCD AND W05.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 29 ELSE 23 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W06"
        SqlS &= "  ON(W06.NENDO=tb1.NENDO AND W06.TCD=tb1.TCD AND W06.HCD=tb1.HCD AND W06.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 30 ELSE 24 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W07"
        SqlS &= "  ON(W07.NENDO=tb1.NENDO AND W07.TCD=tb1.TCD AND W07.HCD=tb1.HCD AND W07.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 43 ELSE 37 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W08"
        SqlS &= "  ON(W08.NENDO=tb1.NENDO AND W08.TCD=tb1.TCD AND W08.HCD=tb1.HCD AND W08.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 44 ELSE 38 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W09"
        SqlS &= "  ON(W09.NENDO=tb1.NENDO AND W09.TCD=tb1.TCD AND W09.HCD=tb1.HCD AND W09.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 45 ELSE 39 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W10"
        SqlS &= "  ON(W10.NENDO=tb1.NENDO AND W10.TCD=tb1.TCD AND W10.HCD=tb1.HCD AND W10.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 58 ELSE 52 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W11"
        SqlS &= "  ON(W11.NENDO=tb1.NENDO AND W11.TCD=tb1.TCD AND W11.HCD=tb1.HCD AND W11.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 59 ELSE 53 END))"
        SqlS &= " LEFT JOIN JISY08F121 AS W12"
        SqlS &= "  ON(W12.NENDO=tb1.NENDO AND W12.TCD=tb1.TCD AND W12.HCD=tb1.HCD AND W12.DIV=(CASE tb1.HCD BETWEEN 1 AND 299 WHEN TRUE THEN 60 ELSE 54 END))"
        ' An empty insurer code covers every insurer of the prefecture. Years are quoted with
        ' apostrophes doubled, and the codes pass through Val, so a non-numeric or empty code
        ' becomes 0. In both branches an insurer must exist in 保険者マスタ and have J_FPD=1 in 報告マスタ,
        ' and codes 901–914 are excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlS = SqlS & " WHERE tb1.NENDO BETWEEN '" & Replace(g開始年度, "'", "''") & "' AND '" & Replace(g終了年度, "'", "''") & "' AND tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " AND  tb1.DIV=01 AND EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD=tb1.HCD AND TCD=tb1.TCD)  AND (SELECT J_FPD FROM 報告マスタ WHERE TCD=tb1.TCD AND HCD=tb1.HCD)=1  AND (tb1.HCD<>'901' AND tb1.HCD<>'902' AND tb1.HCD<>'903' AND tb1.HCD<>'904' AND tb1.HCD<>'905' AND tb1.HCD<>'906' AND tb1.HCD<>'907' AND tb1.HCD<>'908' AND tb1.HCD<>'909' AND tb1.HCD<>'910' AND tb1.HCD<>'911' AND tb1.HCD<>'912' AND tb1.HCD<>'913' AND tb1.HCD<>'914')"
        Else
            SqlS = SqlS & " WHERE tb1.NENDO BETWEEN '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' AND tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " AND tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " AND  tb1.DIV=01 AND EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  AND (SELECT J_FPD FROM 報告マスタ WHERE TCD=tb1.TCD AND HCD=tb1.HCD)=1  AND (tb1.HCD<>'901' AND tb1.HCD<>'902' AND tb1.HCD<>'903' AND tb1.HCD<>'904' AND tb1.HCD<>'905' AND tb1.HCD<>'906' AND tb1.HCD<>'907' AND tb1.HCD<>'908' AND tb1.HCD<>'909' AND tb1.HCD<>'910' AND tb1.HCD<>'911' AND tb1.HCD<>'912' AND tb1.HCD<>'913' AND tb1.HCD<>'914')"
        End If

        ' Grouping on every selected column merges identical result rows, so each combination of
        ' year, prefecture, insurer and flags is written only once.
        SqlS = SqlS & "group by tb1_NENDO,tb1_TCD,tb1_HCD,W01F,W02F,W03F,W04F,W05F,W06F,W07F,W08F,W09F,W10F,W11F,W12F"

        ' The function either reaches True at the end or leaves through the rethrown exception.
        DJOY07011F13 = False
        Try
            OdbcDr1 = dbj.ExecuteSql2(SqlS)

            ' An empty result adds no rows and leaves OUTCNT unchanged.
            If OdbcDr1.HasRows Then
                While OdbcDr1.Read

                    '取得データ
                    Dim y対象年度 As Date = OdbcDr1("tb1_NENDO")

                    Dim WS(12) As String
                    ' Each flag starts as "0", so a DIV row that is missing (a NULL join) counts
                    ' as "0" in the packed field.
                    For i As Integer = 0 To 11
                        WS(i) = "0"
                    Next
                    If Not IsDBNull(OdbcDr1("W01F")) Then
                        WS(0) = OdbcDr1("W01F")
                    End If
                    If Not IsDBNull(OdbcDr1("W02F")) Then
                        WS(1) = OdbcDr1("W02F")
                    End If
                    If Not IsDBNull(OdbcDr1("W03F")) Then
                        WS(2) = OdbcDr1("W03F")
                    End If
                    If Not IsDBNull(OdbcDr1("W04F")) Then
                        WS(3) = OdbcDr1("W04F")
                    End If
                    If Not IsDBNull(OdbcDr1("W05F")) Then
                        WS(4) = OdbcDr1("W05F")
                    End If
                    If Not IsDBNull(OdbcDr1("W06F")) Then
                        WS(5) = OdbcDr1("W06F")
                    End If
                    If Not IsDBNull(OdbcDr1("W07F")) Then
                        WS(6) = OdbcDr1("W07F")
                    End If
                    If Not IsDBNull(OdbcDr1("W08F")) Then
                        WS(7) = OdbcDr1("W08F")
                    End If
                    If Not IsDBNull(OdbcDr1("W09F")) Then
                        WS(8) = OdbcDr1("W09F")
                    End If
                    If Not IsDBNull(OdbcDr1("W10F")) Then
                        WS(9) = OdbcDr1("W10F")
                    End If
                    If Not IsDBNull(OdbcDr1("W11F")) Then
                        WS(10) = OdbcDr1("W11F")
                    End If
                    If Not IsDBNull(OdbcDr1("W12F")) Then
                        WS(11) = OdbcDr1("W12F")
                    End If

                    ' ReDim Preserve may only grow the last dimension, so rows are indexed by the
                    ' second index and field positions by the first, which runs from 0 to JPMAX.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(JPMAX, OUTCNT)

                    'REM 2016/02/11 年度→西暦(下２桁)
                    JISYFDW(0, OUTCNT) = DateTime.Parse(OdbcDr1("tb1_NENDO")).ToString("yy")
                    ' TCD 5 becomes "05" and HCD 7 becomes "007", which gives these fields a fixed
                    ' width.
                    JISYFDW(1, OUTCNT) = Val(OdbcDr1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(OdbcDr1("tb1_HCD")).ToString("000")

                    ' Field 3 is always the literal "13". Field 4 is the run date as six digits,
                    ' year-month-day, not a value from the record.
                    JISYFDW(3, OUTCNT) = "13"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    ' The division is looked up by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcDr1("tb1_HCD") & " and TCD=" & OdbcDr1("tb1_TCD"))).ToString("0")

                    ' Field 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Field 77 starts as Nothing after the ReDim and is concatenated as an empty
                    ' string, so with one-character flags it ends up twelve characters in W01–W12
                    ' order. For example, only W01 = "1" gives "100000000000". Element 12 of WS is
                    ' never used.
                    For i As Integer = 0 To 11
                        JISYFDW(77, OUTCNT) &= WS(i)
                    Next

                End While
            End If
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY07011F13 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike, which also covers a failure
            ' in the middle of reading.
            If OdbcDr1 IsNot Nothing Then OdbcDr1.Dispose()
        End Try

        DJOY07011F13 = True

    End Function
End Class
