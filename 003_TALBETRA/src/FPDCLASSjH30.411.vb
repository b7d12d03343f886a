' Builds one record per matching row for the "main diagnosis" section of a monthly business report
' and appends it to the shared two-dimensional array JISYFDW, with OUTCNT counting the records
' written so far. DJOY070111F13 cleans its inputs, builds a single SQL statement and reads the
' results through dbj.ExecuteSql2. For each row it collects twelve input flags from self-joins of
' JISY08KF711 and writes a fixed set of items into a new column of JISYFDW. NumericLiteral checks
' that code values contain only digits before they are placed into the SQL text without quotes.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '[事業月報]主診断名
    '***************************************
    '　事業月報（H30年10月版)
    '　04 主診断名
    '***************************************
    Public Function DJOY070111F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim SqlTxt As String = ""

        ' Quotes are doubled so that these values can sit inside single-quoted SQL literals.
        g開始年度 = Replace(g開始年度, "'", "''")
        g終了年度 = Replace(g終了年度, "'", "''")
        gKBN = Replace(gKBN, "'", "''")
        ' The prefecture code is placed into the SQL unquoted, so it must be checked as digits
        ' only.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = NumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' An empty insurer number selects every insurer in the prefecture, so it is checked only
        ' when given. NumericLiteral would throw on an empty value.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" Then
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = NumericLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        End If

        SqlTxt = "Select "
        SqlTxt &= " tb1.NENDO As tb1_NENDO"
        SqlTxt &= ",tb1.TCD As tb1_TCD"
        SqlTxt &= ",tb1.HCD As tb1_HCD"
        ' W01F to W12F each come from a separate LEFT JOIN on the same table with a different DIV
        ' value. A missing row gives NULL rather than dropping the base row.
        SqlTxt &= ",W01.入力フラグ AS W01F"
        SqlTxt &= ",W02.入力フラグ AS W02F"
        SqlTxt &= ",W03.入力フラグ AS W03F"
        SqlTxt &= ",W04.入力フラグ AS W04F"
        SqlTxt &= ",W05.入力フラグ AS W05F"
        SqlTxt &= ",W06.入力フラグ AS W06F"
        SqlTxt &= ",W07.入力フラグ AS W07F"
        SqlTxt &= ",W08.入力フラグ AS W08F"
        SqlTxt &= ",W09.入力フラグ AS W09F"
        SqlTxt &= ",W10.入力フラグ AS W10F"
        SqlTxt &= ",W11.入力フラグ AS W11F"
        SqlTxt &= ",W12.入力フラグ AS W12F"

        SqlTxt &= " from JISY08KF711 As tb1 "
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W01"
        SqlTxt &= "  ON(W01.NENDO=tb1.NENDO AND W01.TCD=tb1.TCD AND W01.HCD=tb1.HCD AND W01.KBN='" & gKBN & "' AND W01.DIV=7)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W02"
        SqlTxt &= "  ON(W02.NENDO=tb1.NENDO AND W02.TCD=tb1.TCD AND W02.HCD=tb1.HCD AND W02.KBN='" & gKBN & "' AND W02.DIV=8)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W03"
        SqlTxt &= "  ON(W03.NENDO=tb1.NENDO AND W03.TCD=tb1.TCD AND W03.HCD=tb1.HCD AND W03.KBN='" & gKBN & "' AND W03.DIV=9)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W04"
        SqlTxt &= "  ON(W04.NENDO=tb1.NENDO AND W04.TCD=tb1.TCD AND W04.HCD=tb1.HCD AND W04.KBN='" & gKBN & "' AND W04.DIV=22)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W05"
        SqlTxt &= "  ON(W05.NENDO=tb1.NENDO AND W05.TCD=tb1.TCD AND W05.HCD=tb1.HCD AND W05.KBN='" & gKBN & "' AND W05.DIV=23)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W06"
        SqlTxt &= "  ON(W06.NENDO=tb1.NENDO AND W06.TCD=tb1.TCD AND W06.HCD=tb1.HCD AND W06.KBN='" & gKBN & "' AND W06.DIV=24)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W07"
        SqlTxt &= "  ON(W07.NENDO=tb1.NENDO AND W07.TCD=tb1.TCD AND W07.HCD=tb1.HCD AND W07.KBN='" & gKBN & "' AND W07.DIV=37)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W08"
        SqlTxt &= "  ON(W08.NENDO=tb1.NENDO AND W08.TCD=tb1.TCD AND W08.HCD=tb1.HCD AND W08.KBN='" & gKBN & "' AND W08.DIV=38)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W09"
        SqlTxt &= "  ON(W09.NENDO=tb1.NENDO AND W09.TCD=tb1.TCD AND W09.HCD=tb1.HCD AND W09.KBN='" & gKBN & "' AND W09.DIV=39)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W10"
        SqlTxt &= "  ON(W10.NENDO=tb1.NENDO AND W10.TCD=tb1.TCD AND W10.HCD=tb1.HCD AND W10.KBN='" & gKBN & "' AND W10.DIV=52)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W11"
        SqlTxt &= "  ON(W11.NENDO=tb1.NENDO AND W11.TCD=tb1.TCD AND W11.HCD=tb1.HCD AND W11.KBN='" & gKBN & "' AND W11.DIV=53)"
        SqlTxt &= " LEFT JOIN JISY08KF711 AS W12"
        SqlTxt &= "  ON(W12.NENDO=tb1.NENDO AND W12.TCD=tb1.TCD AND W12.HCD=tb1.HCD AND W12.KBN='" & gKBN & "' AND W12.DIV=54)"
        ' The two branches differ only in the added tb1.HCD condition. Both keep base rows with
        ' DIV=60 whose insurer exists in the insurer master and has J_FPD=1 in the report master,
        ' and both exclude HCDs 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlTxt &= " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
        "  and " &
        "  tb1.DIV=60" &
        " and " &
        "  EXISTS(SELECT HCD FROM 保険者マスタ" &
        " WHERE HCD = " &
        " tb1.HCD" &
        " and TCD=tb1.TCD) " &
        " and " &
        "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
        " and " &
        "  HCD=tb1.HCD)=1 and " &
        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
        "  and " &
        "  tb1.KBN='" & gKBN & "'"
        Else
            SqlTxt &= " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and " &
                        "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
        "  and " &
        "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
        "  and " &
        "  tb1.DIV=60" &
        " and " &
        "  EXISTS(SELECT HCD FROM 保険者マスタ" &
        " WHERE HCD = " &
        " tb1.HCD" &
        " and TCD=tb1.TCD) " &
        " and " &
        "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
        " and " &
        "  HCD=tb1.HCD)=1 and " &
        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                        "  and " &
                        "  tb1.KBN='" & gKBN & "'"
        End If
        ' Rows with identical key and flag values collapse to one. For the same year, prefecture
        ' and insurer, different flag combinations would still give separate rows.
        SqlTxt = SqlTxt & " group by tb1_NENDO,tb1_TCD,tb1_HCD,W01F,W02F,W03F,W04F,W05F,W06F,W07F,W08F,W09F,W10F,W11F,W12F"
        ' The result stays False only if an exception escapes. The function returns True even when
        ' no rows match.
        DJOY070111F13 = False
        Try
            rs = dbj.ExecuteSql2(SqlTxt)
            If rs.HasRows Then
                ' Loops while Read returns True, so every row is processed once.
                Do Until rs.Read <> True
                    Dim w開始年月 As Date
                    Dim w入力フラグ(12) As String
                    Dim i As Integer

                    w開始年月 = rs("tb1_NENDO")
                    ' Each flag defaults to "0" and is replaced only when its joined row exists.
                    For i = 0 To 11
                        w入力フラグ(i) = "0"
                    Next i
                    If IsDBNull(rs("W01F")) = False Then
                        w入力フラグ(0) = rs("W01F")
                    End If
                    If IsDBNull(rs("W02F")) = False Then
                        w入力フラグ(1) = rs("W02F")
                    End If
                    If IsDBNull(rs("W03F")) = False Then
                        w入力フラグ(2) = rs("W03F")
                    End If
                    If IsDBNull(rs("W04F")) = False Then
                        w入力フラグ(3) = rs("W04F")
                    End If
                    If IsDBNull(rs("W05F")) = False Then
                        w入力フラグ(4) = rs("W05F")
                    End If
                    If IsDBNull(rs("W06F")) = False Then
                        w入力フラグ(5) = rs("W06F")
                    End If
                    If IsDBNull(rs("W07F")) = False Then
                        w入力フラグ(6) = rs("W07F")
                    End If
                    If IsDBNull(rs("W08F")) = False Then
                        w入力フラグ(7) = rs("W08F")
                    End If
                    If IsDBNull(rs("W09F")) = False Then
                        w入力フラグ(8) = rs("W09F")
                    End If
                    If IsDBNull(rs("W10F")) = False Then
                        w入力フラグ(9) = rs("W10F")
                    End If
                    If IsDBNull(rs("W11F")) = False Then
                        w入力フラグ(10) = rs("W11F")
                    End If
                    If IsDBNull(rs("W12F")) = False Then
                        w入力フラグ(11) = rs("W12F")
                    End If
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so each record is a column
                    ' of 201 items. OUTCNT is incremented first, so the new record lands in the
                    ' column after the previous total.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and reduced to a two-digit year, e.g. a 2018 date
                    ' gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Val drops the text form before padding, e.g. a TCD of 7 becomes "07" and an
                    ' HCD of 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "13" '共通化項目レコード識別
                    ' The record is stamped with today's date in the form yyMMdd, not the data's
                    ' year.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer's DIV is looked up again per row. Val turns a non-numeric result
                    ' into 0, and the value is formatted as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Item 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' The flags are appended in W01 to W12 order. Elements added by ReDim start as
                    ' Nothing, which & treats as empty, so item 77 holds only these twelve flags.
                    For i = 0 To 11
                        JISYFDW(77, OUTCNT) = JISYFDW(77, OUTCNT) & w入力フラグ(i)
                    Next i
                Loop
            End If
        Catch ex As Exception
            ' The exception is wrapped with the method name, and the original is kept as the inner
            ' exception.
            Throw New Exception("DJOY070111F13 " & ex.Message, ex)
        Finally
            ' Runs on both the success and the failure path, so the reader is released even when
            ' reading fails part way.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        DJOY070111F13 = True
    End Function

    ''' <summary>
    ''' Returns the trimmed value, e.g. " 13 " gives "13". It throws ArgumentException for an empty
    ''' value or any character outside 0 to 9, so "1a" or "-1" is rejected.
    ''' </summary>
    Private Shared Function NumericLiteral(ByVal value As String) As String
        Dim v As String = Trim(value)
        If v = "" Then Throw New ArgumentException("数値ではありません: " & value)
        For Each c As Char In v
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("数値ではありません: " & value)
        Next
        Return v
    End Function
End Class
