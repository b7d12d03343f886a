' Builds one fixed-position output row in the shared JISYFDW array for each fiscal year,
' prefecture and insurer within the requested range. It also advances the shared counter OUTCNT
' for each row. Each row holds twelve input flags taken from JISY09F11 records with twelve
' different DIV values. The rows are limited to insurers that are registered and have J_FPD set to
' 1. Rows are appended after whatever OUTCNT already counts, so earlier calls' rows are kept and
' later calls continue after them.
Partial Public Class FPDCLASSjH30

    Function DJOY0801F09(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        '----- JISY09f --------
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"

        ' Each W column is the input flag of the same year, prefecture and insurer under one DIV
        ' value, in the order 7, 8, 9, 22, 23, 24, 37, 38, 39, 52, 53, 54.
        SQL += ",W01.入力フラグ AS W01F"
        SQL += ",W02.入力フラグ AS W02F"
        SQL += ",W03.入力フラグ AS W03F"
        SQL += ",W04.入力フラグ AS W04F"
        SQL += ",W05.入力フラグ AS W05F"
        SQL += ",W06.入力フラグ AS W06F"
        SQL += ",W07.入力フラグ AS W07F"
        SQL += ",W08.入力フラグ AS W08F"
        SQL += ",W09.入力フラグ AS W09F"
        SQL += ",W10.入力フラグ AS W10F"
        SQL += ",W11.入力フラグ AS W11F"
        SQL += ",W12.入力フラグ AS W12F"

        ' The base row must be the DIV=53 record, set in the WHERE clause. The twelve LEFT JOINs
        ' keep that row even when some DIV records are missing, and those columns then come back
        ' NULL.
        SQL += " from JISY09F11 As tb1 "
        SQL += " LEFT JOIN JISY09F11 AS W01"
        SQL += "  ON(W01.NENDO=tb1.NENDO AND W01.TCD=tb1.TCD AND W01.HCD=tb1.HCD AND W01.DIV=7)"
        SQL += " LEFT JOIN JISY09F11 AS W02"
        SQL += "  ON(W02.NENDO=tb1.NENDO AND W02.TCD=tb1.TCD AND W02.HCD=tb1.HCD AND W02.DIV=8)"
        SQL += " LEFT JOIN JISY09F11 AS W03"
        SQL += "  ON(W03.NENDO=tb1.NENDO AND W03.TCD=tb1.TCD AND W03.HCD=tb1.HCD AND W03.DIV=9)"
        SQL += " LEFT JOIN JISY09F11 AS W04"
        SQL += "  ON(W04.NENDO=tb1.NENDO AND W04.TCD=tb1.TCD AND W04.HCD=tb1.HCD AND W04.DIV=22)"
        SQL += " LEFT JOIN JISY09F11 AS W05"
        SQL += "  ON(W05.NENDO=tb1.NENDO AND W05.TCD=tb1.TCD AND W05.HCD=tb1.HCD AND W05.DIV=23)"
        SQL += " LEFT JOIN JISY09F11 AS W06"
        SQL += "  ON(W06.NENDO=tb1.NENDO AND W06.TCD=tb1.TCD AND W06.HCD=tb1.HCD AND W06.DIV=24)"
        SQL += " LEFT JOIN JISY09F11 AS W07"
        SQL += "  ON(W07.NENDO=tb1.NENDO AND W07.TCD=tb1.TCD AND W07.HCD=tb1.HCD AND W07.DIV=37)"
        SQL += " LEFT JOIN JISY09F11 AS W08"
        SQL += "  ON(W08.NENDO=tb1.NENDO AND W08.TCD=tb1.TCD AND W08.HCD=tb1.HCD AND W08.DIV=38)"
        SQL += " LEFT JOIN JISY09F11 AS W09"
        SQL += "  ON(W09.NENDO=tb1.NENDO AND W09.TCD=tb1.TCD AND W09.HCD=tb1.HCD AND W09.DIV=39)"
        SQL += " LEFT JOIN JISY09F11 AS W10"
        SQL += "  ON(W10.NENDO=tb1.NENDO AND W10.TCD=tb1.TCD AND W10.HCD=tb1.HCD AND W10.DIV=52)"
        SQL += " LEFT JOIN JISY09F11 AS W11"
        SQL += "  ON(W11.NENDO=tb1.NENDO AND W11.TCD=tb1.TCD AND W11.HCD=tb1.HCD AND W11.DIV=53)"
        SQL += " LEFT JOIN JISY09F11 AS W12"
        SQL += "  ON(W12.NENDO=tb1.NENDO AND W12.TCD=tb1.TCD AND W12.HCD=tb1.HCD AND W12.DIV=54)"

        ' An empty insurer number selects every insurer of the prefecture. Otherwise only that
        ' insurer is selected.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled for the SQL literal. Prefecture and insurer go
            ' through Val, so non-numeric text becomes 0 and matches nothing.
            SQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
               "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
               " and   tb1.DIV=53" & _
             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
               "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
               "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " & _
               " and   tb1.DIV=53" & _
             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Grouping on every selected column collapses identical joined rows into one output row.
        SQL += "group by tb1_NENDO,tb1_TCD,tb1_HCD,W01F,W02F,W03F,W04F,W05F,W06F,W07F,W08F,W09F,W10F,W11F,W12F"

        ' A failure is rethrown below rather than returned as False, so callers see True or an
        ' exception.
        DJOY0801F09 = False

        Try
            RS = dbj.ExecuteSql2(SQL)

            If RS.HasRows Then
                ' Reads until Read returns False, giving one pass per grouped row.
                Do Until RS.Read <> True

                    Dim tb1_NENDO As Date = RS("tb1_NENDO")
                    Dim W01F(12) As String
                    ' Flags default to "0", so a missing DIV record (NULL from the LEFT JOIN)
                    ' still fills its position.
                    For i = 0 To 11
                        W01F(i) = "0"
                    Next

                    ' IsDBNull returns False, which equals 0, when the column has a value, so only
                    ' non-null flags overwrite the default.
                    If IsDBNull(RS("W01F")) = 0 Then
                        W01F(0) = RS("W01F")
                    End If
                    If IsDBNull(RS("W02F")) = 0 Then
                        W01F(1) = RS("W02F")
                    End If
                    If IsDBNull(RS("W03F")) = 0 Then
                        W01F(2) = RS("W03F")
                    End If
                    If IsDBNull(RS("W04F")) = 0 Then
                        W01F(3) = RS("W04F")
                    End If
                    If IsDBNull(RS("W05F")) = 0 Then
                        W01F(4) = RS("W05F")
                    End If
                    If IsDBNull(RS("W06F")) = 0 Then
                        W01F(5) = RS("W06F")
                    End If
                    If IsDBNull(RS("W07F")) = 0 Then
                        W01F(6) = RS("W07F")
                    End If
                    If IsDBNull(RS("W08F")) = 0 Then
                        W01F(7) = RS("W08F")
                    End If
                    If IsDBNull(RS("W09F")) = 0 Then
                        W01F(8) = RS("W09F")
                    End If
                    If IsDBNull(RS("W10F")) = 0 Then
                        W01F(9) = RS("W10F")
                    End If
                    If IsDBNull(RS("W11F")) = 0 Then
                        W01F(10) = RS("W11F")
                    End If
                    If IsDBNull(RS("W12F")) = 0 Then
                        W01F(11) = RS("W12F")
                    End If


                    OUTCNT = OUTCNT + 1
                    ' The row index is raised before ReDim Preserve, so the new row goes at the
                    ' new OUTCNT. Preserve can only grow the last dimension, so every row keeps
                    ' 201 field slots.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' A year date such as 2019-04-01 becomes "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy")                      '年度
                    ' Prefecture 7 becomes "07", and insurer 12 on the next line becomes "012".
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")          '都道府県コード
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")        '保険者番号
                    JISYFDW(3, OUTCNT) = "09"      'カテゴリコード
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")     '報告作成日
                    ' The insurer master's DIV value for this insurer and prefecture, rendered
                    ' with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")        '出荷予定フラグ
                    ' Field 6 holds 84 spaces of filler.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)       'ダミー 


                    ' Field 77 starts empty, and VB's & treats Nothing as "". The twelve flags are
                    ' joined in DIV order, for example "100000000001" when only DIV 7 and 54 are
                    ' "1".
                    For i = 0 To 11
                        JISYFDW(77, OUTCNT) = JISYFDW(77, OUTCNT) & W01F(i)
                    Next

                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed so the caller can tell which query failed, and the
            ' original exception is kept as the inner one.
            Throw New Exception("DJOY0801F09 " & ex.Message, ex)
        Finally
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        DJOY0801F09 = True

    End Function

End Class
