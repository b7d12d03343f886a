' Builds a fixed-width text file in code page 932 of per-insurer amount records from table
' JISY041, for a year range and a prefecture, optionally narrowed to one insurer. DJOY0300 first
' assembles a SQL query and runs it through dbj.ExecuteSql2. It then turns each returned row into
' one 1024-character line ended by CRLF. It shares two counters with the rest of the class:
' OUTCNT, reset at the start of each call and counting lines written, and JISCNT, which
' accumulates OUTCNT across calls. A file that ends up with no lines is deleted rather than left
' empty.
Partial Public Class FPDCLASSjH30

    '*********************************************************************************************************'
    '　関 数 名　：高療テーブルデータ作成（平成30年4月診療分から）
    '*********************************************************************************************************'
    Public Function DJOY0300(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String _
                          , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it whether or
        ' not the query ran.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim str出力 As String = ""
        ' Every selected column is aliased with a tb1_ prefix, and the loop below reads the row by
        ' these aliases, so renaming one here must be matched there. The thirty J columns are
        ' written out later in this same order.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"          '年度
        strSQL += ",tb1.TCD as tb1_TCD"                                        '都道府県コード
        strSQL += ",tb1.HCD as tb1_HCD"                                        '保険者コード
        strSQL += ",tb1.J0011 as tb1_J0011"                                        'J0011
        strSQL += ",tb1.J0012 as tb1_J0012"                                        'J0012
        strSQL += ",tb1.J0021 as tb1_J0021"                                        'J0021
        strSQL += ",tb1.J0022 as tb1_J0022"                                        'J0022
        strSQL += ",tb1.J0031 as tb1_J0031"                                        'J0031
        strSQL += ",tb1.J0032 as tb1_J0032"                                        'J0032
        strSQL += ",tb1.J0041 as tb1_J0041"                                        'J0041
        strSQL += ",tb1.J0042 as tb1_J0042"                                        'J0042
        strSQL += ",tb1.J0051 as tb1_J0051"                                        'J0051
        strSQL += ",tb1.J0052 as tb1_J0052"                                        'J0052
        strSQL += ",tb1.J0061 as tb1_J0061"                                        'J0061
        strSQL += ",tb1.J0062 as tb1_J0062"                                        'J0062
        strSQL += ",tb1.J0071 as tb1_J0071"                                        'J0071
        strSQL += ",tb1.J0072 as tb1_J0072"                                        'J0072
        strSQL += ",tb1.J0081 as tb1_J0081"                                        'J0081
        strSQL += ",tb1.J0082 as tb1_J0082"                                        'J0082
        strSQL += ",tb1.J0091 as tb1_J0091"                                        'J0091
        strSQL += ",tb1.J0092 as tb1_J0092"                                        'J0092
        strSQL += ",tb1.J0101 as tb1_J0101"                                        'J0101
        strSQL += ",tb1.J0102 as tb1_J0102"                                        'J0102
        strSQL += ",tb1.J0111 as tb1_J0111"                                        'J0111
        strSQL += ",tb1.J0112 as tb1_J0112"                                        'J0112
        strSQL += ",tb1.J0121 as tb1_J0121"                                        'J0121
        strSQL += ",tb1.J0122 as tb1_J0122"                                        'J0122
        strSQL += ",tb1.J0131 as tb1_J0131"                                        'J0131
        strSQL += ",tb1.J0132 as tb1_J0132"                                        'J0132
        strSQL += ",tb1.J0141 as tb1_J0141"                                        'J0141
        strSQL += ",tb1.J0142 as tb1_J0142"                                        'J0142
        strSQL += ",tb1.J0151 as tb1_J0151"                                        'J0151
        strSQL += ",tb1.J0152 as tb1_J0152"                                        'J0152
        strSQL += " from JISY041 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise the second
        ' branch adds an equality on HCD. Both branches repeat the same remaining conditions, so a
        ' change to one must be copied to the other.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the string
            ' literals. The prefecture code goes through Val, so the SQL gets a plain number and
            ' non-numeric text becomes 0. A row is kept only when the insurer exists in 保険者マスタ for
            ' the same prefecture, its 報告マスタ J_FPD equals 1 (a missing 報告マスタ row makes the
            ' subquery NULL, so the row drops out), and HCD is outside 901 to 914.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                            & " and   EXISTS(SELECT HCD " _
                            & "FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            ' Like the prefecture code, the insurer number passes through Val, so input "012"
            ' reaches the SQL as 12.
            strSQL = strSQL & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" _
                             & " and   EXISTS(SELECT HCD " _
                            & "FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Sorting by prefecture then insurer fixes the line order in the output file; rows of one
        ' insurer in different years keep whatever order the database returns.
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "
        ' False is only a starting value: on success the function ends with True, and on any error
        ' the exception is rethrown, so callers see either True or an exception.
        DJOY0300 = False
        Dim SWj As System.IO.StreamWriter = Nothing
        Try
            Dim Enc As System.Text.Encoding
            ' Code page 932 is used for the output; every character written below is an ASCII
            ' digit, minus sign, space or CRLF, so each line is 1026 bytes.
            Enc = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset before the file is created so that the Finally block judges only
            ' this call's output when deciding whether to delete the file.
            OUTCNT = 0
            ' Passing False for append means an existing file at gPATH is overwritten.
            SWj = New System.IO.StreamWriter(gPATH, False, Enc)
            rs = dbj.ExecuteSql2(strSQL)
            Dim 保険者番号 As String
            Dim 新保険者番号 As String
            If rs.HasRows Then
                Do Until rs.Read() = False
                    '一般PartV1保険者データの出力
                    Dim t年度 As Date = CDate(rs("tb1_NENDO"))
                    新保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))
                    If 新保険者番号 = "0" Then 新保険者番号 = ""
                    保険者番号 = If(新保険者番号 <> "", 新保険者番号, rs("tb1_HCD"))

                    ' Columns 1 to 100 form the header part: fields of 2+2+3+2+6+1 characters
                    ' followed by 84 spaces.
                    str出力 = ""
                    ' Only the last two digits of the year of NENDO are kept.
                    str出力 = str出力 & DateTime.Parse(rs("tb1_NENDO")).ToString("yy")                   '1  Ｉ  1～ 2 2 西暦年の下２桁
                    ' Val reduces the value to a number and "00" pads it back, so prefecture 1 is
                    ' written as "01".
                    str出力 = str出力 & Val(rs("tb1_TCD")).ToString("00")                                '2  Ｉ  3～ 4 2 都道府県コード 
                    ' Padded to three digits, so 7 becomes "007". The layout gives this field
                    ' exactly three characters, so numbers must stay within 0 to 999 to keep later
                    ' columns in place.
                    str出力 = str出力 & Val(保険者番号).ToString("000")                                    '3  Ｉ  5～ 7 3 保険者番号
                    str出力 = str出力 & "01"                                                             '4  Ｉ  8～ 9 2  データ種別(01固定）
                    ' The creation date is the day of the run, not anything stored in the row, so
                    ' rerunning on another day changes this field.
                    str出力 = str出力 & Date.Today.ToString("yyMMdd")                                    '5  Ｉ 10～15 6  データ作成年月日
                    ' DIV is looked up with the row's actual HCD, not the old number used in
                    ' column 3, and written as one digit.
                    str出力 = str出力 & Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")                  '6  Ｉ     16 1 作成者に関する区分
                    str出力 = str出力 & New String(" ", 84)                                               '   Ｉ  17～100  84          【空白】
                    ' Each amount takes 13 characters: a sign character ("0" for zero or positive,
                    ' "-" for negative) and then the absolute value padded to 12 digits. For
                    ' example, 1234 becomes "0000000001234" and -56 becomes "-000000000056".
                    ' Thirty such fields fill columns 101 to 490, and any fractional part is
                    ' rounded off by the format.
                    str出力 = str出力 & If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0021"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0022"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0031"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0032"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0041"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0042"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0051"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0052"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0101"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0102"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0111"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0112"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0131"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0132"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0151"))).ToString("000000000000"))
                    str出力 = str出力 & If(rs("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0152"))).ToString("000000000000"))
                    ' 534 spaces pad the line from 490 to 1024 characters before the CRLF.
                    str出力 = str出力 & New String(" ", 534)
                    str出力 = str出力 & vbCrLf
                    SWj.Write(str出力)
                    ' The Finally block relies on this count to decide between deleting the file
                    ' and adding to JISCNT.
                    OUTCNT += 1
                Loop
            End If

            ' Close flushes the buffered text to disk; the later Dispose in Finally then has
            ' nothing left to write.
            SWj.Close()
        Catch ex As Exception
            ' The message gets the function name as a prefix, and the original exception is kept
            ' as InnerException.
            Throw New Exception("DJOY0300 " & ex.Message, ex)
        Finally
            ' Runs on error too, releasing the file handle before the file may be deleted just
            ' below.
            If SWj IsNot Nothing Then SWj.Dispose()
            ' With no lines written, whether from no matching rows or from an early error, the
            ' file at gPATH is removed; otherwise OUTCNT is added to JISCNT. If an error occurs
            ' after some lines were written, the partial file stays and its lines are still
            ' counted before the exception propagates.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped the Try.
        DJOY0300 = True
    End Function

End Class
