' Reads yearly care-benefit totals per insurer from the JISNC11A table and appends each matching
' row as one record to the shared two-dimensional array JISYFDW, advancing the shared counter
' OUTCNT. DJON0C016 builds a query from a year range, a prefecture code and an optional insurer
' code, and runs it through dbj.ExecuteSql2. For each row it fills a common header (year,
' prefecture, insurer, fixed code, creation date, insurance type, filler) and 23 signed amount
' fields. Rows are appended after whatever OUTCNT already counted, so several calls accumulate
' records in the same array.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

#Region " パラメタ・データ "

    ' 共通領域 ( 76 item)
    ' J6011 施設・居住系サービス給付費　計の単位数  12 3 
    ' J6012 施設・居住系サービス給付費　計の実日数  12 3 
    ' J6013 施設・居住系サービス給付費　計の金額  12 3 
    ' J6016 施設・居住系サービス給付費　計の請求金額  12 3 
    ' J6021 (再)施設・居住系サービス給付費　計の単位数  12 3 
    ' J6022 (再)施設・居住系サービス給付費　計の実日数  12 3 
    ' J6023 (再)施設・居住系サービス給付費　計の金額  12 3 
    ' J6026 (再)施設・居住系サービス給付費　計の請求金額  12 3 
    ' J6032 高額介護サービス費等給付額（市町村特別給付を除く）  12 3 
    ' J6033 (再)高額介護サービス費等給付額（市町村特別給付を除く）  12 3 
    ' J6036 高額介護サービス費等給付額（市町村特別給付）  12 3 
    ' J6061 療養給付費　計の単位数（短期入所療養介護）  12 3 
    ' J6062 療養給付費　計の実日数（短期入所療養介護）  12 3 
    ' J6063 療養給付費　計の金額（短期入所療養介護）  12 3 
    ' J6066 療養給付費　計の請求金額（短期入所療養介護）  12 3 
    ' J6081 療養給付費　計の単位数（介護老人保健施設）  12 3 
    ' J6082 療養給付費　計の実日数（介護老人保健施設）  12 3 
    ' J6083 療養給付費　計の金額（介護老人保健施設）  12 3 
    ' J6086 療養給付費　計の請求金額（介護老人保健施設）  12 3 
    ' J6091 療養給付費　計の単位数（介護療養施設サービス）  12 3 
    ' J6092 療養給付費　計の実日数（介護療養施設サービス）  12 3 
    ' J6093 療養給付費　計の金額（介護療養施設サービス）  12 3 
    ' J6096 療養給付費　計の請求金額（介護療養施設サービス）  12 3 

#End Region

#Region " 警告通知ファイル(主治医意見書未徴取） "
    ''' <summary>
    ''' The start and end years are compared as strings against NENDO. The prefecture and insurer
    ''' codes pass through Val, so a non-numeric code becomes 0. An empty insurer code selects every
    ''' eligible insurer of the prefecture.
    ''' </summary>
    Public Function DJON0C016(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'JISNC11Aより読込

        Dim dr_JISNC As OdbcDataReader = Nothing
        Dim sSQL As String = ""

        ' Columns are aliased with a tb1_ prefix, and the reader loop reads them only by those
        ' aliases, so renaming one here means renaming its lookup below too.
        sSQL = "Select "
        sSQL &= " tb1.NENDO As tb1_NENDO"
        sSQL &= ", tb1.TCD As tb1_TCD"
        sSQL &= ", tb1.HCD As tb1_HCD"
        sSQL &= ", tb1.J6011 As tb1_J6011"
        sSQL &= ", tb1.J6012 As tb1_J6012"
        sSQL &= ", tb1.J6013 As tb1_J6013"
        sSQL &= ", tb1.J6016 As tb1_J6016"
        sSQL &= ", tb1.J6021 As tb1_J6021"
        sSQL &= ", tb1.J6022 As tb1_J6022"
        sSQL &= ", tb1.J6023 As tb1_J6023"
        sSQL &= ", tb1.J6026 As tb1_J6026"
        sSQL &= ", tb1.J6032 As tb1_J6032"
        sSQL &= ", tb1.J6033 As tb1_J6033"
        sSQL &= ", tb1.J6036 As tb1_J6036"
        sSQL &= ", tb1.J6061 As tb1_J6061"
        sSQL &= ", tb1.J6062 As tb1_J6062"
        sSQL &= ", tb1.J6063 As tb1_J6063"
        sSQL &= ", tb1.J6066 As tb1_J6066"
        sSQL &= ", tb1.J6081 As tb1_J6081"
        sSQL &= ", tb1.J6082 As tb1_J6082"
        sSQL &= ", tb1.J6083 As tb1_J6083"
        sSQL &= ", tb1.J6086 As tb1_J6086"
        sSQL &= ", tb1.J6091 As tb1_J6091"
        sSQL &= ", tb1.J6092 As tb1_J6092"
        sSQL &= ", tb1.J6093 As tb1_J6093"
        sSQL &= ", tb1.J6096 As tb1_J6096"
        sSQL &= " from JISNC11A As tb1 "
        ' Both branches share these conditions: NENDO is within the inclusive range (single quotes
        ' are doubled so a quote stays inside the literal), TCD equals the numeric prefecture
        ' code, the insurer exists in 保険者マスタ for that prefecture, J_FPD is 1 in 報告マスタ, and HCD is
        ' not 0, 888 or 999. Codes go through Val(...).ToString(), so only a number reaches the
        ' SQL; for example " 07" becomes 7.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sSQL &= " where " _
             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
             & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
             & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
             & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
             & "  and   HCD=tb1.HCD)=1 and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' This branch adds HCD equal to the numeric insurer code. A code such as "abc" gives
            ' Val 0, which the HCD<>000 test then excludes, so no rows come back.
            sSQL &= " where " _
             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
             & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
             & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
             & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
             & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
             & "  and   HCD=tb1.HCD)=1 and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If

        ' The result only changes to True after the Try. An exception leaves through the rethrow,
        ' so callers see either True or an exception, never False.
        DJON0C016 = False

        Try
            dr_JISNC = dbj.ExecuteSql2(sSQL)
            ' With no rows nothing is appended, OUTCNT stays unchanged and the function still
            ' returns True.
            If dr_JISNC.HasRows Then
                While dr_JISNC.Read()

                    Dim w_Nendo As Date
                    w_Nendo = dr_JISNC("tb1_NENDO")

                    ' Each row takes the next second-dimension index after the value OUTCNT held,
                    ' so records from earlier calls are kept. ReDim Preserve can only grow the
                    ' last dimension, which is why the record number is the second index and the
                    ' field number (0 to 200) is the first. The array is reallocated and copied on
                    ' every row.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '**************
                    '* 共通領域
                    '**************
                    JISYFDW(0, OUTCNT) = Date.Parse(dr_JISNC("tb1_NENDO")).ToString("yy")                       '年度                        2   1
                    ' The year slot above takes the two-digit year of NENDO parsed as a date.
                    ' Codes are padded with leading zeros: TCD 7 becomes "07" and HCD 12 becomes
                    ' "012". A value wider than the pattern keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(dr_JISNC("tb1_TCD")).ToString("00")                                '都道府県コード              2   2
                    JISYFDW(2, OUTCNT) = Val(dr_JISNC("tb1_HCD")).ToString("000")                               '保険者コード                3   4
                    ' The fixed value "06" is stored in slot 3 of every record this method writes.
                    JISYFDW(3, OUTCNT) = "06"                                                                                               '被保険者番号                10  7
                    ' Evaluated per row, so a run crossing midnight can stamp records with
                    ' different dates.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                     '作成年月日                  6   17
                    ' Looked up by HCD and TCD and written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr_JISNC("tb1_HCD") & " and TCD=" & dr_JISNC("tb1_TCD"))).ToString("0")  '保険制度                    1   23

                    ' Slot 6 holds 84 spaces of filler. Slots 7 through 76 are not assigned here,
                    ' so a newly added record keeps the array's default value in them.
                    JISYFDW(6, OUTCNT) = Space(84)                                                            '予備                    84

                    '***********************************
                    '* 帳票別固有ファイル （76item）
                    '***********************************
                    JISYFDW(77, OUTCNT) = If(dr_JISNC("tb1_J6011") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6011"))).ToString("000000000000"))                '施設・居住系サービス給付費　計の単位数 12  108
                    ' This line and its neighbours fill slots 77 to 99 in column order J6011 to
                    ' J6096. Each value is a sign character ("0" or "-") followed by the absolute
                    ' value zero-padded to 12 digits: 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". The sign test compares the raw column value with 0, while
                    ' the digits come from Decimal.Parse. A value longer than 12 digits widens the
                    ' field past 13 characters.
                    JISYFDW(78, OUTCNT) = If(dr_JISNC("tb1_J6012") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6012"))).ToString("000000000000"))                '施設・居住系サービス給付費　計の実日数 12  120
                    JISYFDW(79, OUTCNT) = If(dr_JISNC("tb1_J6013") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6013"))).ToString("000000000000"))                '施設・居住系サービス給付費　計の金額 12  132
                    JISYFDW(80, OUTCNT) = If(dr_JISNC("tb1_J6016") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6016"))).ToString("000000000000"))                '施設・居住系サービス給付費　計の請求金額  12  144
                    JISYFDW(81, OUTCNT) = If(dr_JISNC("tb1_J6021") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6021"))).ToString("000000000000"))                '(再)施設・居住系サービス給付費　計の単位数 12  156
                    JISYFDW(82, OUTCNT) = If(dr_JISNC("tb1_J6022") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6022"))).ToString("000000000000"))                '(再)施設・居住系サービス給付費　計の実日数 12  168
                    JISYFDW(83, OUTCNT) = If(dr_JISNC("tb1_J6023") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6023"))).ToString("000000000000"))                '(再)施設・居住系サービス給付費　計の金額 12  180
                    JISYFDW(84, OUTCNT) = If(dr_JISNC("tb1_J6026") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6026"))).ToString("000000000000"))                '(再)施設・居住系サービス給付費　計の請求金額  12  192
                    JISYFDW(85, OUTCNT) = If(dr_JISNC("tb1_J6032") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6032"))).ToString("000000000000"))                '高額介護サービス費等給付額（市町村特別給付を除く） 12  204
                    JISYFDW(86, OUTCNT) = If(dr_JISNC("tb1_J6033") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6033"))).ToString("000000000000"))                '(再)高額介護サービス費等給付額（市町村特別給付を除く)  12  216
                    JISYFDW(87, OUTCNT) = If(dr_JISNC("tb1_J6036") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6036"))).ToString("000000000000"))                '高額介護サービス費等給付額（市町村特別給付） 12  228
                    JISYFDW(88, OUTCNT) = If(dr_JISNC("tb1_J6061") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6061"))).ToString("000000000000"))                '療養給付費　計の単位数（短期入所療養介護） 12  240
                    JISYFDW(89, OUTCNT) = If(dr_JISNC("tb1_J6062") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6062"))).ToString("000000000000"))                '療養給付費　計の実日数（短期入所療養介護） 12  252
                    JISYFDW(90, OUTCNT) = If(dr_JISNC("tb1_J6063") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6063"))).ToString("000000000000"))                '療養給付費　計の金額（短期入所療養介護） 12  264
                    JISYFDW(91, OUTCNT) = If(dr_JISNC("tb1_J6066") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6066"))).ToString("000000000000"))                '療養給付費　計の請求金額（短期入所療養介護） 12  276
                    JISYFDW(92, OUTCNT) = If(dr_JISNC("tb1_J6081") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6081"))).ToString("000000000000"))                '療養給付費　計の単位数（介護老人保健施設） 12  288
                    JISYFDW(93, OUTCNT) = If(dr_JISNC("tb1_J6082") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6082"))).ToString("000000000000"))                '療養給付費　計の実日数（介護老人保健施設） 12  300
                    JISYFDW(94, OUTCNT) = If(dr_JISNC("tb1_J6083") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6083"))).ToString("000000000000"))                '療養給付費　計の金額（介護老人保健施設） 12  312
                    JISYFDW(95, OUTCNT) = If(dr_JISNC("tb1_J6086") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6086"))).ToString("000000000000"))                '療養給付費　計の請求金額（介護老人保健施設） 12  324
                    JISYFDW(96, OUTCNT) = If(dr_JISNC("tb1_J6091") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6091"))).ToString("000000000000"))                '療養給付費　計の単位数（介護療養施設サービス） 12  336
                    JISYFDW(97, OUTCNT) = If(dr_JISNC("tb1_J6092") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6092"))).ToString("000000000000"))                '療養給付費　計の実日数（介護療養施設サービス） 12  348
                    JISYFDW(98, OUTCNT) = If(dr_JISNC("tb1_J6093") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6093"))).ToString("000000000000"))                '療養給付費　計の金額（介護療養施設サービス） 12  360
                    ' Slot 99 is the last one filled. Slots 100 to 200 are left as ReDim allocated
                    ' them.
                    JISYFDW(99, OUTCNT) = If(dr_JISNC("tb1_J6096") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISNC("tb1_J6096"))).ToString("000000000000"))                '療養給付費　計の請求金額（介護療養施設サービス） 12  372

                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original error as
            ' InnerException.
            Throw New Exception("DJON0C016 " & ex.Message, ex)
        Finally
            ' Runs whether the loop completed or threw, so the reader is disposed before any
            ' exception reaches the caller.
            If dr_JISNC IsNot Nothing Then dr_JISNC.Dispose()
        End Try
        ' Reached only when the Try completed without an exception.
        DJON0C016 = True
    End Function
#End Region

End Class
