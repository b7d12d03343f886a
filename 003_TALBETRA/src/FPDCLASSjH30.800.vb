' Writes note-appendix rows (注解付記) for one year and one prefecture code from table JISY092公 into a
' comma-separated text file encoded in code page 932 (Shift_JIS), with one method per record group
' from FD09 to FD14. Each method builds a SELECT limited to rows with HCD=999, opens the output in
' append mode, reads the rows through dbj.ExecuteSql2, and writes each row as one line. A line is
' a key made of year, two-digit prefecture code, the fixed digit 9 and the group number, followed
' by that group's numeric J columns. Every method uses the class fields OUTCNT, reset on each
' call, and JISCNT, which each call raises by its row count. Errors are rethrown with the method
' name added to the front of the message.
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '***********************************************************************
    '機能：J07013公FD09 注解付記データ作成（注解付記⑨～⑫）
    '返り：
    '引数：PATH..出力先ﾊﾟｽ
    '機能説明：
    '作成日：(2018.10/30)
    '変更日：
    '***********************************************************************
    Public Function J07013公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader, and dispose it only then.
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wrstr As String = ""
        ' These two flags drive the Finally block. OutputDataFileOpen says whether sw still needs
        ' closing, and wrko takes part in deciding whether the output file is deleted.
        Dim wrko As Boolean = False
        Dim OutputDataFileOpen As Boolean = False

        Dim WK_NENDO As Date

        sqlstr = "select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ",tb1.TCD As tb1_TCD"
        sqlstr &= ",tb1.J0081 As tb1_J0081"
        sqlstr &= ",tb1.J0082 As tb1_J0082"
        sqlstr &= ",tb1.J0083 As tb1_J0083"
        sqlstr &= ",tb1.J0085 As tb1_J0085"
        sqlstr &= ",tb1.J0086 As tb1_J0086"
        sqlstr &= ",tb1.J0088 As tb1_J0088"
        sqlstr &= ",tb1.J0089 As tb1_J0089"
        sqlstr &= " from JISY092公 As tb1 "
        ' The year goes into the SQL as a quoted literal with each single quote doubled, so a
        ' value such as O'X becomes 'O''X' and cannot end the literal early.
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the prefecture argument into a number before it is placed in the SQL without
        ' quotes. Val reads leading digits only, so "07" gives 7, "13x" gives 13, and text with no
        ' leading digits gives 0, which then matches TCD=0.
        sqlstr &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        ' All the methods here use this same filter on year, prefecture and HCD, and differ only
        ' in the J columns they select and the group number they write.
        sqlstr &= "   and   tb1.HCD=999 "

        ' The result is set to False first, but the only other way out is the exception rethrown
        ' from Catch, so callers see either True or an exception.
        J07013公FD09 = False

        'ファイル作成
        Dim enc2 As Encoding = Encoding.GetEncoding(932)
        ' The second argument True opens the file for appending and creates it if absent, so
        ' successive group methods can add lines to one file. The writer is created before Try, so
        ' if opening fails the error is not wrapped and Finally does not run.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc2)  '出力
        OutputDataFileOpen = True
        ' wrko becomes True before Try and nothing here sets it back to False, so the delete
        ' branch in Finally is not taken and OUTCNT is always added to JISCNT.
        wrko = True
        Try
            ' OUTCNT is a class field rather than a local, so it is reset here to count only the
            ' lines this call writes.
            OUTCNT = 0

            Reader = dbj.ExecuteSql2(sqlstr)

            ' With no matching rows the loop is skipped and nothing is written, and the method
            ' still returns True with OUTCNT at 0.
            If Reader.HasRows Then
                Do While Reader.Read()

                    ' CDate throws if NENDO cannot be read as a date, and the Catch block then
                    ' wraps that error.
                    WK_NENDO = CDate(Reader("tb1_NENDO"))

                    Dim fd01nendo As String '1 調査年（年度）
                    Dim fd02todoufuken As String '2 都道府県コード（2桁0パディング）
                    Dim fd03daityoukbn As String '3 第一調書区分コード（区分７に沿った、一連番号）
                    Dim fd04subno As String '4 細目区分コード（第一調書区分コードに対する一連番号）
                    ' Only the four-digit year of NENDO is kept; for example, a NENDO of
                    ' 2018/04/01 gives "2018".
                    fd01nendo = DateTime.Parse(Reader("tb1_NENDO")).ToString("yyyy")
                    ' Val returns a Double, which is formatted with at least two digits: 7 gives
                    ' "07" and 13 gives "13". A code of 100 or more would take three digits and
                    ' lengthen the key.
                    fd02todoufuken = Val(Reader("tb1_TCD")).ToString("00")
                    fd03daityoukbn = "9"
                    fd04subno = "09"

                    wrstr = ""
                    ' The key joins year, prefecture, the fixed "9" and this group's "09". For
                    ' year 2018 and TCD 7 it is "201807909".
                    wrstr &= fd01nendo & fd02todoufuken & fd03daityoukbn & fd04subno
                    ' Each column passes through Val and then CStr, so the field holds a plain
                    ' number and a whole value such as 3 is written as 3. The order of these
                    ' appends fixes the order of the fields in the line.
                    wrstr &= "," & CStr(Val(Reader("tb1_J0081")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0082")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0083")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0085")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0086")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0088")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0089")))
                    ' The whole line passes through CNM_CUT before writing, so the file receives
                    ' whatever that call returns for wrstr.
                    sw.WriteLine(CNM_CUT(wrstr))

                    OUTCNT += 1
                Loop
            End If

            ' Closing inside Try flushes the buffered text. Clearing the flag afterwards keeps
            ' Finally from closing the writer a second time.
            sw.Close()
            OutputDataFileOpen = False

            J07013公FD09 = True

        Catch ex As Exception
            ' The method name is added to the front of the message and the original error is kept
            ' as the inner exception, so callers can tell which group failed.
            Throw New Exception("J07013公FD09 " & ex.Message, ex)
        Finally
            ' The flag is still True here only when an error happened after the file was opened
            ' and before the normal close.
            If OutputDataFileOpen = True Then
                sw.Close()
            End If
            ' VB's And does not short-circuit, so File.Exists is evaluated on every call even
            ' though wrko is True.
            If (wrko = False) And (OUTCNT = 0) And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT is never reset in these methods, so it keeps growing with every call and
                ' holds the total written by all groups run so far.
                JISCNT += OUTCNT
            End If

            ' Reader is still Nothing if the query call itself failed, and this check keeps
            ' Finally from calling Dispose on Nothing.
            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try
    End Function

    '***********************************************************************
    '機能：J07013公FD10 注解付記データ作成（注解付記⑬～⑯）
    '返り：
    '引数：PATH..出力先ﾊﾟｽ
    '機能説明：
    '作成日：(2018.10/30)
    '変更日：
    '***********************************************************************
    Public Function J07013公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wrstr As String = ""
        Dim wrko As Boolean = False
        Dim OutputDataFileOpen As Boolean = False

        Dim WK_NENDO As Date

        ' Selects the next block of seven J columns, J0091 to J0099 without J0094 and J0097, under
        ' the same year, prefecture and HCD filter as J07013公FD09.
        sqlstr = "select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ",tb1.TCD As tb1_TCD"
        sqlstr &= ",tb1.J0091 As tb1_J0091"
        sqlstr &= ",tb1.J0092 As tb1_J0092"
        sqlstr &= ",tb1.J0093 As tb1_J0093"
        sqlstr &= ",tb1.J0095 As tb1_J0095"
        sqlstr &= ",tb1.J0096 As tb1_J0096"
        sqlstr &= ",tb1.J0098 As tb1_J0098"
        sqlstr &= ",tb1.J0099 As tb1_J0099"
        sqlstr &= " from JISY092公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        sqlstr &= "   and   tb1.HCD=999 "

        J07013公FD10 = False

        'ファイル作成
        Dim enc2 As Encoding = Encoding.GetEncoding(932)
        ' Because the writer appends, lines from this group follow any lines already in the file,
        ' such as those from J07013公FD09 when both use the same path.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc2)  '出力
        OutputDataFileOpen = True
        wrko = True
        Try
            ' OUTCNT is reset before the query runs, so even on an early failure Finally adds only
            ' this call's partial count, 0 or more, to JISCNT.
            OUTCNT = 0

            Reader = dbj.ExecuteSql2(sqlstr)

            If Reader.HasRows Then
                Do While Reader.Read()

                    WK_NENDO = CDate(Reader("tb1_NENDO"))

                    Dim fd01nendo As String '1 調査年（年度）
                    Dim fd02todoufuken As String '2 都道府県コード（2桁0パディング）
                    Dim fd03daityoukbn As String '3 第一調書区分コード（区分７に沿った、一連番号）
                    Dim fd04subno As String '4 細目区分コード（第一調書区分コードに対する一連番号）
                    ' DateTime.Parse is applied to the same NENDO value that CDate has just
                    ' converted, and either one throws on text that is not a date.
                    fd01nendo = DateTime.Parse(Reader("tb1_NENDO")).ToString("yyyy")
                    fd02todoufuken = Val(Reader("tb1_TCD")).ToString("00")
                    fd03daityoukbn = "9"
                    ' The group number "10" tells these lines apart from other groups' lines in a
                    ' shared file. For 2018 and TCD 13 the key is "201813910".
                    fd04subno = "10"

                    wrstr = ""
                    wrstr &= fd01nendo & fd02todoufuken & fd03daityoukbn & fd04subno
                    wrstr &= "," & CStr(Val(Reader("tb1_J0091")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0092")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0093")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0095")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0096")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0098")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0099")))
                    ' Each matching row yields exactly one line, so OUTCNT equals the number of
                    ' lines this call added.
                    sw.WriteLine(CNM_CUT(wrstr))

                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            OutputDataFileOpen = False

            J07013公FD10 = True

        Catch ex As Exception
            ' The message begins with "J07013公FD10", which separates failures of this group from
            ' those of the neighbouring methods.
            Throw New Exception("J07013公FD10 " & ex.Message, ex)
        Finally
            If OutputDataFileOpen = True Then
                sw.Close()
            End If
            If (wrko = False) And (OUTCNT = 0) And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try
    End Function

    '***********************************************************************
    '機能：J07013公FD11 注解付記データ作成（注解付記⑰～⑳）
    '返り：
    '引数：PATH..出力先ﾊﾟｽ
    '機能説明：
    '作成日：(2018.10/30)
    '変更日：
    '***********************************************************************
    Public Function J07013公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wrstr As String = ""
        Dim wrko As Boolean = False
        Dim OutputDataFileOpen As Boolean = False

        Dim WK_NENDO As Date

        ' Selects seven columns from J0101 to J0109 without J0104 and J0107, in the same pattern
        ' as the two methods above.
        sqlstr = "select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ",tb1.TCD As tb1_TCD"
        sqlstr &= ",tb1.J0101 As tb1_J0101"
        sqlstr &= ",tb1.J0102 As tb1_J0102"
        sqlstr &= ",tb1.J0103 As tb1_J0103"
        sqlstr &= ",tb1.J0105 As tb1_J0105"
        sqlstr &= ",tb1.J0106 As tb1_J0106"
        sqlstr &= ",tb1.J0108 As tb1_J0108"
        sqlstr &= ",tb1.J0109 As tb1_J0109"
        sqlstr &= " from JISY092公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        sqlstr &= "   and   tb1.HCD=999 "

        J07013公FD11 = False

        'ファイル作成
        Dim enc2 As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc2)  '出力
        OutputDataFileOpen = True
        wrko = True
        Try
            OUTCNT = 0

            Reader = dbj.ExecuteSql2(sqlstr)

            If Reader.HasRows Then
                Do While Reader.Read()

                    WK_NENDO = CDate(Reader("tb1_NENDO"))

                    Dim fd01nendo As String '1 調査年（年度）
                    Dim fd02todoufuken As String '2 都道府県コード（2桁0パディング）
                    Dim fd03daityoukbn As String '3 第一調書区分コード（区分７に沿った、一連番号）
                    Dim fd04subno As String '4 細目区分コード（第一調書区分コードに対する一連番号）
                    fd01nendo = DateTime.Parse(Reader("tb1_NENDO")).ToString("yyyy")
                    fd02todoufuken = Val(Reader("tb1_TCD")).ToString("00")
                    fd03daityoukbn = "9"
                    ' The key ends in "11"; for year 2018 and TCD 1 it is "201801911".
                    fd04subno = "11"

                    wrstr = ""
                    wrstr &= fd01nendo & fd02todoufuken & fd03daityoukbn & fd04subno
                    wrstr &= "," & CStr(Val(Reader("tb1_J0101")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0102")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0103")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0105")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0106")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0108")))
                    ' The last field appended is J0109, so each line has eight comma-separated
                    ' values: the key plus seven numbers.
                    wrstr &= "," & CStr(Val(Reader("tb1_J0109")))
                    sw.WriteLine(CNM_CUT(wrstr))

                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            OutputDataFileOpen = False

            ' True is set only after the writer has been closed without error, so a failure during
            ' the final flush also ends in the wrapped exception.
            J07013公FD11 = True

        Catch ex As Exception
            Throw New Exception("J07013公FD11 " & ex.Message, ex)
        Finally
            If OutputDataFileOpen = True Then
                sw.Close()
            End If
            If (wrko = False) And (OUTCNT = 0) And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try
    End Function

    '***********************************************************************
    '機能：J07013公FD12 注解付記データ作成（注解付記㉑～㉔）
    '返り：
    '引数：PATH..出力先ﾊﾟｽ
    '機能説明：
    '作成日：(2018.10/30)
    '変更日：
    '***********************************************************************
    Public Function J07013公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wrstr As String = ""
        Dim wrko As Boolean = False
        Dim OutputDataFileOpen As Boolean = False

        Dim WK_NENDO As Date

        ' Selects seven columns from J0111 to J0119 without J0114 and J0117, with field order
        ' matching the appends below.
        sqlstr = "select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ",tb1.TCD As tb1_TCD"
        sqlstr &= ",tb1.J0111 As tb1_J0111"
        sqlstr &= ",tb1.J0112 As tb1_J0112"
        sqlstr &= ",tb1.J0113 As tb1_J0113"
        sqlstr &= ",tb1.J0115 As tb1_J0115"
        sqlstr &= ",tb1.J0116 As tb1_J0116"
        sqlstr &= ",tb1.J0118 As tb1_J0118"
        sqlstr &= ",tb1.J0119 As tb1_J0119"
        sqlstr &= " from JISY092公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        sqlstr &= "   and   tb1.HCD=999 "

        J07013公FD12 = False

        'ファイル作成
        Dim enc2 As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc2)  '出力
        OutputDataFileOpen = True
        wrko = True
        Try
            OUTCNT = 0

            Reader = dbj.ExecuteSql2(sqlstr)

            If Reader.HasRows Then
                Do While Reader.Read()

                    WK_NENDO = CDate(Reader("tb1_NENDO"))

                    Dim fd01nendo As String '1 調査年（年度）
                    Dim fd02todoufuken As String '2 都道府県コード（2桁0パディング）
                    Dim fd03daityoukbn As String '3 第一調書区分コード（区分７に沿った、一連番号）
                    Dim fd04subno As String '4 細目区分コード（第一調書区分コードに対する一連番号）
                    fd01nendo = DateTime.Parse(Reader("tb1_NENDO")).ToString("yyyy")
                    fd02todoufuken = Val(Reader("tb1_TCD")).ToString("00")
                    fd03daityoukbn = "9"
                    ' The key ends in "12"; for example, year 2018 and TCD 47 give "201847912".
                    fd04subno = "12"

                    wrstr = ""
                    wrstr &= fd01nendo & fd02todoufuken & fd03daityoukbn & fd04subno
                    wrstr &= "," & CStr(Val(Reader("tb1_J0111")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0112")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0113")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0115")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0116")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0118")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0119")))
                    sw.WriteLine(CNM_CUT(wrstr))

                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            OutputDataFileOpen = False

            J07013公FD12 = True

        Catch ex As Exception
            Throw New Exception("J07013公FD12 " & ex.Message, ex)
        Finally
            If OutputDataFileOpen = True Then
                sw.Close()
            End If
            ' The delete test is evaluated after the writer has been closed, so File.Exists sees
            ' the file as written and not one still held open.
            If (wrko = False) And (OUTCNT = 0) And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try
    End Function

    '***********************************************************************
    '機能：J07013公FD13 注解付記データ作成（注解付記㉕～㉖）
    '返り：
    '引数：PATH..出力先ﾊﾟｽ
    '機能説明：
    '作成日：(2018.10/30)
    '変更日：
    '***********************************************************************
    Public Function J07013公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wrstr As String = ""
        Dim wrko As Boolean = False
        Dim OutputDataFileOpen As Boolean = False

        Dim WK_NENDO As Date

        ' Selects only two value columns, J0121 and J0122, so this group's lines are shorter than
        ' those of the others.
        sqlstr = "select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ",tb1.TCD As tb1_TCD"
        sqlstr &= ",tb1.J0121 As tb1_J0121"
        sqlstr &= ",tb1.J0122 As tb1_J0122"
        sqlstr &= " from JISY092公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        sqlstr &= "   and   tb1.HCD=999 "

        J07013公FD13 = False

        'ファイル作成
        Dim enc2 As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc2)  '出力
        OutputDataFileOpen = True
        wrko = True
        Try
            OUTCNT = 0

            Reader = dbj.ExecuteSql2(sqlstr)

            If Reader.HasRows Then
                Do While Reader.Read()

                    WK_NENDO = CDate(Reader("tb1_NENDO"))

                    Dim fd01nendo As String '1 調査年（年度）
                    Dim fd02todoufuken As String '2 都道府県コード（2桁0パディング）
                    Dim fd03daityoukbn As String '3 第一調書区分コード（区分７に沿った、一連番号）
                    Dim fd04subno As String '4 細目区分コード（第一調書区分コードに対する一連番号）
                    fd01nendo = DateTime.Parse(Reader("tb1_NENDO")).ToString("yyyy")
                    fd02todoufuken = Val(Reader("tb1_TCD")).ToString("00")
                    fd03daityoukbn = "9"
                    ' The key ends in "13", and with only two values a line looks like
                    ' "201807913,5,0" for year 2018, TCD 7 and values 5 and 0.
                    fd04subno = "13"

                    wrstr = ""
                    wrstr &= fd01nendo & fd02todoufuken & fd03daityoukbn & fd04subno
                    wrstr &= "," & CStr(Val(Reader("tb1_J0121")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0122")))
                    sw.WriteLine(CNM_CUT(wrstr))

                    OUTCNT += 1
                Loop
            End If

            ' The writer is closed even when no rows were read, which leaves an appended file
            ' unchanged or a new empty file in place.
            sw.Close()
            OutputDataFileOpen = False

            J07013公FD13 = True

        Catch ex As Exception
            Throw New Exception("J07013公FD13 " & ex.Message, ex)
        Finally
            If OutputDataFileOpen = True Then
                sw.Close()
            End If
            If (wrko = False) And (OUTCNT = 0) And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try
    End Function

    '***********************************************************************
    '機能：J07013公FD14 注解付記データ作成（注解付記㉗～㉞）
    '返り：
    '引数：PATH..出力先ﾊﾟｽ
    '機能説明：
    '作成日：(2018.10/30)
    '変更日：
    '***********************************************************************
    Public Function J07013公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wrstr As String = ""
        Dim wrko As Boolean = False
        Dim OutputDataFileOpen As Boolean = False

        Dim WK_NENDO As Date

        ' Selects the widest block, eight columns from J0131 to J0139 without J0134, including
        ' J0137, which has no counterpart in the earlier groups.
        sqlstr = "select "
        sqlstr &= " tb1.NENDO As tb1_NENDO"
        sqlstr &= ",tb1.TCD As tb1_TCD"
        sqlstr &= ",tb1.J0131 As tb1_J0131"
        sqlstr &= ",tb1.J0132 As tb1_J0132"
        sqlstr &= ",tb1.J0133 As tb1_J0133"
        sqlstr &= ",tb1.J0135 As tb1_J0135"
        sqlstr &= ",tb1.J0136 As tb1_J0136"
        sqlstr &= ",tb1.J0137 As tb1_J0137"
        sqlstr &= ",tb1.J0138 As tb1_J0138"
        sqlstr &= ",tb1.J0139 As tb1_J0139"
        sqlstr &= " from JISY092公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlstr &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        sqlstr &= "   and   tb1.HCD=999 "

        J07013公FD14 = False

        'ファイル作成
        Dim enc2 As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc2)  '出力
        OutputDataFileOpen = True
        wrko = True
        Try
            OUTCNT = 0

            Reader = dbj.ExecuteSql2(sqlstr)

            If Reader.HasRows Then
                Do While Reader.Read()

                    WK_NENDO = CDate(Reader("tb1_NENDO"))

                    Dim fd01nendo As String '1 調査年（年度）
                    Dim fd02todoufuken As String '2 都道府県コード（2桁0パディング）
                    Dim fd03daityoukbn As String '3 第一調書区分コード（区分７に沿った、一連番号）
                    Dim fd04subno As String '4 細目区分コード（第一調書区分コードに対する一連番号）
                    fd01nendo = DateTime.Parse(Reader("tb1_NENDO")).ToString("yyyy")
                    fd02todoufuken = Val(Reader("tb1_TCD")).ToString("00")
                    fd03daityoukbn = "9"
                    ' The key ends in "14"; for year 2018 and TCD 7 it is "201807914".
                    fd04subno = "14"

                    wrstr = ""
                    wrstr &= fd01nendo & fd02todoufuken & fd03daityoukbn & fd04subno
                    wrstr &= "," & CStr(Val(Reader("tb1_J0131")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0132")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0133")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0135")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0136")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0137")))
                    wrstr &= "," & CStr(Val(Reader("tb1_J0138")))
                    ' J0139 is the ninth and last field of the line, after the key and J0131
                    ' through J0138.
                    wrstr &= "," & CStr(Val(Reader("tb1_J0139")))
                    sw.WriteLine(CNM_CUT(wrstr))

                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            OutputDataFileOpen = False

            J07013公FD14 = True

        Catch ex As Exception
            Throw New Exception("J07013公FD14 " & ex.Message, ex)
        Finally
            If OutputDataFileOpen = True Then
                sw.Close()
            End If
            If (wrko = False) And (OUTCNT = 0) And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT grows by the number of rows of this last group, so it reflects every line
                ' appended by all group methods that ran.
                JISCNT += OUTCNT
            End If

            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try
    End Function


End Class
