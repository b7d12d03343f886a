' Exports one fixed-width text record, encoded with code page 932, for each qualifying row of
' JISY07001C to the file at gPATH. DJOY060B01 first builds a query filtered by a year range, a
' prefecture code and optionally one insurer code, and runs it through dbj. It then reads each
' row, takes extra values from 保険者マスタ through Refer and Refer2, assembles the record and writes
' it. The shared counters OUTCNT and JISCNT are updated as it goes.
Partial Public Class FPDCLASSjH30

    Public Function DJOY060B01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim readTable As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SQL As String = ""

        ' Each column is aliased with a tb1_ prefix, and the record loop reads values by those
        ' aliases, so renaming a column means changing both places.
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO as tb1_NENDO"
        SQLSTR += ",tb1.TCD as tb1_TCD"
        SQLSTR += ",tb1.HCD as tb1_HCD"
        SQLSTR += ",tb1.J5222 as tb1_J5222"
        SQLSTR += ",tb1.J5223 as tb1_J5223"
        SQLSTR += ",tb1.J5225 as tb1_J5225"
        SQLSTR += ",tb1.J5241 as tb1_J5241"
        SQLSTR += ",tb1.J5252 as tb1_J5252"
        SQLSTR += ",tb1.J5264 as tb1_J5264"
        SQLSTR += ",tb1.J5211 as tb1_J5211"
        SQLSTR += ",tb1.J5212 as tb1_J5212"
        SQLSTR += ",tb1.J5214 as tb1_J5214"
        SQLSTR += ",tb1.J5301 as tb1_J5301"
        SQLSTR += ",tb1.J5302 as tb1_J5302"
        SQLSTR += ",tb1.J5303 as tb1_J5303"
        SQLSTR += ",tb1.J5311 as tb1_J5311"
        SQLSTR += ",tb1.J5312 as tb1_J5312"
        SQLSTR += ",tb1.J5313 as tb1_J5313"

        SQLSTR += " from JISY07001C as tb1 "

        ' An empty insurer code selects every insurer of the prefecture, while a non-empty one
        ' adds a match on that single HCD. Both branches keep the same other filters: NENDO
        ' between the two year strings inclusive, the insurer present in 保険者マスタ for the same TCD,
        ' J_FPD equal to 1 in 報告マスタ, and HCD outside '901' to '914'. Year strings have single
        ' quotes doubled. Prefecture and insurer codes go through Val and are embedded unquoted,
        ' so non-numeric input becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '都道府県指定全部

            SQLSTR += " where " &
           " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" &
           "   and" &
           "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
           " and" &
           "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
           " and" &
           "   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
           " and" &
           "   HCD=tb1.HCD)=1 " &
           "and " &
           " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"


        Else
            '単一保険者

            SQLSTR += " where " &
            " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'" &
            "   and" &
            "   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " &
            " and" &
            "   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
            " and" &
            "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and" &
            "   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
            " and" &
            "   HCD=tb1.HCD)=1 " &
            "and " &
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "


        End If


        ' Records are written in this order, by prefecture first and then by insurer.
        SQLSTR += " ORDER BY TCD ASC , HCD ASC "


        DJOY060B01 = False
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS, which is the encoding of the output file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            OUTCNT = 0
            ' OUTCNT is cleared before the file is opened. The writer truncates any existing file
            ' at gPATH instead of appending to it.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            readTable = dbj.ExecuteSql2(SQLSTR)

            If readTable.HasRows Then
                While readTable.Read()
                    Dim 補助金対象年月 As Date = CDate(readTable("tb1_NENDO"))

                    '被保険者旧番号参照

                    Dim 参照HCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & readTable("tb1_HCD") & " and TCD=" & readTable("tb1_TCD"))
                    If 参照HCD = "0" Then
                        '旧番号なし
                        参照HCD = ""
                    End If

                    ' The record carries the old insurer number when one exists and the current
                    ' HCD otherwise. The lookups that follow still key on the current HCD.
                    Dim 対象HCD As String = If(参照HCD <> "", 参照HCD, readTable("tb1_HCD"))

                    ' When each value fits its width, the header part is 100 characters: a 2-digit
                    ' year from NENDO, a 2-digit TCD, a 3-digit insurer code, the constant "01",
                    ' today's date as yyMMdd, one digit from the DIV lookup and 84 spaces. For
                    ' example, a NENDO in 2023 with TCD 1 and insurer 5 starts the record with
                    ' "2301005" and then "01".
                    SQL = ""
                    SQL += DateTime.Parse(readTable("tb1_NENDO")).ToString("yy")
                    SQL += Val(readTable("tb1_TCD")).ToString("00")
                    SQL += Val(対象HCD).ToString("000")
                    SQL += "01"
                    SQL += System.DateTime.Today.ToString("yyMMdd")
                    SQL += Val(Refer2("保険者マスタ", "DIV", "HCD=" & readTable("tb1_HCD") & " and TCD=" & readTable("tb1_TCD"))).ToString("0")
                    SQL += StrDup(84, Chr(32))


                    ' Each of the 15 amounts becomes 13 characters. The first is a sign character,
                    ' "0" for zero or positive values and "-" for negative ones, followed by the
                    ' absolute value as 12 zero-padded digits, with any fraction rounded by the
                    ' format. So 500 gives "0000000000500" and -1234 gives "-000000001234". A
                    ' value longer than twelve digits widens its field.
                    SQL += If(readTable("tb1_J5222") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5222"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5222"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5223") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5223"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5223"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5225") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5225"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5225"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5241") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5241"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5241"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5252") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5252"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5252"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5264") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5264"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5264"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5211"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5212") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5212"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5214") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5214"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5214"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5301") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5301"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5301"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5302") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5302"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5302"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5303") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5303"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5303"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5311") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5311"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5311"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5312") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5312"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5312"))).ToString("000000000000"))
                    SQL += If(readTable("tb1_J5313") >= 0, "0" & Math.Abs(Decimal.Parse(readTable("tb1_J5313"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readTable("tb1_J5313"))).ToString("000000000000"))

                    ' The 100 header characters, plus 15 × 13 = 195 amount characters, plus these
                    ' 729 spaces make 1024 characters before the CRLF.
                    SQL += StrDup(729, Chr(32))

                    SQL += vbCrLf

                    sw.Write(SQL)
                    OUTCNT = OUTCNT + 1

                End While

            End If


            sw.Close()


        Catch ex As Exception
            ' Any failure is rethrown with the method name as a prefix and the original as the
            ' inner exception, so a caller never receives False.
            Throw New Exception("DJOY060B01 " + ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' A run that wrote no records, including one with an empty result set, leaves no file
            ' behind. Otherwise this run's count is added to the running total in JISCNT. This
            ' block also runs after a failure, so records written before the error are counted.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not readTable Is Nothing Then
                readTable.Dispose()
            End If
        End Try


        ' Reached only when no exception left the Try block.
        DJOY060B01 = True

    End Function
End Class
