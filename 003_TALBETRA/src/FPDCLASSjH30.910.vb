' Exports rows of table JISK04公 to a comma-separated text file, with one method per record kind.
' Each method selects the rows for one year value and one numeric TCD, with HCD fixed at 999. It
' appends one line per row: a key made of the four-digit year, the two-digit TCD, the fixed digit
' 9 and the kind code 04, 05 or 06, followed by four numeric columns. The methods differ only in
' which four J columns they read and which kind code they write. They share the class-level
' counters OUTCNT, reset at the start of each call, and JISCNT, which adds up rows across calls,
' and they append to the path given, so calling them in turn builds one file.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when it finishes; any failure inside the Try block comes back instead as an
    ''' exception whose message begins with the method name.
    ''' </summary>
    Public Function JK41公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim oReader As OdbcDataReader = Nothing

        Dim SqlText As String = ""
        Dim Work_TCD As String

        Dim dt As DateTime

        Dim wk_year As String
        Dim wk_TocodfkenNo As String
        Dim wk_HyoKbn As String
        Dim wk_ShuKbn As String
        Dim wk_Data2 As String

        Dim OutFlag As Boolean = False
        Dim AllOut As Boolean = False


        ' SQLコマンド
        SqlText = "select "
        SqlText = SqlText + " tb1.NENDO As tb1_NENDO"
        SqlText = SqlText + ",tb1.TCD As tb1_TCD"
        SqlText = SqlText + ",tb1.J0031 As tb1_J0031"
        SqlText = SqlText + ",tb1.J0032 As tb1_J0032"
        SqlText = SqlText + ",tb1.J0033 As tb1_J0033"
        SqlText = SqlText + ",tb1.J0034 As tb1_J0034"

        SqlText = SqlText + " from JISK04公 As tb1 "


        ' The year is matched as a string literal, with each apostrophe doubled so the value stays
        ' inside one literal.
        SqlText = SqlText + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the TCD argument into a number placed unquoted in the SQL; for example "13"
        ' and "013" both give 13, and text with no leading digits gives 0.
        SqlText = SqlText + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SqlText = SqlText + "   and   tb1.HCD=999 "

        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Opened in append mode with code page 932, so existing content is kept and this method's
        ' lines follow whatever earlier calls wrote to the same path.
        Dim sw As StreamWriter = New StreamWriter(pPATH, True, enc)
        ' OutFlag marks the writer as open; it is cleared after the normal Close, so the Finally
        ' block closes the writer only when an exception skipped that Close.
        OutFlag = True
        AllOut = True

        Try
            ' OUTCNT is reset here, so after the call it holds only this call's row count.
            OUTCNT = 0
            oReader = dbj.ExecuteSql2(SqlText)
            If oReader.HasRows Then

                Do Until Not oReader.Read

                    dt = oReader("tb1_NENDO")
                    Dim wareki As String = ""
                    ' The year part of the key comes from parsing NENDO as a date and keeping its
                    ' four-digit year; a NENDO of 2023-04-01 gives "2023".
                    wareki = System.DateTime.Parse(oReader("tb1_NENDO")).ToString("yyyy")

                    ' TCD is padded to two digits, so 1 becomes "01"; with year 2023 the key reads
                    ' "2023" + "01" + "9" + "04" = "202301904".
                    WORK_TCD = Val(oReader("tb1_TCD")).ToString("00")

                    wk_year = wareki
                    wk_TocodfkenNo = WORK_TCD
                    wk_HyoKbn = "9" '９固定
                    wk_ShuKbn = "04"
                    wk_Data2 = ""

                    wk_Data2 = wk_Data2 + wk_year + wk_TocodfkenNo + wk_HyoKbn + wk_ShuKbn

                    ' Each column goes through Val, so the line holds plain numbers: values 5, 0,
                    ' 12 and 3 give "202301904,5,0,12,3" before CNM_CUT is applied.
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0031"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0032"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0033"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0034"))

                    sw.WriteLine(CNM_CUT(wk_Data2))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            sw.Close()
            OutFlag = False

        Catch ex As Exception
            ' Wraps the failure with the method name in front and keeps the original exception as
            ' the inner exception.
            Throw New Exception("JK41公FD04 " + ex.Message, ex)
        Finally
            If OutFlag = True Then sw.Close()
            If AllOut = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' JISCNT keeps a running total across calls by adding this call's row count.
                JISCNT += OUTCNT
            End If
            ' Runs on both the normal and the error path; the Nothing check covers a failure
            ' before ExecuteSql2 returned a reader.
            If oReader IsNot Nothing Then oReader.Dispose()
        End Try

        Return True


    End Function
    ''' <summary>
    ''' Same flow as JK41公FD04, but reads J0101 to J0104 and writes kind code 05 into each key.
    ''' </summary>
    Public Function JK41公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim oReader As OdbcDataReader = Nothing

        Dim SqlText As String = ""
        Dim WORK_TCD As String

        Dim dt As DateTime

        Dim wk_year As String
        Dim wk_TocodfkenNo As String
        Dim wk_HyoKbn As String
        Dim wk_ShuKbn As String
        Dim wk_Data2 As String

        Dim OutFlag As Boolean = False
        Dim AllOut As Boolean = False


        ' SQLコマンド
        SqlText = "select "
        SqlText = SqlText + " tb1.NENDO As tb1_NENDO"
        SqlText = SqlText + ",tb1.TCD As tb1_TCD"
        SqlText = SqlText + ",tb1.J0101 As tb1_J0101"
        SqlText = SqlText + ",tb1.J0102 As tb1_J0102"
        SqlText = SqlText + ",tb1.J0103 As tb1_J0103"
        SqlText = SqlText + ",tb1.J0104 As tb1_J0104"

        SqlText = SqlText + " from JISK04公 As tb1 "


        SqlText = SqlText + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlText = SqlText + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SqlText = SqlText + "   and   tb1.HCD=999 "

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As StreamWriter = New StreamWriter(pPATH, True, enc)
        OutFlag = True
        AllOut = True

        Try
            OUTCNT = 0
            oReader = dbj.ExecuteSql2(SqlText)
            If oReader.HasRows Then

                Do Until Not oReader.Read

                    dt = oReader("tb1_NENDO")
                    Dim wareki As String = ""
                    wareki = System.DateTime.Parse(oReader("tb1_NENDO")).ToString("yyyy")

                    WORK_TCD = Val(oReader("tb1_TCD")).ToString("00")

                    wk_year = wareki
                    wk_TocodfkenNo = WORK_TCD
                    wk_HyoKbn = "9" '９固定
                    ' The kind code forms the last two characters of the key, so a row for TCD 13
                    ' in 2023 starts with "202313905".
                    wk_ShuKbn = "05"
                    wk_Data2 = ""

                    wk_Data2 = wk_Data2 + wk_year + wk_TocodfkenNo + wk_HyoKbn + wk_ShuKbn

                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0101"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0102"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0103"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0104"))

                    sw.WriteLine(CNM_CUT(wk_Data2))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            ' Closing here flushes the written lines to the file before Finally updates JISCNT.
            sw.Close()
            OutFlag = False

        Catch ex As Exception
            Throw New Exception("JK41公FD05 " + ex.Message, ex)
        Finally
            If OutFlag = True Then sw.Close()
            If AllOut = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If oReader IsNot Nothing Then oReader.Dispose()
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Same flow again, reading J0111 to J0114 with kind code 06; when given the same path, its
    ''' lines land after those already in the file.
    ''' </summary>
    Public Function JK41公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim oReader As OdbcDataReader = Nothing

        Dim SqlText As String = ""
        Dim WORK_TCD As String

        Dim dt As DateTime

        Dim wk_year As String
        Dim wk_TocodfkenNo As String
        Dim wk_HyoKbn As String
        Dim wk_ShuKbn As String
        Dim wk_Data2 As String

        Dim OutFlag As Boolean = False
        Dim AllOut As Boolean = False


        ' SQLコマンド
        SqlText = "select "
        SqlText = SqlText + " tb1.NENDO As tb1_NENDO"
        SqlText = SqlText + ",tb1.TCD As tb1_TCD"
        SqlText = SqlText + ",tb1.J0111 As tb1_J0111"
        SqlText = SqlText + ",tb1.J0112 As tb1_J0112"
        SqlText = SqlText + ",tb1.J0113 As tb1_J0113"
        SqlText = SqlText + ",tb1.J0114 As tb1_J0114"

        SqlText = SqlText + " from JISK04公 As tb1 "


        SqlText = SqlText + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlText = SqlText + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SqlText = SqlText + "   and   tb1.HCD=999 "

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As StreamWriter = New StreamWriter(pPATH, True, enc)
        OutFlag = True
        AllOut = True

        Try
            OUTCNT = 0
            oReader = dbj.ExecuteSql2(SqlText)
            If oReader.HasRows Then

                Do Until Not oReader.Read

                    dt = oReader("tb1_NENDO")
                    Dim wareki As String = ""
                    wareki = System.DateTime.Parse(oReader("tb1_NENDO")).ToString("yyyy")

                    ' Val first turns the TCD column into a number, so a stored value of 7 or "7"
                    ' both become "07".
                    WORK_TCD = Val(oReader("tb1_TCD")).ToString("00")

                    wk_year = wareki
                    wk_TocodfkenNo = WORK_TCD
                    wk_HyoKbn = "9" '９固定
                    wk_ShuKbn = "06"
                    wk_Data2 = ""

                    wk_Data2 = wk_Data2 + wk_year + wk_TocodfkenNo + wk_HyoKbn + wk_ShuKbn

                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0111"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0112"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0113"))
                    wk_Data2 = wk_Data2 & "," & Val(oReader("tb1_J0114"))

                    sw.WriteLine(CNM_CUT(wk_Data2))

                    OUTCNT = OUTCNT + 1

                Loop
            End If

            sw.Close()
            OutFlag = False

        Catch ex As Exception
            Throw New Exception("JK41公FD06 " + ex.Message, ex)
        Finally
            ' Reached with OutFlag still True only when an exception occurred before the Close in
            ' the Try block.
            If OutFlag = True Then sw.Close()
            If AllOut = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If oReader IsNot Nothing Then oReader.Dispose()
        End Try

        Return True

    End Function

End Class
