' Exports prefecture-level figures for one year into a Shift-JIS text file, one comma-separated
' line per matching row. Each method queries JISY0814公 or JISY093公 for the given year and
' prefecture, reading only rows with HCD 999. It builds each line from a nine-character header
' followed by its figures and writes it to pPATH. J07043公FD01 truncates the file while every other
' method appends, so within the J07043公 group FD01 has to run before FD02. OUTCNT holds the line
' count of the current call, and JISCNT, which lives outside each call, accumulates those counts
' across calls.
Partial Public Class FPDCLASSjH30
#Region "J07041公"
    ''' <summary>
    ''' Record 16: two figures from JISY0814公. Returns True on success. Any failure is rethrown with
    ''' the method name in front, so callers never receive False.
    ''' </summary>
    Public Function J07041公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader starts as Nothing and is declared outside Try, so the Finally block can tell
        ' whether the query ever returned one before disposing it.
        Dim mclsRs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mstrSql As String = ""
        Dim pOUT As String = ""
        ' bl_StreamWriter_ASA is True from the moment the writer is opened until the success path
        ' closes it, and it tells Finally whether a close is still owed.
        Dim bl_StreamWriter_ASA As Boolean = False
        ' bl_StreamWriter_FIRST is set to True by every appending method, so it stays False only
        ' in J07043公FD01, the one method here that truncates the file.
        Dim bl_StreamWriter_FIRST As Boolean = False
        ' The select aliases each column with a tb1_ prefix, and the loop reads the values back by
        ' those aliases, so a renamed alias must be changed in both places.
        mstrSql = "select "
        mstrSql += " tb1.NENDO As tb1_NENDO"
        mstrSql += ",tb1.TCD As tb1_TCD"
        mstrSql += ",tb1.J0151 As tb1_J0151"
        mstrSql += ",tb1.J0152 As tb1_J0152"
        mstrSql += " from JISY0814公 As tb1 "
        ' The year is quoted, with embedded quotes doubled. The prefecture goes through Val, so
        ' only its leading number reaches the SQL: "13" gives 13, and text with no leading digits
        ' gives 0.
        mstrSql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                   "   and   tb1.HCD=999 "
        J07041公FD16 = False
        ' Code page 932 is Shift-JIS. Append mode keeps lines written by earlier methods. The
        ' writer is created before Try, so a failure to open the file is not wrapped with the
        ' method name.
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        bl_StreamWriter_ASA = True
        ' Marks an appending run, which the Finally block never deletes even when no rows are
        ' written.
        bl_StreamWriter_FIRST = True
        Try
            ' OUTCNT is reset inside Try and counts only this call's lines. Finally reads it to
            ' choose between deleting the file and adding to JISCNT. If the query throws, it stays
            ' 0.
            OUTCNT = 0
            ' The reader returned by dbj.ExecuteSql2 is read forward once. A failure while running
            ' the query is caught below and rethrown with the method name in front.
            mclsRs = dbj.ExecuteSql2(mstrSql)
            ' With no matching rows the loop is skipped, nothing is written and OUTCNT stays 0,
            ' which is what the Finally block tests.
            If mclsRs.HasRows Then
                ' Every row the reader returns yields one line, in the order the reader delivers
                ' them.
                Do While mclsRs.Read()
                    Dim w_年度 As Date = mclsRs("tb1_NENDO")
                    ' The header is 9 characters. A NENDO that parses to a date in 2018, with TCD
                    ' 13 and record 16, gives "201813916", and each figure follows after a comma.
                    Dim 年度 As String = Date.Parse(mclsRs("tb1_NENDO")).ToString("yyyy")
                    ' "00" pads to two digits, so 1 becomes "01". A code above 99 would widen the
                    ' header.
                    Dim 都道府県 As String = Val(mclsRs("tb1_TCD")).ToString("00")
                    ' The data type digit is "9" in every method here, so only the record number
                    ' tells the lines of different methods apart.
                    Dim データ種 As String = "9"
                    Dim レコード番号 As String = "16"
                    '固定長の場合
                    pOUT = ""
                    pOUT = pOUT & 年度 _
                         & 都道府県 _
                         & データ種 _
                         & レコード番号
                    ' Val takes the leading numeric part of the value, and 0 when there is none.
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0151"))
                    ' Val returns a Double, so a stored 12.50 is written as 12.5 and 3.0 as 3. The
                    ' figures follow the column order of the select.
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0152"))
                    ' CNM_CUT is applied to the whole assembled line, header included. WriteLine
                    ' then ends the line with the writer's NewLine, which defaults to
                    ' Environment.NewLine.
                    sw.WriteLine(CNM_CUT(pOUT))
                    ' The count goes up only after WriteLine returns, so a row that fails part way
                    ' through is not counted.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Closing here flushes the file before True is returned. Clearing the flag stops the
            ' Finally block from closing it twice.
            sw.Close()
            bl_StreamWriter_ASA = False
            J07041公FD16 = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the new message is the method
            ' name, a space and the original text.
            Throw New Exception("J07041公FD16 " & ex.Message, ex)
        Finally
            ' This also runs on failure. The writer is closed before any delete, because an open
            ' file cannot be deleted.
            If bl_StreamWriter_ASA = True Then sw.Close()

            ' Only a run that created the file and wrote nothing deletes it, so no empty file is
            ' left behind. Rows written before a failure are still added to JISCNT.
            If bl_StreamWriter_FIRST = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file handling, so it is released on success
            ' and on failure alike.
            If Not mclsRs Is Nothing Then mclsRs.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Record 17: eight figures from JISY0814公, appended under the same rules as record 16.
    ''' </summary>
    Public Function J07041公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim mclsRs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mstrSql As String = ""
        Dim pOUT As String = ""
        Dim bl_StreamWriter_ASA As Boolean = False
        Dim bl_StreamWriter_FIRST As Boolean = False
        mstrSql = "select "
        mstrSql += " tb1.NENDO As tb1_NENDO"
        mstrSql += ",tb1.TCD As tb1_TCD"
        mstrSql += ",tb1.J0161 As tb1_J0161"
        mstrSql += ",tb1.J0162 As tb1_J0162"
        mstrSql += ",tb1.J0163 As tb1_J0163"
        ' J0164 is not selected, so the eight figures are J0161 to J0163 followed by J0165 to
        ' J0169.
        mstrSql += ",tb1.J0165 As tb1_J0165"
        mstrSql += ",tb1.J0166 As tb1_J0166"
        mstrSql += ",tb1.J0167 As tb1_J0167"
        mstrSql += ",tb1.J0168 As tb1_J0168"
        mstrSql += ",tb1.J0169 As tb1_J0169"
        mstrSql += " from JISY0814公 As tb1 "
        mstrSql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                   "   and   tb1.HCD=999 "
        J07041公FD17 = False
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        bl_StreamWriter_ASA = True
        bl_StreamWriter_FIRST = True
        Try
            OUTCNT = 0
            mclsRs = dbj.ExecuteSql2(mstrSql)
            If mclsRs.HasRows Then
                Do While mclsRs.Read()
                    Dim w_年度 As Date = mclsRs("tb1_NENDO")
                    ' Date.Parse reads NENDO with the current culture. A value it cannot read
                    ' throws, and the rethrow below ends the export.
                    Dim 年度 As String = Date.Parse(mclsRs("tb1_NENDO")).ToString("yyyy")
                    Dim 都道府県 As String = Val(mclsRs("tb1_TCD")).ToString("00")
                    Dim データ種 As String = "9"
                    ' With a 2018 year and TCD 13, the header of this record is "201813917".
                    Dim レコード番号 As String = "17"
                    '固定長の場合
                    pOUT = ""
                    pOUT = pOUT & 年度 _
                         & 都道府県 _
                         & データ種 _
                         & レコード番号
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0161"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0162"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0163"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0165"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0166"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0167"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0168"))
                    ' The line ends with J0169, giving the nine-character header followed by eight
                    ' comma-separated values.
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0169"))
                    sw.WriteLine(CNM_CUT(pOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            bl_StreamWriter_ASA = False
            J07041公FD17 = True
        Catch ex As Exception
            Throw New Exception("J07041公FD17 " & ex.Message, ex)
        Finally
            If bl_StreamWriter_ASA = True Then sw.Close()

            ' OUTCNT here is this call's own count, because it was reset at the start of Try.
            If bl_StreamWriter_FIRST = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not mclsRs Is Nothing Then mclsRs.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Record 18: eight figures from JISY0814公, appended under the same rules as record 16.
    ''' </summary>
    Public Function J07041公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim mclsRs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mstrSql As String = ""
        Dim pOUT As String = ""
        Dim bl_StreamWriter_ASA As Boolean = False
        Dim bl_StreamWriter_FIRST As Boolean = False
        mstrSql = "select "
        mstrSql += " tb1.NENDO As tb1_NENDO"
        mstrSql += ",tb1.TCD As tb1_TCD"
        mstrSql += ",tb1.J0171 As tb1_J0171"
        mstrSql += ",tb1.J0172 As tb1_J0172"
        mstrSql += ",tb1.J0173 As tb1_J0173"
        ' J0174 is not selected, so the eight figures are J0171 to J0173 followed by J0175 to
        ' J0179.
        mstrSql += ",tb1.J0175 As tb1_J0175"
        mstrSql += ",tb1.J0176 As tb1_J0176"
        mstrSql += ",tb1.J0177 As tb1_J0177"
        mstrSql += ",tb1.J0178 As tb1_J0178"
        mstrSql += ",tb1.J0179 As tb1_J0179"
        mstrSql += " from JISY0814公 As tb1 "
        mstrSql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                   "   and   tb1.HCD=999 "
        J07041公FD18 = False
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        bl_StreamWriter_ASA = True
        bl_StreamWriter_FIRST = True
        Try
            OUTCNT = 0
            mclsRs = dbj.ExecuteSql2(mstrSql)
            If mclsRs.HasRows Then
                Do While mclsRs.Read()
                    Dim w_年度 As Date = mclsRs("tb1_NENDO")
                    Dim 年度 As String = Date.Parse(mclsRs("tb1_NENDO")).ToString("yyyy")
                    Dim 都道府県 As String = Val(mclsRs("tb1_TCD")).ToString("00")
                    Dim データ種 As String = "9"
                    ' With TCD 5, the header becomes the year followed by "05918", since the
                    ' prefecture is padded to two digits.
                    Dim レコード番号 As String = "18"
                    '固定長の場合
                    pOUT = ""
                    pOUT = pOUT & 年度 _
                         & 都道府県 _
                         & データ種 _
                         & レコード番号
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0171"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0172"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0173"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0175"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0176"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0177"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0178"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0179"))
                    sw.WriteLine(CNM_CUT(pOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            bl_StreamWriter_ASA = False
            J07041公FD18 = True
        Catch ex As Exception
            Throw New Exception("J07041公FD18 " & ex.Message, ex)
        Finally
            If bl_StreamWriter_ASA = True Then sw.Close()

            If bl_StreamWriter_FIRST = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' A successful call adds its row count to JISCNT, so after FD16 writes one line
                ' and FD18 writes one line, JISCNT has grown by 2.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not mclsRs Is Nothing Then mclsRs.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Record 19: two figures from JISY0814公, appended under the same rules as record 16.
    ''' </summary>
    Public Function J07041公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim mclsRs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mstrSql As String = ""
        Dim pOUT As String = ""
        Dim bl_StreamWriter_ASA As Boolean = False
        Dim bl_StreamWriter_FIRST As Boolean = False
        mstrSql = "select "
        mstrSql += " tb1.NENDO As tb1_NENDO"
        mstrSql += ",tb1.TCD As tb1_TCD"
        ' This record has only two figures, J0181 and J0182, so each line holds the header, two
        ' commas and two values.
        mstrSql += ",tb1.J0181 As tb1_J0181"
        mstrSql += ",tb1.J0182 As tb1_J0182"
        mstrSql += " from JISY0814公 As tb1 "
        mstrSql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                   "   and   tb1.HCD=999 "
        J07041公FD19 = False
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        bl_StreamWriter_ASA = True
        bl_StreamWriter_FIRST = True
        Try
            OUTCNT = 0
            mclsRs = dbj.ExecuteSql2(mstrSql)
            If mclsRs.HasRows Then
                Do While mclsRs.Read()
                    Dim w_年度 As Date = mclsRs("tb1_NENDO")
                    Dim 年度 As String = Date.Parse(mclsRs("tb1_NENDO")).ToString("yyyy")
                    Dim 都道府県 As String = Val(mclsRs("tb1_TCD")).ToString("00")
                    Dim データ種 As String = "9"
                    ' Apart from the record number and the selected columns, the body matches
                    ' J07041公FD16, so any change to the shared line layout has to be made in each
                    ' method.
                    Dim レコード番号 As String = "19"
                    '固定長の場合
                    pOUT = ""
                    pOUT = pOUT & 年度 _
                         & 都道府県 _
                         & データ種 _
                         & レコード番号
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0181"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0182"))
                    sw.WriteLine(CNM_CUT(pOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            bl_StreamWriter_ASA = False
            J07041公FD19 = True
        Catch ex As Exception
            Throw New Exception("J07041公FD19 " & ex.Message, ex)
        Finally
            If bl_StreamWriter_ASA = True Then sw.Close()

            If bl_StreamWriter_FIRST = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not mclsRs Is Nothing Then mclsRs.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Record 20: three figures from JISY0814公, appended under the same rules as record 16.
    ''' </summary>
    Public Function J07041公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim mclsRs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mstrSql As String = ""
        Dim pOUT As String = ""
        Dim bl_StreamWriter_ASA As Boolean = False
        Dim bl_StreamWriter_FIRST As Boolean = False
        mstrSql = "select "
        mstrSql += " tb1.NENDO As tb1_NENDO"
        mstrSql += ",tb1.TCD As tb1_TCD"
        mstrSql += ",tb1.J0191 As tb1_J0191"
        mstrSql += ",tb1.J0192 As tb1_J0192"
        ' J0193 is selected like the other columns but is handled differently when the line is
        ' built below.
        mstrSql += ",tb1.J0193 As tb1_J0193"
        mstrSql += " from JISY0814公 As tb1 "
        mstrSql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                   "   and   tb1.HCD=999 "
        J07041公FD20 = False
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        bl_StreamWriter_ASA = True
        bl_StreamWriter_FIRST = True
        Try
            OUTCNT = 0
            mclsRs = dbj.ExecuteSql2(mstrSql)
            If mclsRs.HasRows Then
                Do While mclsRs.Read()
                    Dim w_年度 As Date = mclsRs("tb1_NENDO")
                    Dim 年度 As String = Date.Parse(mclsRs("tb1_NENDO")).ToString("yyyy")
                    Dim 都道府県 As String = Val(mclsRs("tb1_TCD")).ToString("00")
                    Dim データ種 As String = "9"
                    Dim レコード番号 As String = "20"
                    '固定長の場合
                    pOUT = ""
                    pOUT = pOUT & 年度 _
                         & 都道府県 _
                         & データ種 _
                         & レコード番号
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0191"))
                    ' The first two figures pass through Val, so a non-numeric value in either
                    ' becomes 0.
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0192"))
                    ' This column is written as returned, not through Val, so text or an empty
                    ' value reaches the file unchanged.
                    pOUT = pOUT & "," & mclsRs("tb1_J0193")
                    sw.WriteLine(CNM_CUT(pOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            bl_StreamWriter_ASA = False
            J07041公FD20 = True
        Catch ex As Exception
            Throw New Exception("J07041公FD20 " & ex.Message, ex)
        Finally
            If bl_StreamWriter_ASA = True Then sw.Close()

            ' bl_StreamWriter_FIRST was set to True above, so this branch never deletes here. Even
            ' an empty run adds 0 to JISCNT and leaves the file in place.
            If bl_StreamWriter_FIRST = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not mclsRs Is Nothing Then mclsRs.Dispose()
        End Try
    End Function
#End Region
#Region "J07043公"
    ''' <summary>
    ''' Record 01: one figure from JISY093公. It starts the file, so it must precede the appending
    ''' methods.
    ''' </summary>
    Public Function J07043公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim mclsRs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mstrSql As String = ""
        Dim pOUT As String = ""
        Dim bl_StreamWriter_ASA As Boolean = False
        Dim bl_StreamWriter_FIRST As Boolean = False
        mstrSql = "select "
        mstrSql += " tb1.NENDO As tb1_NENDO"
        mstrSql += ",tb1.TCD As tb1_TCD"
        ' This record reads JISY093公 rather than JISY0814公, with the same year, prefecture and HCD
        ' 999 filter.
        mstrSql += ",tb1.J0001 As tb1_J0001"
        mstrSql += " from JISY093公 As tb1 "
        mstrSql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                   "   and   tb1.HCD=999 "
        J07043公FD01 = False
        ' False overwrites any existing file at pPATH. bl_StreamWriter_FIRST stays False here, so
        ' if no row matches, the new empty file is deleted in Finally.
        Dim sw As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        bl_StreamWriter_ASA = True
        Try
            ' If the query fails here, OUTCNT is still 0 and bl_StreamWriter_FIRST is False, so
            ' Finally deletes the file that was just truncated, and whatever pPATH held before is
            ' gone.
            OUTCNT = 0
            mclsRs = dbj.ExecuteSql2(mstrSql)
            If mclsRs.HasRows Then
                Do While mclsRs.Read()
                    Dim w_年度 As Date = mclsRs("tb1_NENDO")
                    Dim 年度 As String = Date.Parse(mclsRs("tb1_NENDO")).ToString("yyyy")
                    Dim 都道府県 As String = Val(mclsRs("tb1_TCD")).ToString("00")
                    Dim データ種 As String = "9"
                    ' The record number keeps its leading zero because it is a literal string, so
                    ' the header is the year, prefecture, "9" and "01".
                    Dim レコード番号 As String = "01"
                    '固定長の場合
                    pOUT = ""
                    pOUT = pOUT & 年度 _
                         & 都道府県 _
                         & データ種 _
                         & レコード番号
                    ' Decimal.Parse fails on a value that is not a number, and the rethrown
                    ' exception ends the export. The format always gives eight decimals: 1.5
                    ' becomes "1.50000000".
                    pOUT = pOUT & "," & Decimal.Parse(mclsRs("tb1_J0001")).ToString("0.00000000")
                    sw.WriteLine(CNM_CUT(pOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            bl_StreamWriter_ASA = False
            J07043公FD01 = True
        Catch ex As Exception
            Throw New Exception("J07043公FD01 " & ex.Message, ex)
        Finally
            If bl_StreamWriter_ASA = True Then sw.Close()

            ' This is the only method in which the delete branch can run, because it alone leaves
            ' bl_StreamWriter_FIRST False. That happens when OUTCNT is 0 and the file exists.
            If bl_StreamWriter_FIRST = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' When the file is deleted JISCNT is left unchanged, which makes no difference to
                ' its value because OUTCNT is 0 in that case.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not mclsRs Is Nothing Then mclsRs.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Record 02: eight figures from JISY093公, appended after the line written by FD01.
    ''' </summary>
    Public Function J07043公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim mclsRs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim mstrSql As String = ""
        Dim pOUT As String = ""
        Dim bl_StreamWriter_ASA As Boolean = False
        Dim bl_StreamWriter_FIRST As Boolean = False
        mstrSql = "select "
        mstrSql += " tb1.NENDO As tb1_NENDO"
        mstrSql += ",tb1.TCD As tb1_TCD"
        mstrSql += ",tb1.J0011 As tb1_J0011"
        mstrSql += ",tb1.J0012 As tb1_J0012"
        mstrSql += ",tb1.J0013 As tb1_J0013"
        ' J0014 is not selected, so the eight figures are J0011 to J0013 followed by J0015 to
        ' J0019.
        mstrSql += ",tb1.J0015 As tb1_J0015"
        mstrSql += ",tb1.J0016 As tb1_J0016"
        mstrSql += ",tb1.J0017 As tb1_J0017"
        mstrSql += ",tb1.J0018 As tb1_J0018"
        mstrSql += ",tb1.J0019 As tb1_J0019"
        mstrSql += " from JISY093公 As tb1 "
        mstrSql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & _
                   "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                   "   and   tb1.HCD=999 "
        J07043公FD02 = False
        ' Append mode creates the file if FD01 deleted it or never ran. An empty file made this
        ' way is kept, because this method sets bl_StreamWriter_FIRST.
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        bl_StreamWriter_ASA = True
        bl_StreamWriter_FIRST = True
        Try
            OUTCNT = 0
            mclsRs = dbj.ExecuteSql2(mstrSql)
            If mclsRs.HasRows Then
                Do While mclsRs.Read()
                    Dim w_年度 As Date = mclsRs("tb1_NENDO")
                    Dim 年度 As String = Date.Parse(mclsRs("tb1_NENDO")).ToString("yyyy")
                    Dim 都道府県 As String = Val(mclsRs("tb1_TCD")).ToString("00")
                    Dim データ種 As String = "9"
                    ' With a 2018 year and TCD 13, the header of this record is "201813902".
                    Dim レコード番号 As String = "02"
                    '固定長の場合
                    pOUT = ""
                    pOUT = pOUT & 年度 _
                         & 都道府県 _
                         & データ種 _
                         & レコード番号
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0011"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0012"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0013"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0015"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0016"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0017"))
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0018"))
                    ' Unlike FD01, which formats its single value through Decimal.Parse, these
                    ' figures go through Val, so a non-numeric value is written as 0 instead of
                    ' ending the export.
                    pOUT = pOUT & "," & Val(mclsRs("tb1_J0019"))
                    sw.WriteLine(CNM_CUT(pOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            bl_StreamWriter_ASA = False
            J07043公FD02 = True
        Catch ex As Exception
            Throw New Exception("J07043公FD02 " & ex.Message, ex)
        Finally
            If bl_StreamWriter_ASA = True Then sw.Close()

            If bl_StreamWriter_FIRST = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed after the file counts are settled, in the same order as every
            ' other method here.
            If Not mclsRs Is Nothing Then mclsRs.Dispose()
        End Try
    End Function
#End Region
End Class
