' Exports the JBNB rows for one year and one region, limited to HCD 888, as comma-separated lines
' appended to a Shift_JIS text file. JBB0FD02 writes lines coded 801 to 804 by pairing each row
' with category numbers 1 to 4 and picking ten JB columns for each number. JBB0FD022 writes one
' 805 line per row from its own ten columns. Both methods share the class-level counters OUTCNT,
' which is reset at the start of each call, and JISCNT, which keeps adding across calls. Both
' methods append, so calling JBB0FD02 before JBB0FD022 with the same path puts the 801 to 804
' lines ahead of 805.
Imports System.Text
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True whenever it returns at all, because any failure inside the Try is rethrown
    ''' rather than turned into False.
    ''' </summary>
    Public Function JBB0FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever produced a reader
        ' to dispose.
        Dim HAOKEN_R As OdbcDataReader = Nothing
        Dim sSQL As String = ""

        Dim sOUTPUT As String = ""
        Dim bISOPEN As Boolean = False
        Dim bDELFLG As Boolean = False

        sSQL = "select "
        ' NENDO is later passed through both CDate and DateTime.Parse, so each row's value must
        ' convert to a date; its year leads the record code.
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        ' The tb1_ aliases are the names the loop reads back, so renaming a column here means
        ' changing the matching Item call below as well.
        sSQL = sSQL & ",tb1.JB0011 As tb1_JB0011"
        sSQL = sSQL & ",tb1.JB0031 As tb1_JB0031"
        sSQL = sSQL & ",tb1.JB0051 As tb1_JB0051"
        sSQL = sSQL & ",tb1.JB0071 As tb1_JB0071"
        sSQL = sSQL & ",tb1.JB0012 As tb1_JB0012"
        sSQL = sSQL & ",tb1.JB0032 As tb1_JB0032"
        sSQL = sSQL & ",tb1.JB0052 As tb1_JB0052"
        sSQL = sSQL & ",tb1.JB0072 As tb1_JB0072"
        sSQL = sSQL & ",tb1.JB0013 As tb1_JB0013"
        sSQL = sSQL & ",tb1.JB0033 As tb1_JB0033"
        sSQL = sSQL & ",tb1.JB0053 As tb1_JB0053"
        sSQL = sSQL & ",tb1.JB0073 As tb1_JB0073"
        sSQL = sSQL & ",tb1.JB0014 As tb1_JB0014"
        sSQL = sSQL & ",tb1.JB0034 As tb1_JB0034"
        sSQL = sSQL & ",tb1.JB0054 As tb1_JB0054"
        sSQL = sSQL & ",tb1.JB0074 As tb1_JB0074"
        sSQL = sSQL & ",tb1.JB0015 As tb1_JB0015"
        sSQL = sSQL & ",tb1.JB0035 As tb1_JB0035"
        sSQL = sSQL & ",tb1.JB0055 As tb1_JB0055"
        sSQL = sSQL & ",tb1.JB0075 As tb1_JB0075"
        sSQL = sSQL & ",tb1.JB0021 As tb1_JB0021"
        sSQL = sSQL & ",tb1.JB0041 As tb1_JB0041"
        sSQL = sSQL & ",tb1.JB0061 As tb1_JB0061"
        sSQL = sSQL & ",tb1.JB0081 As tb1_JB0081"
        sSQL = sSQL & ",tb1.JB0022 As tb1_JB0022"
        sSQL = sSQL & ",tb1.JB0042 As tb1_JB0042"
        sSQL = sSQL & ",tb1.JB0062 As tb1_JB0062"
        sSQL = sSQL & ",tb1.JB0082 As tb1_JB0082"
        sSQL = sSQL & ",tb1.JB0023 As tb1_JB0023"
        sSQL = sSQL & ",tb1.JB0043 As tb1_JB0043"
        sSQL = sSQL & ",tb1.JB0063 As tb1_JB0063"
        sSQL = sSQL & ",tb1.JB0083 As tb1_JB0083"
        sSQL = sSQL & ",tb1.JB0024 As tb1_JB0024"
        sSQL = sSQL & ",tb1.JB0044 As tb1_JB0044"
        sSQL = sSQL & ",tb1.JB0064 As tb1_JB0064"
        sSQL = sSQL & ",tb1.JB0084 As tb1_JB0084"
        sSQL = sSQL & ",tb1.JB0025 As tb1_JB0025"
        sSQL = sSQL & ",tb1.JB0045 As tb1_JB0045"
        sSQL = sSQL & ",tb1.JB0065 As tb1_JB0065"
        sSQL = sSQL & ",tb1.JB0085 As tb1_JB0085"
        ' 番号表 rows 1 to 4 are joined with no condition on tb1, so each matching tb1 row comes back
        ' once per category number.
        sSQL = sSQL & ",tb2.NO As tb2_NO"
        sSQL = sSQL & " from JBNB As tb1 "
        sSQL = sSQL & ",番号表 As tb2"
        ' The year goes in as a quoted literal with single quotes doubled. The region goes through
        ' Val, so "13a" becomes 13 and text with no leading digits becomes 0.
        sSQL = sSQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and " & "  tb1.HCD=888" & " and " & " tb2.NO between 1 and 4 "
        ' Lines come out grouped by category number, 801 first, not by source row.
        sSQL = sSQL & " ORDER BY NO ASC "

        ' Stays False only until the last line; an exception leaves the method before True is set.
        JBB0FD02 = False
        ' Code page 932 is Shift_JIS, the encoding the output file is written in.
        Dim sjisEnc As Encoding = Encoding.GetEncoding(932)
        ' Append mode: earlier lines in the file are kept, and the file is created empty when no
        ' row matches.
        Dim writer As New IO.StreamWriter(pPATH, True, sjisEnc)
        ' Marks the writer as open so the Finally block closes it if the loop fails before the
        ' normal close.
        bISOPEN = True
        bDELFLG = True

        Try
            ' OUTCNT is shared with JBB0FD022, so after the call it holds only this call's line
            ' count.
            OUTCNT = 0
            HAOKEN_R = dbj.ExecuteSql2(sSQL)
            ' With no rows nothing is written, but the StreamWriter has already created or opened
            ' the file.
            If HAOKEN_R.HasRows Then

                Do Until HAOKEN_R.Read = False
                    ' CDate throws on a NENDO that does not convert to a date, which ends the
                    ' export through the Catch.
                    Dim pTEKIYD As Date = CDate(HAOKEN_R.Item("tb1_NENDO"))
                    ' The category number decides both the record code suffix and which column
                    ' block the ten fields come from.
                    Dim pKOMOKCD As String = HAOKEN_R.Item("tb2_NO")

                    ' Category n takes JB00(2n-1)1 to 5 and JB00(2n)1 to 5, e.g. NO 2 takes JB0031
                    ' to JB0035 and JB0041 to JB0045. The 0 fallback is reached only for a number
                    ' outside 1 to 4, which the where clause excludes.
                    Dim p8010110A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0011"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0031"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0051"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0071"), 0)))))
                    Dim p8010111A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0012"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0032"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0052"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0072"), 0)))))
                    Dim p8010112A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0013"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0033"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0053"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0073"), 0)))))
                    Dim p8010113A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0014"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0034"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0054"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0074"), 0)))))
                    Dim p8010114A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0015"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0035"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0055"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0075"), 0)))))
                    Dim p8010121A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0021"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0041"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0061"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0081"), 0)))))
                    Dim p8010122A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0022"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0042"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0062"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0082"), 0)))))
                    Dim p8010123A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0023"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0043"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0063"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0083"), 0)))))
                    Dim p8010124A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0024"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0044"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0064"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0084"), 0)))))
                    Dim p8010125A1 As String = CStr(If(HAOKEN_R.Item("tb2_NO") = 1, HAOKEN_R.Item("tb1_JB0025"), If(HAOKEN_R.Item("tb2_NO") = 2, HAOKEN_R.Item("tb1_JB0045"), If(HAOKEN_R.Item("tb2_NO") = 3, HAOKEN_R.Item("tb1_JB0065"), If(HAOKEN_R.Item("tb2_NO") = 4, HAOKEN_R.Item("tb1_JB0085"), 0)))))

                    sOUTPUT = ""
                    ' Record code is the four-digit year, the region as at least two digits, then
                    ' 800 plus the category number. Year 2018, region 13, NO 2 gives "201813802".
                    sOUTPUT = sOUTPUT & DateTime.Parse(HAOKEN_R.Item("tb1_NENDO")).ToString("yyyy") &
                                        Val(HAOKEN_R.Item("tb1_TCD")).ToString("00") &
                                        Val(HAOKEN_R.Item("tb2_NO") + 800).ToString("000")


                    ' Each field is Val of the chosen text, so a value with no leading number is
                    ' written as 0 and "1.50" is written as 1.5.
                    sOUTPUT = sOUTPUT & "," & Val(p8010110A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010111A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010112A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010113A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010114A1)

                    ' The second group of five follows the first, giving ten numbers after the
                    ' record code on every line.
                    sOUTPUT = sOUTPUT & "," & Val(p8010121A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010122A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010123A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010124A1)

                    sOUTPUT = sOUTPUT & "," & Val(p8010125A1)

                    ' One line per row; the line count is kept in OUTCNT.
                    writer.WriteLine(CNM_CUT(sOUTPUT))
                    ' Counted only after WriteLine returns, so a failed write is not included in
                    ' OUTCNT.
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            ' Closing here flushes the buffered text before bISOPEN is cleared, which keeps the
            ' Finally block from closing it a second time.
            writer.Close()
            bISOPEN = False
        Catch ex As Exception
            ' The routine's name is put in front of the message and the original exception is kept
            ' as the inner one.
            Throw New Exception("JBB0FD02 " & ex.Message, ex)
        Finally
            ' Closes the file only when the normal path did not already close it, such as after a
            ' read or write error.
            If bISOPEN Then writer.Close()
            If Not bDELFLG And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT keeps a running total over every call, and OUTCNT was reset first, so a
                ' call that fails partway adds only the lines it wrote.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed whether the export succeeded or failed.
            If HAOKEN_R IsNot Nothing Then
                HAOKEN_R.Dispose()
            End If
        End Try

        ' Reached only when nothing escaped the Try.
        JBB0FD02 = True
    End Function

    ''' <summary>
    ''' Writes the single 805 line for one year and region, appending to the same kind of file as
    ''' JBB0FD02.
    ''' </summary>
    Public Function JBB0FD022(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HAOKEN_R As OdbcDataReader = Nothing
        Dim sSQL As String = ""

        Dim sOUTPUT As String = ""
        Dim bISOPEN As Boolean = False
        Dim bDELFLG As Boolean = False

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        ' These two groups of five form the block that JBB0FD02's category numbers never select.
        sSQL = sSQL & ",tb1.JB0091 As tb1_JB0091"
        sSQL = sSQL & ",tb1.JB0092 As tb1_JB0092"
        sSQL = sSQL & ",tb1.JB0093 As tb1_JB0093"
        sSQL = sSQL & ",tb1.JB0094 As tb1_JB0094"
        sSQL = sSQL & ",tb1.JB0095 As tb1_JB0095"
        sSQL = sSQL & ",tb1.JB0101 As tb1_JB0101"
        sSQL = sSQL & ",tb1.JB0102 As tb1_JB0102"
        sSQL = sSQL & ",tb1.JB0103 As tb1_JB0103"
        sSQL = sSQL & ",tb1.JB0104 As tb1_JB0104"
        sSQL = sSQL & ",tb1.JB0105 As tb1_JB0105"
        sSQL = sSQL & " from JBNB As tb1 "
        ' No category table here, so each matching row gives exactly one line.
        sSQL = sSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and " & "  tb1.HCD=888 "

        JBB0FD022 = False
        Dim sjisEnc As Encoding = Encoding.GetEncoding(932)
        ' The file is opened before the Try, so a failure to open it is not prefixed with the
        ' routine name.
        Dim writer As New IO.StreamWriter(pPATH, True, sjisEnc)
        bISOPEN = True
        bDELFLG = True

        Try
            ' Reset so that this call's count, not JBB0FD02's, is what reaches JISCNT.
            OUTCNT = 0
            HAOKEN_R = dbj.ExecuteSql2(sSQL)
            If HAOKEN_R.HasRows Then

                Do Until HAOKEN_R.Read = False
                    ' As in JBB0FD02, a NENDO that is not a date makes CDate throw and ends the
                    ' export.
                    Dim pTEKIYD As Date = CDate(HAOKEN_R.Item("tb1_NENDO"))

                    sOUTPUT = ""
                    ' The 805 suffix is a fixed literal here, not 800 plus a number. Year 2018
                    ' with region 7 gives "201807805".
                    sOUTPUT = sOUTPUT & DateTime.Parse(HAOKEN_R.Item("tb1_NENDO")).ToString("yyyy") &
                                        Val(HAOKEN_R.Item("tb1_TCD")).ToString("00") & "805"


                    ' Same layout as the 801 to 804 lines: JB0091 to JB0095, then JB0101 to
                    ' JB0105.
                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0091"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0092"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0093"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0094"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0095"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0101"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0102"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0103"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0104"))

                    sOUTPUT = sOUTPUT & "," & Val(HAOKEN_R.Item("tb1_JB0105"))
                    ' Each matching row gives one line, and the line is counted only after the
                    ' write succeeds.
                    writer.WriteLine(CNM_CUT(sOUTPUT))
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            ' Flushes and closes on success, so the Finally block does not close the writer a
            ' second time.
            writer.Close()
            bISOPEN = False
        Catch ex As Exception
            ' Prefixes the routine name and keeps the original exception as the inner one, as
            ' JBB0FD02 does.
            Throw New Exception("JBB0FD022 " & ex.Message, ex)
        Finally
            If bISOPEN Then writer.Close()
            If Not bDELFLG And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' Adds this call's lines to the total that JBB0FD02 also adds to.
                JISCNT = JISCNT + OUTCNT
            End If

            If HAOKEN_R IsNot Nothing Then
                HAOKEN_R.Dispose()
            End If
        End Try

        ' Set only when no exception escaped, so callers see failure as an exception and never as
        ' False.
        JBB0FD022 = True
    End Function

End Class
