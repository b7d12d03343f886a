' Exports summary rows of table JISY10公 to a comma-separated text file in code page 932, with one
' method for each output section. Each method selects the rows for one year value and one numeric
' TCD, with HCD 999 and DIV 01 (J09002 methods) or DIV 02 (J09003 methods). It builds a key from
' the four-digit year, the two-digit TCD, class "9" and a section code, then adds the chosen J
' columns. J09003公FD01 is the only method here that truncates the file and may delete it when
' nothing was written; the others append after whatever the file already holds. All of them share
' the class fields OUTCNT, which is reset on each call, and JISCNT, which totals the rows written
' across calls.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30
    'functionCtl/////////////////////////////////////////////
    Public Function J09002公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes section 03 of the J09002 group to pPATH, one line for each matching row, with
        ' seven values J0511 to J0562 after the key. Returns True whenever it returns at all; a
        ' failure in the query or the write loop reaches the caller as an exception whose message
        ' starts with the method name.
        Dim rtn As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTRING As String = ""
        Dim OUTSTR As String = ""

        ' The writer is opened before the Try, so a failure creating the file (bad path, locked
        ' file) propagates unwrapped and the Finally cleanup does not run.
        Dim sw As StreamWriter
        ' OPENF tracks whether the writer still needs closing. While NODATEF is False, the Finally
        ' may delete a file that ends up with no rows from this call.
        Dim OPENF As Boolean = False
        Dim NODATEF As Boolean = False

        SQLSTRING = "select "
        SQLSTRING = SQLSTRING & " tb1.NENDO As tb1_NENDO"
        SQLSTRING = SQLSTRING & ",tb1.TCD As tb1_TCD"
        SQLSTRING = SQLSTRING & ",tb1.J0511 As tb1_J0511"
        SQLSTRING = SQLSTRING & ",tb1.J0521 As tb1_J0521"
        SQLSTRING = SQLSTRING & ",tb1.J0531 As tb1_J0531"
        SQLSTRING = SQLSTRING & ",tb1.J0532 As tb1_J0532"
        SQLSTRING = SQLSTRING & ",tb1.J0533 As tb1_J0533"
        SQLSTRING = SQLSTRING & ",tb1.J0561 As tb1_J0561"
        SQLSTRING = SQLSTRING & ",tb1.J0562 As tb1_J0562"
        SQLSTRING = SQLSTRING & " from JISY10公 As tb1 "
        ' Single quotes in the year parameter are doubled so the value stays inside the SQL
        ' literal; a'b becomes 'a''b'.
        SQLSTRING = SQLSTRING & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps the leading numeric part of the text, so "13" gives 13, "07" gives 7, and text
        ' with no leading digits gives 0. Only a number reaches the SQL.
        SQLSTRING = SQLSTRING & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & ""
        SQLSTRING = SQLSTRING & "   and   tb1.HCD=999"
        SQLSTRING = SQLSTRING & "   and   tb1.DIV=01 "

        rtn = False

        ' Code page 932 is the Japanese Shift-JIS encoding, so the file bytes follow it rather
        ' than UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode writes after any existing content and creates the file if it is absent.
        sw = New StreamWriter(pPATH, True, enc)
        OPENF = True
        ' Setting this True means the Finally never deletes the file here, even when this section
        ' has no rows, so sections already in the file survive.
        NODATEF = True
        Try
            ' OUTCNT is a class field. It is reset here so it counts only this call's lines, and
            ' the Finally adds it to the running total JISCNT.
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTRING)

            ' With no matching rows the loop is skipped and the file is left unchanged.
            If RS.HasRows() = True Then

                While RS.Read = True

                    ' NENDO must be something DateTime.Parse accepts; only its year is kept, as
                    ' four digits. A value that fails to parse throws and ends the section early.
                    Dim WORK_NENDO As String = DateTime.Parse(RS.Item("tb1_NENDO")).ToString("yyyy")
                    ' The code is zero-padded to two digits: 5 gives "05", 13 gives "13", and
                    ' three digits stay as they are.
                    Dim WORK_TCD As String = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim WORK_CLASS As String = "9"
                    Dim WORK_DIV As String = "03"

                    OUTSTR = ""
                    ' The key joins year, code, class and section without separators, so year Y
                    ' with code 5 gives Y followed by "05903".
                    OUTSTR = OUTSTR & WORK_NENDO & WORK_TCD & WORK_CLASS & WORK_DIV

                    ' Val writes each numeric column in plain number form, so stored text "12.50"
                    ' prints as 12.5 and non-numeric text prints as 0.
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0511"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0521"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0531"))
                    ' J0532 is concatenated without Val, so its stored text is written unchanged,
                    ' including any non-numeric characters.
                    OUTSTR = OUTSTR & "," & RS.Item("tb1_J0532")
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0533"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0561"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0562"))

                    ' CNM_CUT receives the whole joined line before it is written; WriteLine adds
                    ' one line terminator for each row.
                    sw.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing inside the Try flushes the buffered text, and clearing OPENF stops the
            ' Finally from closing the writer a second time.
            sw.Close()
            OPENF = False
        Catch ex As Exception
            ' The error is wrapped with the method name and the original is kept as
            ' InnerException; the Finally still runs before the exception reaches the caller.
            Throw New Exception("J09002公FD03 " & ex.Message, ex)
        Finally
            If OPENF Then
                sw.Close()
            End If
            ' NODATEF is True in this method, so the delete branch is never taken. Rows counted
            ' before a failure are still added to JISCNT.
            If NODATEF = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' RS stays Nothing if ExecuteSql2 threw, which is why it is checked before Dispose.
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        ' This line is reached only when nothing threw, so the result is always True and callers
        ' detect failure through the exception.
        rtn = True

        Return rtn
    End Function
    ''' <summary>
    ''' Section 04 of the J09002 group follows the same flow as J09002公FD03 and reads the same DIV
    ''' 01 rows, but writes only J0051, J0061 and J0071 after a key ending in "904".
    ''' </summary>
    Public Function J09002公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTRING As String = ""
        Dim OUTSTR As String = ""

        Dim sw As StreamWriter
        Dim OPENF As Boolean = False
        Dim NODATEF As Boolean = False

        SQLSTRING = "select "
        SQLSTRING = SQLSTRING & " tb1.NENDO As tb1_NENDO"
        SQLSTRING = SQLSTRING & ",tb1.TCD As tb1_TCD"
        SQLSTRING = SQLSTRING & ",tb1.J0051 As tb1_J0051"
        SQLSTRING = SQLSTRING & ",tb1.J0061 As tb1_J0061"
        SQLSTRING = SQLSTRING & ",tb1.J0071 As tb1_J0071"
        SQLSTRING = SQLSTRING & " from JISY10公 As tb1 "
        SQLSTRING = SQLSTRING & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTRING = SQLSTRING & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & ""
        SQLSTRING = SQLSTRING & "   and   tb1.HCD=999"
        SQLSTRING = SQLSTRING & "   and   tb1.DIV=01 "

        rtn = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, enc)
        OPENF = True
        NODATEF = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTRING)

            If RS.HasRows() = True Then

                While RS.Read = True

                    Dim WORK_NENDO As String = DateTime.Parse(RS.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WORK_TCD As String = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim WORK_CLASS As String = "9"
                    ' The section code appears only in the key; it does not filter rows, which
                    ' DIV=01 selects above.
                    Dim WORK_DIV As String = "04"

                    OUTSTR = ""
                    OUTSTR = OUTSTR & WORK_NENDO & WORK_TCD & WORK_CLASS & WORK_DIV

                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0051"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0061"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0071"))

                    sw.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            OPENF = False
        Catch ex As Exception
            Throw New Exception("J09002公FD04 " & ex.Message, ex)
        Finally
            If OPENF Then
                sw.Close()
            End If
            ' This is never true here because NODATEF was set True, so the lines written are
            ' always added to JISCNT.
            If NODATEF = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        rtn = True

        Return rtn
    End Function
    ''' <summary>
    ''' Section 01 of the J09003 group is the one method here that starts the file fresh: it
    ''' truncates pPATH, writes five values from DIV 02 rows, and removes the file again if no row
    ''' was written. Calling it after an appending method erases that method's lines.
    ''' </summary>
    Public Function J09003公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTRING As String = ""
        Dim OUTSTR As String = ""

        Dim sw As StreamWriter
        Dim OPENF As Boolean = False
        ' NODATEF stays False here, unlike in the appending methods, so an empty result deletes
        ' the file.
        Dim NODATEF As Boolean = False

        SQLSTRING = "select "
        SQLSTRING = SQLSTRING & " tb1.NENDO As tb1_NENDO"
        SQLSTRING = SQLSTRING & ",tb1.TCD As tb1_TCD"
        SQLSTRING = SQLSTRING & ",tb1.J0111 As tb1_J0111"
        SQLSTRING = SQLSTRING & ",tb1.J0121 As tb1_J0121"
        SQLSTRING = SQLSTRING & ",tb1.J0131 As tb1_J0131"
        SQLSTRING = SQLSTRING & ",tb1.J0132 As tb1_J0132"
        SQLSTRING = SQLSTRING & ",tb1.J0133 As tb1_J0133"
        SQLSTRING = SQLSTRING & " from JISY10公 As tb1 "
        SQLSTRING = SQLSTRING & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTRING = SQLSTRING & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & ""
        SQLSTRING = SQLSTRING & "   and   tb1.HCD=999"
        ' DIV 02 selects the rows for every J09003 method, while the J09002 methods read DIV 01.
        SQLSTRING = SQLSTRING & "   and   tb1.DIV=02 "

        rtn = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False overwrites the file, discarding any earlier content of pPATH, including lines from
        ' other sections.
        sw = New StreamWriter(pPATH, False, enc)
        OPENF = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTRING)

            If RS.HasRows() = True Then

                While RS.Read = True

                    Dim WORK_NENDO As String = DateTime.Parse(RS.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WORK_TCD As String = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim WORK_CLASS As String = "9"
                    Dim WORK_DIV As String = "01"

                    OUTSTR = ""
                    OUTSTR = OUTSTR & WORK_NENDO & WORK_TCD & WORK_CLASS & WORK_DIV

                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0111"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0121"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0131"))
                    ' J0132 is written unconverted, like the fourth value in J09002公FD03 and in
                    ' the other J09003 sections.
                    OUTSTR = OUTSTR & "," & RS.Item("tb1_J0132")
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0133"))

                    sw.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            OPENF = False
        Catch ex As Exception
            Throw New Exception("J09003公FD01 " & ex.Message, ex)
        Finally
            If OPENF Then
                sw.Close()
            End If
            ' Worked case: with no rows, OUTCNT stays 0 and the freshly created empty file exists,
            ' so it is deleted and JISCNT is unchanged. With 3 rows the file stays and JISCNT
            ' grows by 3. If a failure occurs after some rows are written, the partial file is
            ' kept.
            If NODATEF = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        rtn = True

        Return rtn
    End Function
    ''' <summary>
    ''' Section 02 of the J09003 group appends J0211, J0221, J0231, J0232 and J0233 from the DIV 02
    ''' rows under a key ending in "902".
    ''' </summary>
    Public Function J09003公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTRING As String = ""
        Dim OUTSTR As String = ""

        Dim sw As StreamWriter
        Dim OPENF As Boolean = False
        Dim NODATEF As Boolean = False

        SQLSTRING = "select "
        SQLSTRING = SQLSTRING & " tb1.NENDO As tb1_NENDO"
        SQLSTRING = SQLSTRING & ",tb1.TCD As tb1_TCD"
        SQLSTRING = SQLSTRING & ",tb1.J0211 As tb1_J0211"
        SQLSTRING = SQLSTRING & ",tb1.J0221 As tb1_J0221"
        SQLSTRING = SQLSTRING & ",tb1.J0231 As tb1_J0231"
        SQLSTRING = SQLSTRING & ",tb1.J0232 As tb1_J0232"
        SQLSTRING = SQLSTRING & ",tb1.J0233 As tb1_J0233"
        SQLSTRING = SQLSTRING & " from JISY10公 As tb1 "
        SQLSTRING = SQLSTRING & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTRING = SQLSTRING & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & ""
        SQLSTRING = SQLSTRING & "   and   tb1.HCD=999"
        SQLSTRING = SQLSTRING & "   and   tb1.DIV=02 "

        rtn = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, enc)
        OPENF = True
        NODATEF = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTRING)

            If RS.HasRows() = True Then

                While RS.Read = True

                    Dim WORK_NENDO As String = DateTime.Parse(RS.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WORK_TCD As String = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim WORK_CLASS As String = "9"
                    Dim WORK_DIV As String = "02"

                    OUTSTR = ""
                    OUTSTR = OUTSTR & WORK_NENDO & WORK_TCD & WORK_CLASS & WORK_DIV

                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0211"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0221"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0231"))
                    ' J0232 is written as stored, without Val.
                    OUTSTR = OUTSTR & "," & RS.Item("tb1_J0232")
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0233"))

                    sw.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            OPENF = False
        Catch ex As Exception
            Throw New Exception("J09003公FD02 " & ex.Message, ex)
        Finally
            If OPENF Then
                sw.Close()
            End If
            ' The delete branch cannot run here because NODATEF is True; an empty section simply
            ' adds nothing to the file or to JISCNT.
            If NODATEF = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        rtn = True

        Return rtn
    End Function
    ''' <summary>
    ''' Section 03 of the J09003 group has the same shape as J09003公FD02, with columns J0311 to
    ''' J0333 and a key ending in "903".
    ''' </summary>
    Public Function J09003公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTRING As String = ""
        Dim OUTSTR As String = ""

        Dim sw As StreamWriter
        Dim OPENF As Boolean = False
        Dim NODATEF As Boolean = False

        SQLSTRING = "select "
        SQLSTRING = SQLSTRING & " tb1.NENDO As tb1_NENDO"
        SQLSTRING = SQLSTRING & ",tb1.TCD As tb1_TCD"
        SQLSTRING = SQLSTRING & ",tb1.J0311 As tb1_J0311"
        SQLSTRING = SQLSTRING & ",tb1.J0321 As tb1_J0321"
        SQLSTRING = SQLSTRING & ",tb1.J0331 As tb1_J0331"
        SQLSTRING = SQLSTRING & ",tb1.J0332 As tb1_J0332"
        SQLSTRING = SQLSTRING & ",tb1.J0333 As tb1_J0333"
        SQLSTRING = SQLSTRING & " from JISY10公 As tb1 "
        SQLSTRING = SQLSTRING & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTRING = SQLSTRING & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & ""
        SQLSTRING = SQLSTRING & "   and   tb1.HCD=999"
        SQLSTRING = SQLSTRING & "   and   tb1.DIV=02 "

        rtn = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, enc)
        OPENF = True
        NODATEF = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTRING)

            If RS.HasRows() = True Then

                While RS.Read = True

                    Dim WORK_NENDO As String = DateTime.Parse(RS.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WORK_TCD As String = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim WORK_CLASS As String = "9"
                    ' J09002公FD03 uses the same section code, so for equal year and code the lines
                    ' from the two methods have identical keys and differ only in their values.
                    Dim WORK_DIV As String = "03"

                    OUTSTR = ""
                    OUTSTR = OUTSTR & WORK_NENDO & WORK_TCD & WORK_CLASS & WORK_DIV

                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0311"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0321"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0331"))
                    OUTSTR = OUTSTR & "," & RS.Item("tb1_J0332")
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0333"))

                    sw.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            OPENF = False
        Catch ex As Exception
            Throw New Exception("J09003公FD03 " & ex.Message, ex)
        Finally
            If OPENF Then
                sw.Close()
            End If
            If NODATEF = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' This section's count is added to the running total; JISCNT only grows in these
                ' methods.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        rtn = True

        Return rtn
    End Function
    ''' <summary>
    ''' Section 04 of the J09003 group appends J0411 to J0433 from DIV 02 rows under a key ending in
    ''' "904", the same ending J09002公FD04 uses for its three DIV 01 values.
    ''' </summary>
    Public Function J09003公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTRING As String = ""
        Dim OUTSTR As String = ""

        Dim sw As StreamWriter
        Dim OPENF As Boolean = False
        Dim NODATEF As Boolean = False

        SQLSTRING = "select "
        SQLSTRING = SQLSTRING & " tb1.NENDO As tb1_NENDO"
        SQLSTRING = SQLSTRING & ",tb1.TCD As tb1_TCD"
        SQLSTRING = SQLSTRING & ",tb1.J0411 As tb1_J0411"
        SQLSTRING = SQLSTRING & ",tb1.J0421 As tb1_J0421"
        SQLSTRING = SQLSTRING & ",tb1.J0431 As tb1_J0431"
        SQLSTRING = SQLSTRING & ",tb1.J0432 As tb1_J0432"
        SQLSTRING = SQLSTRING & ",tb1.J0433 As tb1_J0433"
        SQLSTRING = SQLSTRING & " from JISY10公 As tb1 "
        SQLSTRING = SQLSTRING & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTRING = SQLSTRING & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & ""
        SQLSTRING = SQLSTRING & "   and   tb1.HCD=999"
        SQLSTRING = SQLSTRING & "   and   tb1.DIV=02 "

        rtn = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, enc)
        OPENF = True
        NODATEF = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTRING)

            If RS.HasRows() = True Then

                While RS.Read = True

                    Dim WORK_NENDO As String = DateTime.Parse(RS.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WORK_TCD As String = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim WORK_CLASS As String = "9"
                    Dim WORK_DIV As String = "04"

                    OUTSTR = ""
                    OUTSTR = OUTSTR & WORK_NENDO & WORK_TCD & WORK_CLASS & WORK_DIV

                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0411"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0421"))
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0431"))
                    ' J0432 bypasses Val and is written as its stored text.
                    OUTSTR = OUTSTR & "," & RS.Item("tb1_J0432")
                    OUTSTR = OUTSTR & "," & Val(RS.Item("tb1_J0433"))

                    sw.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing before the Finally flushes the data, so the file on disk is complete when
            ' the Finally runs.
            sw.Close()
            OPENF = False
        Catch ex As Exception
            Throw New Exception("J09003公FD04 " & ex.Message, ex)
        Finally
            If OPENF Then
                sw.Close()
            End If
            If NODATEF = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        ' Always True on a normal return, as in the other sections.
        rtn = True

        Return rtn
    End Function
End Class
