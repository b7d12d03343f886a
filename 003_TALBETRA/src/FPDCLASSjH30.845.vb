' Six near-identical exporters each read one group of J01xx count columns from JISY0833公 for a
' given year and prefecture code, limited to rows with HCD=999, and append them as comma-separated
' lines to a Shift_JIS (code page 932) text file. Each one builds its SQL and opens the writer in
' append mode before querying, then loops over the reader. Every line starts with a key made of
' the year, a two-digit prefecture code, table number 9 and the method's own serial, 12 to 17. The
' methods share the class members OUTCNT, which is reset on each call to count the lines written,
' and JISCNT, which keeps adding those counts across calls. Because the file is opened for append,
' calling several methods on one path builds a single file whose line order follows the call
' order.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes serial-12 lines with seven values per row, J0111 to J0113, J0115, J0116, J0118 and
    ''' J0119, in the order they are selected. The result is True on every normal exit; a failure
    ''' comes back as an exception instead of False.
    ''' </summary>
    Public Function J07036公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim sW As String = ""
        Dim strHouji As String
        Dim sync As Boolean = False
        Dim StartFlag As Boolean = False
        strsql = "select "
        strsql = strsql & " tb1.NENDO As tb1_NENDO"
        strsql = strsql & ",tb1.TCD As tb1_TCD"
        strsql = strsql & ",tb1.J0111 As tb1_J0111"
        strsql = strsql & ",tb1.J0112 As tb1_J0112"
        strsql = strsql & ",tb1.J0113 As tb1_J0113"
        strsql = strsql & ",tb1.J0115 As tb1_J0115"
        strsql = strsql & ",tb1.J0116 As tb1_J0116"
        strsql = strsql & ",tb1.J0118 As tb1_J0118"
        strsql = strsql & ",tb1.J0119 As tb1_J0119"
        strsql = strsql & " from JISY0833公 As tb1 "
        ' The year is quoted with embedded single quotes doubled, so O'X becomes O''X. The
        ' prefecture code goes through Val, so "13" gives 13, and text that does not start with a
        ' digit gives 0.
        strsql = strsql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                        & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                        & " and   tb1.HCD=999 "
        r = False
        'データを取得するためのSQL文 
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append mode keeps lines already written to pPATH by earlier calls and creates the file
        ' if it is missing. The file is opened before the Try, so a failure here comes out as the
        ' raw IO exception, without the method-name prefix and without the Finally cleanup.
        Dim FDFILE As New StreamWriter(pPATH, True, enc)

        ' sync records that the writer is still open, so the Finally closes it only when the
        ' normal Close below did not run.
        sync = True
        StartFlag = True
        Try
            ' OUTCNT is a class member, not a local. Resetting it makes it count only this call's
            ' lines before the Finally adds it to JISCNT.
            OUTCNT = 0
            ''クエリの発行
            ''複数行を返すクエリの場合は Reader を使用する
            rs = dbj.ExecuteSql2(strsql)

            ' When there are no rows, nothing is written, but the file created by the writer stays
            ' in place and OUTCNT remains 0.
            If rs.HasRows Then
                Do Until rs.Read() = False
                    Dim w_NENDO As Object = CDate(rs("tb1_NENDO"))
                    ' Only the four-digit year of NENDO goes into the key. A value that cannot be
                    ' parsed as a date throws and ends the export through the Catch.
                    Dim w_年度 As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    ' Val turns the stored code into a number, so "00" pads it: 5 becomes "05" and
                    ' 47 stays "47".
                    Dim w_転出都道府県番号2 As String = (Val(rs("tb1_TCD"))).ToString("00")
                    Dim 表番号 As String = "9"
                    Dim 連番 As String = "12"
                    sW = ""
                    ' For example, year 2023 and code 5 give the key "202305912". The seven values
                    ' follow, each passed through Val, so a stored "007" is written as 7.
                    sW = sW & w_年度 & w_転出都道府県番号2 & 表番号 & 連番
                    sW = sW & "," & Val(rs("tb1_J0111"))
                    sW = sW & "," & Val(rs("tb1_J0112"))
                    sW = sW & "," & Val(rs("tb1_J0113"))
                    sW = sW & "," & Val(rs("tb1_J0115"))
                    sW = sW & "," & Val(rs("tb1_J0116"))
                    sW = sW & "," & Val(rs("tb1_J0118"))
                    sW = sW & "," & Val(rs("tb1_J0119"))

                    ' The whole line, key included, goes through CNM_CUT before it is written, and
                    ' OUTCNT counts each line after it is written.
                    FDFILE.WriteLine(CNM_CUT(sW))
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            ' Closing here flushes the buffered text. Clearing sync afterwards stops the Finally
            ' from closing the writer a second time.
            FDFILE.Close()
            sync = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is put in
            ' front of its message so the caller can tell which serial failed.
            Throw New Exception("J07036公FD12 " & ex.Message, ex)

        Finally

            ' After an exception, sync is still True, so this closes the writer and keeps any
            ' lines that were already written.
            If sync Then
                FDFILE.Close()
            End If
            ' StartFlag has already been set to True before the Try, so this condition is false
            ' and the Else branch adds this call's OUTCNT to JISCNT, even after an exception.
            If StartFlag = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' rs stays Nothing if ExecuteSql2 threw, which is why it is checked before Dispose.
            If rs IsNot Nothing Then
                ' 後始末
                rs.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped, so the returned value is always True.
        r = True
        Return r
    End Function

    ''' <summary>
    ''' Writes serial-13 lines with two values per row, J0121 and J0122. Its flow, error handling
    ''' and counting match J07036公FD12.
    ''' </summary>
    Public Function J07036公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim sW As String = ""
        Dim strHouji As String
        Dim sync As Boolean = False
        Dim StartFlag As Boolean = False
        strsql = "select "
        strsql = strsql & " tb1.NENDO As tb1_NENDO"
        strsql = strsql & ",tb1.TCD As tb1_TCD"
        strsql = strsql & ",tb1.J0121 As tb1_J0121"
        strsql = strsql & ",tb1.J0122 As tb1_J0122"
        strsql = strsql & " from JISY0833公 As tb1 "
        strsql = strsql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                        & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                        & " and   tb1.HCD=999 "
        r = False
        'データを取得するためのSQL文 
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim FDFILE As New StreamWriter(pPATH, True, enc)

        sync = True
        StartFlag = True
        Try
            OUTCNT = 0
            ''クエリの発行
            ''複数行を返すクエリの場合は Reader を使用する
            rs = dbj.ExecuteSql2(strsql)

            If rs.HasRows Then
                Do Until rs.Read() = False
                    Dim w_NENDO As Object = CDate(rs("tb1_NENDO"))
                    Dim w_年度 As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim w_転出都道府県番号2 As String = (Val(rs("tb1_TCD"))).ToString("00")
                    Dim 表番号 As String = "9"
                    ' The serial is the only part of the key that differs between these methods.
                    ' With year 2023 and code 5, the key here is "202305913".
                    Dim 連番 As String = "13"
                    sW = ""
                    sW = sW & w_年度 & w_転出都道府県番号2 & 表番号 & 連番
                    sW = sW & "," & Val(rs("tb1_J0121"))
                    sW = sW & "," & Val(rs("tb1_J0122"))

                    ' Each row makes exactly one line, so OUTCNT equals the number of rows that
                    ' HCD=999 returned for this year and code.
                    FDFILE.WriteLine(CNM_CUT(sW))
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            FDFILE.Close()
            sync = False

        Catch ex As Exception
            Throw New Exception("J07036公FD13 " & ex.Message, ex)

        Finally

            If sync Then
                FDFILE.Close()
            End If
            If StartFlag = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                ' 後始末
                rs.Dispose()
            End If
        End Try
        r = True
        Return r
    End Function

    ''' <summary>
    ''' Writes serial-14 lines with eight values per row: J0131 to J0133 and J0135 to J0139. Its
    ''' structure matches J07036公FD12.
    ''' </summary>
    Public Function J07036公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim sW As String = ""
        Dim strHouji As String
        Dim sync As Boolean = False
        Dim StartFlag As Boolean = False
        strsql = "select "
        strsql = strsql & " tb1.NENDO As tb1_NENDO"
        strsql = strsql & ",tb1.TCD As tb1_TCD"
        strsql = strsql & ",tb1.J0131 As tb1_J0131"
        strsql = strsql & ",tb1.J0132 As tb1_J0132"
        strsql = strsql & ",tb1.J0133 As tb1_J0133"
        strsql = strsql & ",tb1.J0135 As tb1_J0135"
        strsql = strsql & ",tb1.J0136 As tb1_J0136"
        strsql = strsql & ",tb1.J0137 As tb1_J0137"
        strsql = strsql & ",tb1.J0138 As tb1_J0138"
        strsql = strsql & ",tb1.J0139 As tb1_J0139"
        strsql = strsql & " from JISY0833公 As tb1 "
        strsql = strsql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                        & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                        & " and   tb1.HCD=999 "
        r = False
        'データを取得するためのSQL文 
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim FDFILE As New StreamWriter(pPATH, True, enc)

        sync = True
        StartFlag = True
        Try
            OUTCNT = 0
            ''クエリの発行
            ''複数行を返すクエリの場合は Reader を使用する
            rs = dbj.ExecuteSql2(strsql)

            If rs.HasRows Then
                Do Until rs.Read() = False
                    Dim w_NENDO As Object = CDate(rs("tb1_NENDO"))
                    Dim w_年度 As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim w_転出都道府県番号2 As String = (Val(rs("tb1_TCD"))).ToString("00")
                    Dim 表番号 As String = "9"
                    Dim 連番 As String = "14"
                    sW = ""
                    ' With year 2023 and code 47, the key is "202347914", followed by the eight
                    ' values in the order they are selected.
                    sW = sW & w_年度 & w_転出都道府県番号2 & 表番号 & 連番
                    sW = sW & "," & Val(rs("tb1_J0131"))
                    sW = sW & "," & Val(rs("tb1_J0132"))
                    sW = sW & "," & Val(rs("tb1_J0133"))
                    sW = sW & "," & Val(rs("tb1_J0135"))
                    sW = sW & "," & Val(rs("tb1_J0136"))
                    sW = sW & "," & Val(rs("tb1_J0137"))
                    sW = sW & "," & Val(rs("tb1_J0138"))
                    sW = sW & "," & Val(rs("tb1_J0139"))

                    FDFILE.WriteLine(CNM_CUT(sW))
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            FDFILE.Close()
            sync = False

        Catch ex As Exception
            Throw New Exception("J07036公FD14 " & ex.Message, ex)

        Finally

            If sync Then
                FDFILE.Close()
            End If
            ' As in the other methods, the Else branch runs here, so JISCNT grows by this call's
            ' OUTCNT.
            If StartFlag = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                ' 後始末
                rs.Dispose()
            End If
        End Try
        r = True
        Return r
    End Function

    ''' <summary>
    ''' Writes serial-15 lines with eight values per row: J0141 to J0143 and J0145 to J0149. Its
    ''' structure matches J07036公FD12.
    ''' </summary>
    Public Function J07036公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim sW As String = ""
        Dim strHouji As String
        Dim sync As Boolean = False
        Dim StartFlag As Boolean = False
        strsql = "select "
        strsql = strsql & " tb1.NENDO As tb1_NENDO"
        strsql = strsql & ",tb1.TCD As tb1_TCD"
        strsql = strsql & ",tb1.J0141 As tb1_J0141"
        strsql = strsql & ",tb1.J0142 As tb1_J0142"
        strsql = strsql & ",tb1.J0143 As tb1_J0143"
        strsql = strsql & ",tb1.J0145 As tb1_J0145"
        strsql = strsql & ",tb1.J0146 As tb1_J0146"
        strsql = strsql & ",tb1.J0147 As tb1_J0147"
        strsql = strsql & ",tb1.J0148 As tb1_J0148"
        strsql = strsql & ",tb1.J0149 As tb1_J0149"
        strsql = strsql & " from JISY0833公 As tb1 "
        strsql = strsql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                        & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                        & " and   tb1.HCD=999 "
        r = False
        'データを取得するためのSQL文 
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim FDFILE As New StreamWriter(pPATH, True, enc)

        sync = True
        StartFlag = True
        Try
            OUTCNT = 0
            ''クエリの発行
            ''複数行を返すクエリの場合は Reader を使用する
            rs = dbj.ExecuteSql2(strsql)

            If rs.HasRows Then
                Do Until rs.Read() = False
                    Dim w_NENDO As Object = CDate(rs("tb1_NENDO"))
                    Dim w_年度 As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    ' A prefecture value of 13 gives "13", so the key for 2023 is "202313915".
                    Dim w_転出都道府県番号2 As String = (Val(rs("tb1_TCD"))).ToString("00")
                    Dim 表番号 As String = "9"
                    Dim 連番 As String = "15"
                    sW = ""
                    sW = sW & w_年度 & w_転出都道府県番号2 & 表番号 & 連番
                    sW = sW & "," & Val(rs("tb1_J0141"))
                    sW = sW & "," & Val(rs("tb1_J0142"))
                    sW = sW & "," & Val(rs("tb1_J0143"))
                    sW = sW & "," & Val(rs("tb1_J0145"))
                    sW = sW & "," & Val(rs("tb1_J0146"))
                    sW = sW & "," & Val(rs("tb1_J0147"))
                    sW = sW & "," & Val(rs("tb1_J0148"))
                    sW = sW & "," & Val(rs("tb1_J0149"))

                    FDFILE.WriteLine(CNM_CUT(sW))
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            FDFILE.Close()
            sync = False

        Catch ex As Exception
            ' The message starts with J07036公FD15, which tells a failure here apart from the same
            ' step in the sibling methods.
            Throw New Exception("J07036公FD15 " & ex.Message, ex)

        Finally

            If sync Then
                FDFILE.Close()
            End If
            If StartFlag = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                ' 後始末
                rs.Dispose()
            End If
        End Try
        r = True
        Return r
    End Function

    ''' <summary>
    ''' Writes serial-16 lines with two values per row, J0151 and J0152. Its structure matches
    ''' J07036公FD13.
    ''' </summary>
    Public Function J07036公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim sW As String = ""
        Dim strHouji As String
        Dim sync As Boolean = False
        Dim StartFlag As Boolean = False
        strsql = "select "
        strsql = strsql & " tb1.NENDO As tb1_NENDO"
        strsql = strsql & ",tb1.TCD As tb1_TCD"
        strsql = strsql & ",tb1.J0151 As tb1_J0151"
        strsql = strsql & ",tb1.J0152 As tb1_J0152"
        strsql = strsql & " from JISY0833公 As tb1 "
        strsql = strsql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                        & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                        & " and   tb1.HCD=999 "
        r = False
        'データを取得するためのSQL文 
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim FDFILE As New StreamWriter(pPATH, True, enc)

        sync = True
        StartFlag = True
        Try
            OUTCNT = 0
            ''クエリの発行
            ''複数行を返すクエリの場合は Reader を使用する
            rs = dbj.ExecuteSql2(strsql)

            If rs.HasRows Then
                Do Until rs.Read() = False
                    Dim w_NENDO As Object = CDate(rs("tb1_NENDO"))
                    Dim w_年度 As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim w_転出都道府県番号2 As String = (Val(rs("tb1_TCD"))).ToString("00")
                    Dim 表番号 As String = "9"
                    Dim 連番 As String = "16"
                    sW = ""
                    ' A row for 2023 with code 1 gives the key "202301916", then the two values.
                    sW = sW & w_年度 & w_転出都道府県番号2 & 表番号 & 連番
                    sW = sW & "," & Val(rs("tb1_J0151"))
                    sW = sW & "," & Val(rs("tb1_J0152"))

                    FDFILE.WriteLine(CNM_CUT(sW))
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            FDFILE.Close()
            sync = False

        Catch ex As Exception
            Throw New Exception("J07036公FD16 " & ex.Message, ex)

        Finally

            If sync Then
                FDFILE.Close()
            End If
            ' The file at pPATH is left in place even when this call wrote nothing, because the
            ' Else branch is the one that runs.
            If StartFlag = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                ' 後始末
                rs.Dispose()
            End If
        End Try
        r = True
        Return r
    End Function

    ''' <summary>
    ''' Writes serial-17 lines with eight values per row: J0161 to J0163 and J0165 to J0169. Its
    ''' structure matches J07036公FD14 and J07036公FD15.
    ''' </summary>
    Public Function J07036公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim sW As String = ""
        Dim strHouji As String
        Dim sync As Boolean = False
        Dim StartFlag As Boolean = False
        strsql = "select "
        strsql = strsql & " tb1.NENDO As tb1_NENDO"
        strsql = strsql & ",tb1.TCD As tb1_TCD"
        strsql = strsql & ",tb1.J0161 As tb1_J0161"
        strsql = strsql & ",tb1.J0162 As tb1_J0162"
        strsql = strsql & ",tb1.J0163 As tb1_J0163"
        strsql = strsql & ",tb1.J0165 As tb1_J0165"
        strsql = strsql & ",tb1.J0166 As tb1_J0166"
        strsql = strsql & ",tb1.J0167 As tb1_J0167"
        strsql = strsql & ",tb1.J0168 As tb1_J0168"
        strsql = strsql & ",tb1.J0169 As tb1_J0169"
        strsql = strsql & " from JISY0833公 As tb1 "
        strsql = strsql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                        & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                        & " and   tb1.HCD=999 "
        r = False
        'データを取得するためのSQL文 
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim FDFILE As New StreamWriter(pPATH, True, enc)

        sync = True
        StartFlag = True
        Try
            OUTCNT = 0
            ''クエリの発行
            ''複数行を返すクエリの場合は Reader を使用する
            rs = dbj.ExecuteSql2(strsql)

            If rs.HasRows Then
                Do Until rs.Read() = False
                    Dim w_NENDO As Object = CDate(rs("tb1_NENDO"))
                    Dim w_年度 As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim w_転出都道府県番号2 As String = (Val(rs("tb1_TCD"))).ToString("00")
                    Dim 表番号 As String = "9"
                    Dim 連番 As String = "17"
                    sW = ""
                    ' With year 2023 and code 5, the key is "202305917". Appending one value per
                    ' selected column keeps the field positions fixed for every row.
                    sW = sW & w_年度 & w_転出都道府県番号2 & 表番号 & 連番
                    sW = sW & "," & Val(rs("tb1_J0161"))
                    sW = sW & "," & Val(rs("tb1_J0162"))
                    sW = sW & "," & Val(rs("tb1_J0163"))
                    sW = sW & "," & Val(rs("tb1_J0165"))
                    sW = sW & "," & Val(rs("tb1_J0166"))
                    sW = sW & "," & Val(rs("tb1_J0167"))
                    sW = sW & "," & Val(rs("tb1_J0168"))
                    sW = sW & "," & Val(rs("tb1_J0169"))

                    FDFILE.WriteLine(CNM_CUT(sW))
                    OUTCNT = OUTCNT + 1

                Loop
            End If

            FDFILE.Close()
            sync = False

        Catch ex As Exception
            ' Because the Finally still adds OUTCNT to JISCNT, lines written before the failure
            ' are counted even though the exception propagates.
            Throw New Exception("J07036公FD17 " & ex.Message, ex)

        Finally

            If sync Then
                FDFILE.Close()
            End If
            If StartFlag = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                ' 後始末
                rs.Dispose()
            End If
        End Try
        ' As in the other methods, a caller that gets back a value can rely on it being True.
        ' Failures arrive only as the exception wrapped above.
        r = True
        Return r
    End Function

End Class
