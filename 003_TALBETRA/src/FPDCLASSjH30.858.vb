' Exports rows of table JISY0834公 as comma-separated Shift-JIS lines, with one method per output
' table number from 12 to 17. Each method selects the rows for one NENDO and one TCD where HCD is
' 999. It writes a key made of the four-digit year, the two-digit TCD, the fixed digit 9 and its
' table number, then its own J01xx columns. The instance counters OUTCNT (reset on each call) and
' JISCNT (growing across calls) are shared by all of them. The file is opened for appending, so
' calls with one path stack their tables in call order.
Partial Public Class FPDCLASSjH30

#Region "公営住宅・施設状況調書提出年次一覧表"

    ''' <summary>
    ''' Writes table 12: seven values per row, from J0111, J0112, J0113, J0115, J0116, J0118 and
    ''' J0119, in that order; the columns ending in 4, 7 and 0 are not selected.
    ''' </summary>
    Public Function J07046公FD12(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before disposing it.
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim swOPEN As Boolean = False
        Dim swOUTPUT As Boolean = False

        ' Column aliases carry a tb1_ prefix, and the loop below reads the fields by these
        ' aliases, so renaming one here means renaming it there too.
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0111 As tb1_J0111"
        SQLSTR += ",tb1.J0112 As tb1_J0112"
        SQLSTR += ",tb1.J0113 As tb1_J0113"
        SQLSTR += ",tb1.J0115 As tb1_J0115"
        SQLSTR += ",tb1.J0116 As tb1_J0116"
        SQLSTR += ",tb1.J0118 As tb1_J0118"
        SQLSTR += ",tb1.J0119 As tb1_J0119"
        SQLSTR += " from JISY0834公 As tb1 "
        ' The year is quoted with embedded single quotes doubled, while the TCD text goes through
        ' Val, so non-numeric input becomes 0 and matches TCD = 0.
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        ' Stays False only until the end; any failure inside the Try leaves by rethrowing, so a
        ' caller sees True or an exception.
        J07046公FD12 = False

        ' Code page 932 is Shift-JIS, so full-width text in the lines is written in that byte
        ' form.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode creates the file if needed and otherwise adds to its end; being outside the
        ' Try, a bad path throws unwrapped and leaves JISCNT untouched.
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)

        swOPEN = True
        swOUTPUT = True

        Try

            ' OUTCNT counts only this call's lines, which the Finally block later adds into
            ' JISCNT.
            Me.OUTCNT = 0

            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows = True Then
                ' Loops while Read returns True; HasRows guards the empty case, where nothing is
                ' written and OUTCNT stays 0.
                Do Until RS.Read <> True

                    Dim w_ﾋﾂﾞｹ As Date = CDate(RS("tb1_NENDO"))

                    ' NENDO must parse as a date; only its year survives, formatted as four
                    ' digits.
                    Dim w_ﾈﾝ As String = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    ' Val yields a number that "00" pads to at least two digits: TCD 5 gives "05",
                    ' 13 stays "13", and 123 stays "123", lengthening the key.
                    Dim w_ﾄﾄﾞｳﾌｹﾝ As String = Val(RS("tb1_TCD")).ToString("00")
                    '改定No・・・ハードコーディング！！！
                    Dim w_ｶｲﾃｲ_No As String = "9"
                    Dim w_ﾃｰﾌﾞﾙNo As String = "12"

                    OUTSTR = ""
                    ' The key has no separators: a TCD of 5 in this method gives the year's four
                    ' digits followed by "05", "9" and "12", e.g. yyyy05912.
                    OUTSTR += w_ﾈﾝ & w_ﾄﾄﾞｳﾌｹﾝ & w_ｶｲﾃｲ_No & w_ﾃｰﾌﾞﾙNo
                    ' Each value goes through Val, so numeric text such as "007" is written as 7.
                    OUTSTR += "," & Val(RS("tb1_J0111"))
                    OUTSTR += "," & Val(RS("tb1_J0112"))
                    OUTSTR += "," & Val(RS("tb1_J0113"))
                    OUTSTR += "," & Val(RS("tb1_J0115"))
                    OUTSTR += "," & Val(RS("tb1_J0116"))
                    OUTSTR += "," & Val(RS("tb1_J0118"))
                    OUTSTR += "," & Val(RS("tb1_J0119"))

                    '出力文字編集
                    objWriter.WriteLine(CNM_CUT(OUTSTR))
                    ' Counted after the write, so a line whose write throws is not counted.
                    Me.OUTCNT = Me.OUTCNT + 1


                Loop
            End If

            ' On the normal path the writer is closed here and swOPEN cleared, so the Finally
            ' block does not close it a second time.
            objWriter.Close()
            swOPEN = False

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one, so callers can tell which table failed.
            Throw New Exception("J07046公FD12 " & ex.Message, ex)
        Finally

            ' Reached after an exception inside the Try, where the writer is still open and must
            ' be closed to flush earlier lines and release the file.
            If swOPEN = True Then
                objWriter.Close()
            End If
            If swOUTPUT = False And Me.OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates over calls on the same instance; sitting in Finally, it also
                ' counts lines written before an exception.
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            ' The reader is released whether or not the loop finished.
            If Not RS Is Nothing Then RS.Dispose()
        End Try

        J07046公FD12 = True
    End Function

    ''' <summary>
    ''' Writes table 13: only two values per row, J0121 and J0122, after the same year, TCD and
    ''' revision key.
    ''' </summary>
    Public Function J07046公FD13(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim swOPEN As Boolean = False
        Dim swOUTPUT As Boolean = False

        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        ' Only two data columns are selected, so each table-13 line has three comma-separated
        ' fields including the key.
        SQLSTR += ",tb1.J0121 As tb1_J0121"
        SQLSTR += ",tb1.J0122 As tb1_J0122"
        SQLSTR += " from JISY0834公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD13 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)

        swOPEN = True
        swOUTPUT = True

        Try

            Me.OUTCNT = 0

            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows = True Then
                Do Until RS.Read <> True

                    Dim w_ﾋﾂﾞｹ As Date = CDate(RS("tb1_NENDO"))

                    Dim w_ﾈﾝ As String = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim w_ﾄﾄﾞｳﾌｹﾝ As String = Val(RS("tb1_TCD")).ToString("00")
                    '改定No・・・ハードコーディング！！！
                    Dim w_ｶｲﾃｲ_No As String = "9"
                    ' Appears as the last two digits of the key, so a TCD of 13 gives yyyy13913.
                    Dim w_ﾃｰﾌﾞﾙNo As String = "13"

                    OUTSTR = ""
                    OUTSTR += w_ﾈﾝ & w_ﾄﾄﾞｳﾌｹﾝ & w_ｶｲﾃｲ_No & w_ﾃｰﾌﾞﾙNo
                    OUTSTR += "," & Val(RS("tb1_J0121"))
                    OUTSTR += "," & Val(RS("tb1_J0122"))

                    '出力文字編集
                    objWriter.WriteLine(CNM_CUT(OUTSTR))
                    ' Reset to 0 at the top of this method, so the count here covers table 13
                    ' only.
                    Me.OUTCNT = Me.OUTCNT + 1


                Loop
            End If

            objWriter.Close()
            swOPEN = False

        Catch ex As Exception
            ' The prefix names table 13, matching the method that failed.
            Throw New Exception("J07046公FD13 " & ex.Message, ex)
        Finally

            If swOPEN = True Then
                objWriter.Close()
            End If
            If swOUTPUT = False And Me.OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                ' Adds the table-13 lines to the running total kept from earlier calls.
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If Not RS Is Nothing Then RS.Dispose()
        End Try

        J07046公FD13 = True
    End Function

    ''' <summary>
    ''' Writes table 14: eight values per row, from J0131 to J0139 in order, leaving out J0134.
    ''' </summary>
    Public Function J07046公FD14(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim swOPEN As Boolean = False
        Dim swOUTPUT As Boolean = False

        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        ' Order of these columns fixes the order of the values in the line below.
        SQLSTR += ",tb1.J0131 As tb1_J0131"
        SQLSTR += ",tb1.J0132 As tb1_J0132"
        SQLSTR += ",tb1.J0133 As tb1_J0133"
        SQLSTR += ",tb1.J0135 As tb1_J0135"
        SQLSTR += ",tb1.J0136 As tb1_J0136"
        SQLSTR += ",tb1.J0137 As tb1_J0137"
        SQLSTR += ",tb1.J0138 As tb1_J0138"
        SQLSTR += ",tb1.J0139 As tb1_J0139"
        SQLSTR += " from JISY0834公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD14 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)

        swOPEN = True
        swOUTPUT = True

        Try

            Me.OUTCNT = 0

            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows = True Then
                Do Until RS.Read <> True

                    Dim w_ﾋﾂﾞｹ As Date = CDate(RS("tb1_NENDO"))

                    Dim w_ﾈﾝ As String = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim w_ﾄﾄﾞｳﾌｹﾝ As String = Val(RS("tb1_TCD")).ToString("00")
                    '改定No・・・ハードコーディング！！！
                    Dim w_ｶｲﾃｲ_No As String = "9"
                    ' With TCD 1, the key for this table reads yyyy01914.
                    Dim w_ﾃｰﾌﾞﾙNo As String = "14"

                    OUTSTR = ""
                    OUTSTR += w_ﾈﾝ & w_ﾄﾄﾞｳﾌｹﾝ & w_ｶｲﾃｲ_No & w_ﾃｰﾌﾞﾙNo
                    ' The output line holds the key plus eight values, nine fields in all.
                    OUTSTR += "," & Val(RS("tb1_J0131"))
                    OUTSTR += "," & Val(RS("tb1_J0132"))
                    OUTSTR += "," & Val(RS("tb1_J0133"))
                    OUTSTR += "," & Val(RS("tb1_J0135"))
                    OUTSTR += "," & Val(RS("tb1_J0136"))
                    OUTSTR += "," & Val(RS("tb1_J0137"))
                    OUTSTR += "," & Val(RS("tb1_J0138"))
                    OUTSTR += "," & Val(RS("tb1_J0139"))

                    '出力文字編集
                    objWriter.WriteLine(CNM_CUT(OUTSTR))
                    Me.OUTCNT = Me.OUTCNT + 1


                Loop
            End If

            objWriter.Close()
            swOPEN = False

        Catch ex As Exception
            Throw New Exception("J07046公FD14 " & ex.Message, ex)
        Finally

            If swOPEN = True Then
                objWriter.Close()
            End If
            If swOUTPUT = False And Me.OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If Not RS Is Nothing Then RS.Dispose()
        End Try

        J07046公FD14 = True
    End Function

    ''' <summary>
    ''' Writes table 15: eight values per row, from J0141 to J0149 in order, leaving out J0144.
    ''' </summary>
    Public Function J07046公FD15(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim swOPEN As Boolean = False
        Dim swOUTPUT As Boolean = False

        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        ' Same layout as table 14, shifted to the J014x columns.
        SQLSTR += ",tb1.J0141 As tb1_J0141"
        SQLSTR += ",tb1.J0142 As tb1_J0142"
        SQLSTR += ",tb1.J0143 As tb1_J0143"
        SQLSTR += ",tb1.J0145 As tb1_J0145"
        SQLSTR += ",tb1.J0146 As tb1_J0146"
        SQLSTR += ",tb1.J0147 As tb1_J0147"
        SQLSTR += ",tb1.J0148 As tb1_J0148"
        SQLSTR += ",tb1.J0149 As tb1_J0149"
        SQLSTR += " from JISY0834公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD15 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)

        swOPEN = True
        swOUTPUT = True

        Try

            Me.OUTCNT = 0

            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows = True Then
                Do Until RS.Read <> True

                    Dim w_ﾋﾂﾞｹ As Date = CDate(RS("tb1_NENDO"))

                    Dim w_ﾈﾝ As String = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim w_ﾄﾄﾞｳﾌｹﾝ As String = Val(RS("tb1_TCD")).ToString("00")
                    '改定No・・・ハードコーディング！！！
                    Dim w_ｶｲﾃｲ_No As String = "9"
                    ' A TCD of 47 gives the key yyyy47915.
                    Dim w_ﾃｰﾌﾞﾙNo As String = "15"

                    OUTSTR = ""
                    OUTSTR += w_ﾈﾝ & w_ﾄﾄﾞｳﾌｹﾝ & w_ｶｲﾃｲ_No & w_ﾃｰﾌﾞﾙNo
                    OUTSTR += "," & Val(RS("tb1_J0141"))
                    OUTSTR += "," & Val(RS("tb1_J0142"))
                    OUTSTR += "," & Val(RS("tb1_J0143"))
                    OUTSTR += "," & Val(RS("tb1_J0145"))
                    OUTSTR += "," & Val(RS("tb1_J0146"))
                    OUTSTR += "," & Val(RS("tb1_J0147"))
                    OUTSTR += "," & Val(RS("tb1_J0148"))
                    OUTSTR += "," & Val(RS("tb1_J0149"))

                    '出力文字編集
                    objWriter.WriteLine(CNM_CUT(OUTSTR))
                    Me.OUTCNT = Me.OUTCNT + 1


                Loop
            End If

            objWriter.Close()
            swOPEN = False

        Catch ex As Exception
            ' The prefix names table 15.
            Throw New Exception("J07046公FD15 " & ex.Message, ex)
        Finally

            If swOPEN = True Then
                objWriter.Close()
            End If
            If swOUTPUT = False And Me.OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If Not RS Is Nothing Then RS.Dispose()
        End Try

        J07046公FD15 = True
    End Function

    ''' <summary>
    ''' Writes table 16: two values per row, J0151 and J0152, with the same key layout as table 13.
    ''' </summary>
    Public Function J07046公FD16(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim swOPEN As Boolean = False
        Dim swOUTPUT As Boolean = False

        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0151 As tb1_J0151"
        SQLSTR += ",tb1.J0152 As tb1_J0152"
        ' Same filter as the other methods, so each call reads the same set of rows.
        SQLSTR += " from JISY0834公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD16 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)

        swOPEN = True
        swOUTPUT = True

        Try

            Me.OUTCNT = 0

            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows = True Then
                Do Until RS.Read <> True

                    Dim w_ﾋﾂﾞｹ As Date = CDate(RS("tb1_NENDO"))

                    Dim w_ﾈﾝ As String = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim w_ﾄﾄﾞｳﾌｹﾝ As String = Val(RS("tb1_TCD")).ToString("00")
                    '改定No・・・ハードコーディング！！！
                    Dim w_ｶｲﾃｲ_No As String = "9"
                    ' A TCD of 8 gives the key yyyy08916.
                    Dim w_ﾃｰﾌﾞﾙNo As String = "16"

                    OUTSTR = ""
                    OUTSTR += w_ﾈﾝ & w_ﾄﾄﾞｳﾌｹﾝ & w_ｶｲﾃｲ_No & w_ﾃｰﾌﾞﾙNo
                    ' Two values follow the key, so each line has three fields.
                    OUTSTR += "," & Val(RS("tb1_J0151"))
                    OUTSTR += "," & Val(RS("tb1_J0152"))

                    '出力文字編集
                    objWriter.WriteLine(CNM_CUT(OUTSTR))
                    Me.OUTCNT = Me.OUTCNT + 1


                Loop
            End If

            objWriter.Close()
            swOPEN = False

        Catch ex As Exception
            Throw New Exception("J07046公FD16 " & ex.Message, ex)
        Finally

            If swOPEN = True Then
                objWriter.Close()
            End If
            If swOUTPUT = False And Me.OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If Not RS Is Nothing Then RS.Dispose()
        End Try

        J07046公FD16 = True
    End Function

    ''' <summary>
    ''' Writes table 17: eight values per row, from J0161 to J0169 in order, leaving out J0164.
    ''' </summary>
    Public Function J07046公FD17(ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim swOPEN As Boolean = False
        Dim swOUTPUT As Boolean = False

        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0161 As tb1_J0161"
        SQLSTR += ",tb1.J0162 As tb1_J0162"
        SQLSTR += ",tb1.J0163 As tb1_J0163"
        SQLSTR += ",tb1.J0165 As tb1_J0165"
        SQLSTR += ",tb1.J0166 As tb1_J0166"
        SQLSTR += ",tb1.J0167 As tb1_J0167"
        SQLSTR += ",tb1.J0168 As tb1_J0168"
        SQLSTR += ",tb1.J0169 As tb1_J0169"
        SQLSTR += " from JISY0834公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD17 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)

        swOPEN = True
        swOUTPUT = True

        Try

            Me.OUTCNT = 0

            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows = True Then
                Do Until RS.Read <> True

                    Dim w_ﾋﾂﾞｹ As Date = CDate(RS("tb1_NENDO"))

                    Dim w_ﾈﾝ As String = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim w_ﾄﾄﾞｳﾌｹﾝ As String = Val(RS("tb1_TCD")).ToString("00")
                    '改定No・・・ハードコーディング！！！
                    Dim w_ｶｲﾃｲ_No As String = "9"
                    ' A TCD of 20 gives the key yyyy20917.
                    Dim w_ﾃｰﾌﾞﾙNo As String = "17"

                    OUTSTR = ""
                    OUTSTR += w_ﾈﾝ & w_ﾄﾄﾞｳﾌｹﾝ & w_ｶｲﾃｲ_No & w_ﾃｰﾌﾞﾙNo
                    ' Eight values follow the key, so each line has nine comma-separated fields.
                    OUTSTR += "," & Val(RS("tb1_J0161"))
                    OUTSTR += "," & Val(RS("tb1_J0162"))
                    OUTSTR += "," & Val(RS("tb1_J0163"))
                    OUTSTR += "," & Val(RS("tb1_J0165"))
                    OUTSTR += "," & Val(RS("tb1_J0166"))
                    OUTSTR += "," & Val(RS("tb1_J0167"))
                    OUTSTR += "," & Val(RS("tb1_J0168"))
                    OUTSTR += "," & Val(RS("tb1_J0169"))

                    '出力文字編集
                    objWriter.WriteLine(CNM_CUT(OUTSTR))
                    Me.OUTCNT = Me.OUTCNT + 1


                Loop
            End If

            objWriter.Close()
            swOPEN = False

        Catch ex As Exception
            Throw New Exception("J07046公FD17 " & ex.Message, ex)
        Finally

            If swOPEN = True Then
                objWriter.Close()
            End If
            If swOUTPUT = False And Me.OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                ' After this call JISCNT holds every line written by all the export calls made so
                ' far on this instance.
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If Not RS Is Nothing Then RS.Dispose()
        End Try

        ' Reached only when the Try completed without an exception.
        J07046公FD17 = True
    End Function

#End Region

End Class
