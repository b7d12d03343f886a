' Exports yearly account figures from JISY062 for one prefecture, and optionally one insurer, into
' a fixed-width Shift-JIS text file with one record per selected row. DJOY0502H builds a SELECT
' filtered by year range, prefecture, presence in 保険者マスタ, the J_FPD flag in 報告マスタ and DIV, then
' runs it through dbj.ExecuteSql2. For each row it looks up the insurer's OLDHCD and DIV with
' Refer and Refer2 and formats a 1024-character line. It relies on the shared counters OUTCNT,
' reset at each call, and JISCNT, which accumulates rows written across calls. When no row is
' written, the output file is removed.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end years are compared as strings against NENDO with BETWEEN, so both bounds
    ''' are inclusive. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ may be empty to select every insurer of the prefecture. The
    ''' method either returns True or throws.
    ''' </summary>
    Public Function DJOY0502H(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim sw As IO.StreamWriter = Nothing
        strSQL = "select "

        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0063 as tb1_J0063"
        strSQL += ",tb1.J0066 as tb1_J0066"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0106 as tb1_J0106"

        ' Each branch filters on NENDO, TCD, a matching 保険者マスタ row, J_FPD = 1 in 報告マスタ, the listed
        ' HCD exclusions and DIV = 01. The second branch also pins HCD.
        strSQL += " from JISY062 as tb1 "
        ' With an empty insurer number, every qualifying insurer in the prefecture is exported in
        ' one file.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year strings are embedded in quotes with any single quote doubled so they stay one
            ' literal. The prefecture number goes through Val, so only its leading numeric part is
            ' used: "13" becomes 13, and "abc" becomes 0 and matches no real TCD.
            strSQL = strSQL & " where " &
                 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and" &
                 "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " and" &
                 "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                 " and" &
                 "   (select J_FPD from 報告マスタ where " &
                 "TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
        "  and   tb1.DIV=01"
        Else
            ' Same filter as above, with HCD also forced numeric through Val. For example, "012"
            ' becomes 12.
            strSQL = strSQL & " where " &
      " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and" &
      "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "   and" &
      "   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " and" &
      "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
      " and" &
      "   (select J_FPD from 報告マスタ where " &
      "TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
      "  and   tb1.DIV=01 "
        End If


        ' Records come out grouped by prefecture, then by insurer code.
        strSQL += " ORDER BY TCD ASC , HCD ASC "

        ' This False is never returned to a caller, because any exception is rethrown and normal
        ' completion sets True at the end.
        DJOY0502H = False
        Try
            ' Code page 932 is Shift-JIS. Every character written is an ASCII digit, sign, space
            ' or CRLF, so each character occupies one byte in the file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT counts the records written by this call only; the Finally block uses it to
            ' decide between deleting the file and adding to JISCNT.
            OUTCNT = 0
            ' The second argument False overwrites any existing file at gPATH instead of appending
            ' to it.
            sw = New IO.StreamWriter(gPATH, False, enc)

            myReader = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped and the file stays empty; the Finally block then
            ' deletes it because OUTCNT is 0.
            If myReader.HasRows Then
                While myReader.Read
                    Dim w年度 As Date
                    Dim w保険者Code As String
                    Dim w保険者OLDHCD As String
                    w年度 = CDate(myReader("tb1_NENDO"))
                    ' A stored OLDHCD of "0" is treated as no old code. Otherwise a non-empty
                    ' OLDHCD replaces HCD in the record's insurer field. For example, OLDHCD "0"
                    ' with HCD 12 writes "012", and OLDHCD "45" writes "045".
                    w保険者OLDHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))
                    If w保険者OLDHCD = "0" Then
                        w保険者OLDHCD = ""
                    End If
                    If w保険者OLDHCD <> "" Then
                        w保険者Code = w保険者OLDHCD
                    Else
                        w保険者Code = myReader("tb1_HCD")
                    End If


                    ' Each amount below is written as 13 characters: "0" for zero or positive, "-"
                    ' for negative, then the absolute value padded to 12 digits. For example, 500
                    ' becomes "0000000000500" and -1234 becomes "-000000001234". A value of 13 or
                    ' more digits is not truncated and lengthens the record.
                    strOUT = ""

                    ' The 100-character header is built as follows: two-digit year from NENDO,
                    ' prefecture padded to 2, insurer code padded to 3, the constant "01", today's
                    ' date as yyMMdd, one DIV digit, then 84 spaces. For example, NENDO
                    ' 2019-04-01, TCD 7 and code 12 start the line with "1907012".
                    strOUT += Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    strOUT += Val(myReader("tb1_TCD")).ToString("00")
                    strOUT += Val(w保険者Code).ToString("000")
                    '保険者番号（６桁）
                    strOUT += "01"
                    '線形番号（６桁）
                    strOUT += Date.Today.ToString("yyMMdd")
                    '会計区分（１桁）
                    strOUT += Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")

                    'ダミー領域（８４バイト）
                    strOUT += Space(84)

                    '事業勘定区分別当年度収入済額　金額
                    strOUT += If(myReader("tb1_J0011") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000")
                    '事業勘定区分別前年度繰上充用金相当額　金額
                    strOUT += If(myReader("tb1_J0012") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000")
                    '事業勘定区分別台帳価格　金額
                    strOUT += If(myReader("tb1_J0013") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000")
                    '事業勘定区分別補助金等　金額
                    strOUT += If(myReader("tb1_J0016") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定区分別当年度収入済額　金額
                    strOUT += If(myReader("tb1_J0021") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0021"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定区分別前年度繰上充用金相当額　金額
                    strOUT += If(myReader("tb1_J0022") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0022"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定区分別台帳価格　金額
                    strOUT += If(myReader("tb1_J0023") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0023"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定区分別補助金等　金額
                    strOUT += If(myReader("tb1_J0026") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0026"))).ToString("000000000000")
                    '保健師勘定区分合計当年度収入済額　金額
                    strOUT += If(myReader("tb1_J0032") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0032"))).ToString("000000000000")
                    '保健師勘定区分合計前年度繰上充用金相当額　金額
                    strOUT += If(myReader("tb1_J0042") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0042"))).ToString("000000000000")
                    '介護特別会計充当額　金額
                    strOUT += If(myReader("tb1_J0051") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0051"))).ToString("000000000000")
                    'その他特別会計充当額　金額
                    strOUT += If(myReader("tb1_J0052") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0052"))).ToString("000000000000")
                    '不納欠損額　金額
                    strOUT += If(myReader("tb1_J0053") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0053"))).ToString("000000000000")
                    '執行停止額　金額
                    strOUT += If(myReader("tb1_J0056") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0056"))).ToString("000000000000")
                    '事業勘定全体加入者分（一般＋退職）区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0061") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0061"))).ToString("000000000000")
                    '事業勘定全体一般被保険者分　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0062") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0062"))).ToString("000000000000")
                    '事業勘定全体退職被保険者分　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0063") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0063"))).ToString("000000000000")
                    '事業勘定7～74歳　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0066") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0066"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定全体一般被保険者分　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0071") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0071"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定全体退職被保険者分　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0072") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0072"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定7～74歳　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0073") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0073"))).ToString("000000000000")
                    '保健師勘定全体加入者分（一般＋退職）区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0076") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0076"))).ToString("000000000000")
                    '退職被保険者等の保険者分　救急医療事業分　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0081") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0081"))).ToString("000000000000")
                    '退職被保険者等の保険者分　保険財政共同安定化事業分　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0082") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0082"))).ToString("000000000000")
                    '退職被保険者等の保険者分　保険料額　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0083") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0083"))).ToString("000000000000")
                    '退職被保険者等の介護保険者分　監視　区分別賦課額　金額
                    strOUT += If(myReader("tb1_J0086") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0086"))).ToString("000000000000")
                    '保健事業に要した額　健康診査　金額
                    strOUT += If(myReader("tb1_J0091") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0091"))).ToString("000000000000")
                    '保健事業に要した額　栄養指導　金額
                    strOUT += If(myReader("tb1_J0092") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0092"))).ToString("000000000000")
                    '保健事業に要した額　その他　金額
                    strOUT += If(myReader("tb1_J0093") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0093"))).ToString("000000000000")
                    '保健事業に要した額　金額
                    strOUT += If(myReader("tb1_J0096") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0096"))).ToString("000000000000")
                    '事業勘定区分別実収額　被保険者数　金額
                    strOUT += If(myReader("tb1_J0101") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0101"))).ToString("000000000000")
                    '賦課徴収・療養諸費勘定区分別実収額　被保険者数　金額
                    strOUT += If(myReader("tb1_J0102") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0102"))).ToString("000000000000")
                    '保健師勘定　被保険者数　金額
                    strOUT += If(myReader("tb1_J0103") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0103"))).ToString("000000000000")
                    '退職被保険者等被保険者数　金額
                    strOUT += If(myReader("tb1_J0106") >= 0, "0", "-") & Math.Abs(System.Decimal.Parse(myReader("tb1_J0106"))).ToString("000000000000")

                    'ダミー領域（４８２バイト）
                    strOUT += Space(640 - 158)

                    'CRLF
                    strOUT += vbCrLf
                    ' The record length is the 100-character header plus 34 amounts of 13
                    ' characters (542), plus 482 spaces, for 1024 characters before CRLF.
                    sw.Write(strOUT)
                    ' Counted only after the write succeeds, so OUTCNT equals the number of lines
                    ' in the file.
                    OUTCNT += 1
                End While

            End If
            ' Closing here flushes the data on the normal path. The Finally block disposes the
            ' writer again so it is released even when an exception occurs.
            sw.Close()
        Catch ex As Exception
            ' Any failure, from the query, a missing column or a value that cannot be converted,
            ' is wrapped with the method name prefixed to the message and the original as inner
            ' exception.
            Throw New Exception("DJOY0502H " + ex.Message, ex)

        Finally
            ' Disposing before the check below releases the file handle so File.Delete can remove
            ' the file.
            If sw IsNot Nothing Then
                sw.Dispose()
            End If
            ' A run that wrote nothing leaves no output file behind and does not change JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT accumulates record counts across calls, so the caller can total several
                ' exports.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed whether or not the loop completed.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try block.
        DJOY0502H = True
    End Function
End Class
