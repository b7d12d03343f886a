' Exports yearly result counts from JISK042B into a fixed-width text file, one record per matching
' row. DJOK0405B builds an SQL query from a year range, a prefecture code and an optional insurer
' code, runs it through dbj, and for each row looks up extra insurer values with Refer and Refer2
' before writing the line. Two class members are shared with the rest of the class: OUTCNT, reset
' at the start of each call to count that call's records, and JISCNT, which accumulates those
' counts across calls. Any existing file at the given path is overwritten.
Partial Public Class FPDCLASSjH30


    '****************************
    '* 実績データファイル作成   *
    '****************************
    Public Function DJOK0405B(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim DAB As System.Data.Odbc.OdbcDataReader = Nothing
        Dim writer As System.IO.StreamWriter = Nothing

        Dim SOURCE As String = ""
        Dim RecDATA As String = ""

        '実績
        SOURCE = "select "
        SOURCE = SOURCE & " tb1.NENDO as tb1_NENDO"
        SOURCE = SOURCE & ",tb1.TCD as tb1_TCD"
        SOURCE = SOURCE & ",tb1.HCD as tb1_HCD"
        SOURCE = SOURCE & ",tb1.J0011 as tb1_J0011"
        SOURCE = SOURCE & ",tb1.J0012 as tb1_J0012"
        SOURCE = SOURCE & ",tb1.J0031 as tb1_J0031"
        SOURCE = SOURCE & ",tb1.J0032 as tb1_J0032"
        SOURCE = SOURCE & ",tb1.J0051 as tb1_J0051"
        SOURCE = SOURCE & ",tb1.J0052 as tb1_J0052"
        SOURCE = SOURCE & ",tb1.J0061 as tb1_J0061"
        SOURCE = SOURCE & ",tb1.J0062 as tb1_J0062"
        SOURCE = SOURCE & ",tb1.J0071 as tb1_J0071"
        SOURCE = SOURCE & ",tb1.J0072 as tb1_J0072"
        SOURCE = SOURCE & ",tb1.J0091 as tb1_J0091"
        SOURCE = SOURCE & ",tb1.J0092 as tb1_J0092"
        SOURCE = SOURCE & ",tb1.J0111 as tb1_J0111"
        SOURCE = SOURCE & ",tb1.J0112 as tb1_J0112"
        SOURCE = SOURCE & ",tb1.J0121 as tb1_J0121"
        SOURCE = SOURCE & ",tb1.J0122 as tb1_J0122"
        SOURCE = SOURCE & " from JISK042B as tb1 "
        ' With no insurer code, every qualifying insurer of the prefecture is exported; otherwise
        ' only that one. Both branches keep only insurers present in 保険者マスタ whose 報告マスタ J_FPD is
        ' 1, and drop HCD 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SOURCE &= " where "
            ' Single quotes are doubled so each year value stays inside its SQL literal; BETWEEN
            ' includes both ends of the range.
            SOURCE &= " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' "
            SOURCE &= "  and "
            ' Val turns the prefecture code into a number, so leading zeros drop ("01" becomes 1)
            ' and text that does not start with a digit becomes 0.
            SOURCE &= "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            SOURCE &= " and "
            SOURCE &= "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SOURCE &= " and "
            SOURCE &= "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and "
            SOURCE &= " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SOURCE &= " where "
            SOURCE &= " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' "
            SOURCE &= "  and "
            SOURCE &= "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            SOURCE &= "   and "
            ' The insurer code goes through Val the same way and is inserted unquoted.
            SOURCE &= "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            SOURCE &= " and "
            SOURCE &= "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SOURCE &= " and "
            SOURCE &= "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and "
            SOURCE &= " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            SOURCE &= " "
        End If
        ' Records come out sorted by prefecture, then insurer; rows of different years for the
        ' same insurer follow their database order.
        SOURCE &= " ORDER BY TCD ASC , HCD ASC "
        ' The result stays False only until the end; a failure surfaces as the rethrown exception,
        ' not as a False return.
        DJOK0405B = False
        Try

            ' Code page 932 is Shift_JIS; every character written here is single-byte, so the
            ' character widths below are also byte widths.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            writer = New System.IO.StreamWriter(gPATH, False, enc)

            ' Reset per call so the check in Finally reflects only this call's records.
            OUTCNT = 0

            DAB = dbj.ExecuteSql2(SOURCE)

            If DAB.HasRows = True Then
                ' Loops while Read returns True, one output line per row.
                Do Until DAB.Read <> True


                    Dim 年度 As Date = DAB("tb1_NENDO")
                    Dim 変換前ＨＣＤ As String
                    Dim 変換後ＨＣＤ As String
                    変換前ＨＣＤ = Refer("保険者マスタ", "OLDHCD", "HCD=" & DAB("tb1_HCD") & " and TCD=" & DAB("tb1_TCD"))
                    If 変換前ＨＣＤ = "0" Then
                        変換前ＨＣＤ = ""
                    End If
                    変換後ＨＣＤ = If(変換前ＨＣＤ <> "", 変換前ＨＣＤ, DAB("tb1_HCD"))


                    RecDATA = ""
                    ' Header of 16 characters when each code fits its width: two-digit year of
                    ' NENDO (2019 gives "19"), two-digit prefecture, three-digit insurer, fixed
                    ' status "01", today's date as yyMMdd and a one-digit division.
                    RecDATA = RecDATA & Date.Parse(DAB("tb1_NENDO")).ToString("yy")       '年度
                    RecDATA = RecDATA & Val(DAB("tb1_TCD")).ToString("00")           '都道府県コード
                    RecDATA = RecDATA & Val(変換後ＨＣＤ).ToString("000")       '保険者コード

                    RecDATA = RecDATA & "01"                                         '状況区分
                    RecDATA = RecDATA & Date.Today.ToString("yyMMdd")          '作成日付

                    ' Val makes a missing or non-numeric DIV print as "0".
                    RecDATA = RecDATA & Val(Refer2("保険者マスタ", "DIV", "HCD=" & DAB("tb1_HCD") & " and TCD=" & DAB("tb1_TCD"))).ToString("0")              '分会区分

                    ' 84 blanks bring the header part to 100 characters.
                    RecDATA = RecDATA & Space(84)                                    '空白

                    ' Each count takes 13 characters: a sign character, "0" for zero or positive
                    ' and "-" for negative, then the absolute value zero-padded to 12 digits. E.g.
                    ' 123 gives "0000000000123" and -5 gives "-000000000005". The 16 counts fill
                    ' 208 characters.
                    RecDATA = RecDATA & If(DAB("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0011"))).ToString("000000000000"))  '実績_1_月末会員数
                    RecDATA = RecDATA & If(DAB("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0012"))).ToString("000000000000"))  '実績_1_月末任継会員数
                    RecDATA = RecDATA & If(DAB("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0031"))).ToString("000000000000"))  '実績_2_年度内被保険者数
                    RecDATA = RecDATA & If(DAB("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0032"))).ToString("000000000000"))  '実績_2_年度内任継被保険者数
                    RecDATA = RecDATA & If(DAB("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0051"))).ToString("000000000000"))  '実績_3_退職_年度内資格喪失被保険者数
                    RecDATA = RecDATA & If(DAB("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0052"))).ToString("000000000000"))  '実績_3_退職_年度内任継被保険者数
                    RecDATA = RecDATA & If(DAB("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0061"))).ToString("000000000000"))  '実績_4_一般_年度内資格喪失資格者
                    RecDATA = RecDATA & If(DAB("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0062"))).ToString("000000000000"))  '実績_4_一般_年度内任継資格者
                    RecDATA = RecDATA & If(DAB("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0071"))).ToString("000000000000"))  '実績_4_退職_年度内資格取得資格者
                    RecDATA = RecDATA & If(DAB("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0072"))).ToString("000000000000"))  '実績_4_退職_年度内任継資格者
                    RecDATA = RecDATA & If(DAB("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0091"))).ToString("000000000000"))  '実績_5A_一般_年度内資格取得資格者
                    RecDATA = RecDATA & If(DAB("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0092"))).ToString("000000000000"))  '実績_5A_一般_年度内任継資格者
                    RecDATA = RecDATA & If(DAB("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0111"))).ToString("000000000000"))  '実績_5B_一般_年度内資格繰入被扶養者数
                    RecDATA = RecDATA & If(DAB("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0112"))).ToString("000000000000"))  '実績_5B_一般_年度内任継繰入被扶養者数
                    RecDATA = RecDATA & If(DAB("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0121"))).ToString("000000000000"))  '実績_6_前期高齢者納付金等の納付対象となる被保険者数
                    RecDATA = RecDATA & If(DAB("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(DAB("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DAB("tb1_J0122"))).ToString("000000000000"))  '実績_6_前期高齢者納付金等の納付対象となる任継被保険者数

                    ' 716 blanks pad the record to 1024 characters (100 + 208 + 716) before the
                    ' CRLF terminator.
                    RecDATA = RecDATA & Space(716)
                    RecDATA = RecDATA & vbCrLf

                    writer.Write(RecDATA)
                    ' Counted only after the line is written, so OUTCNT equals the number of
                    ' records in the file.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing here flushes the file before the Finally check; the second Close there is
            ' accepted by StreamWriter.
            writer.Close()

        Catch ex As Exception
            ' Zeroing the count is what makes Finally delete the partial file and add nothing to
            ' JISCNT.
            OUTCNT = 0
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New System.Exception("DJOK0405B " & ex.Message, ex)
        Finally
            ' Runs even when an exception is thrown. A file with no records, or from a failed
            ' export, is deleted, so an empty export leaves no file. Otherwise this call's count
            ' is added to JISCNT, which keeps a running total across calls and is never reset here.
            If writer IsNot Nothing Then
                writer.Close()
            End If
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DAB IsNot Nothing Then
                DAB.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, including the case of zero rows.
        DJOK0405B = True

    End Function


End Class
