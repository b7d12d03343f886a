' Exports rows from JISY0814公 to a Shift JIS text file as comma-separated records, with one method
' for each record layout from "04" to "09". Each method selects the rows that match a NENDO value,
' a numeric TCD and HCD=999. It then appends one line per row: a key made of the four-digit year,
' the two-digit TCD, a literal "9" and the layout code, followed by that layout's columns
' converted with Val. Every method opens pPATH in append mode, so calling several of them on one
' path stacks their layouts in call order. They share the class-level counters OUTCNT, which is
' reset on each call, and JISCNT, which accumulates across calls.
Imports TALBETRA.DB02SQLSVR
Imports TALBETRA.FDTABLE10
Imports TALBETRA.ZAIMJCLASS
Imports TALBETRA.XLSTEMP
Imports TALBETRA.ZAIMJCLASS10
Imports TALBETRA.XLSTEMP05
Imports TALBETRA.ZAIMJCLASS2
Imports TALBETRA.XLSTEMP10
Imports System.IO.Directory
Imports System.IO
Imports System.Web
Imports TALBETRA.FRMCLASS
Imports TALBETRA.FRMJYOSIN
Imports TALBETRA.DB03SQLSVR

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Appends layout "04" lines built from columns J0031 to J0039, without J0034. It returns True
    ''' on success. A failure reaches the caller as an exception whose message starts with the
    ''' method name, not as a False result.
    ''' </summary>
    Public Function J07041公FD04(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim dr6 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim s出力ﾃﾞｰﾀ As String = ""

        Dim swTextFile As Boolean = False
        Dim sw妊娠用 As Boolean = False

        'SELECT文の編集
        sSQL = "select "

        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"

        sSQL = sSQL & ",tb1.J0031 As tb1_J0031"

        sSQL = sSQL & ",tb1.J0032 As tb1_J0032"

        sSQL = sSQL & ",tb1.J0033 As tb1_J0033"

        sSQL = sSQL & ",tb1.J0035 As tb1_J0035"

        sSQL = sSQL & ",tb1.J0036 As tb1_J0036"

        sSQL = sSQL & ",tb1.J0037 As tb1_J0037"

        sSQL = sSQL & ",tb1.J0038 As tb1_J0038"

        sSQL = sSQL & ",tb1.J0039 As tb1_J0039"




        sSQL = sSQL & " from JISY0814公 As tb1 "

        ' Single quotes in the year argument are doubled so the quoted literal stays intact.
        ' pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes through Val, so "13" becomes 13, and text with no leading digits
        ' becomes 0, which still compares against TCD as a number.
        sSQL = sSQL & "  where " & "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "



        ' False is assigned first, but the only value ever returned is the True at the end. Any
        ' error inside the Try is rethrown, so the function exits by exception instead of
        ' returning.
        J07041公FD04 = False

        'Shift JISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is opened before the Try with append set to True. Existing content at pPATH is
        ' kept, and a missing file is created even when the query later returns no rows. An
        ' exception from this line, such as a bad or locked path, is not wrapped with the method
        ' name.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        swTextFile = True
        ' swTextFile records that the writer still needs closing in Finally. sw妊娠用 is set True
        ' here, and that keeps the Finally block away from its delete branch.
        sw妊娠用 = True

        Try

            ' OUTCNT is class-level and is reset on each call, so it counts only this layout's
            ' lines when it is added to JISCNT.
            OUTCNT = 0

            dr6 = dbj.ExecuteSql2(sSQL) '①の実行
            If dr6.HasRows Then

                Do While dr6.Read

                    Dim dNENDO As Date = CDate(dr6("tb1_NENDO"))
                    ' NENDO must parse as a date; only its four-digit year goes into the key.
                    Dim sNENDO As String = Date.Parse(dr6("tb1_NENDO")).ToString("yyyy")
                    ' Val returns a Double, and the "00" format pads to at least two digits. TCD 7
                    ' gives "07", while 123 stays "123" and makes the key one character longer.
                    Dim s当事業所コード As String = Val(dr6("tb1_TCD")).ToString("00")
                    Dim sFiller1 As String = "9"

                    Dim sレイアウト区分 As String = "04"

                    s出力ﾃﾞｰﾀ = ""
                    ' Example key: a four-digit year, TCD 7 and layout "04" give year & "07" & "9"
                    ' & "04", nine characters with no comma. The value fields follow, each
                    ' preceded by a comma.
                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & sNENDO & s当事業所コード & sFiller1 & sレイアウト区分


                    ' Each value goes through Val, so numeric text is written as a plain number
                    ' without padding. For example, "0012" is written as 12, and text with no
                    ' leading digits is written as 0.
                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0031"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0032"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0033"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0035"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0036"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0037"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0038"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0039"))


                    ' The finished record passes through CNM_CUT before it is written. OUTCNT
                    ' counts only lines that were actually written.
                    sw.WriteLine(CNM_CUT(s出力ﾃﾞｰﾀ))
                    OUTCNT = OUTCNT + 1

                Loop

            Else
                '該当するデータは0件です。

            End If
            ' The writer is closed inside the Try and swTextFile is then cleared. As a result, the
            ' Finally block closes the writer only when an exception skipped this point.
            sw.Close()
            swTextFile = False   'エラーの時に再度 Closeされないように対策

        Catch ex As System.Exception
            ' The original exception is kept as InnerException and the method name is prefixed to
            ' its message, so a caller running several layouts can tell which one failed.
            Throw New System.Exception("J07041公FD04 " & ex.Message, ex)
        Finally

            If swTextFile = True Then
                sw.Close()
            End If

            ' Because sw妊娠用 is True, this condition is False whatever OUTCNT is, so the Else
            ' branch runs. JISCNT grows by OUTCNT on every exit, including after an exception
            ' partway through the rows, when it adds the lines already written.
            If sw妊娠用 = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' dr6 is still Nothing if ExecuteSql2 threw, so it is checked before Dispose.
            If dr6 IsNot Nothing Then
                dr6.Dispose()
            End If

        End Try

        J07041公FD04 = True

    End Function
    ''' <summary>
    ''' Follows the same flow as J07041公FD04, but appends layout "05" lines from J0041 to J0049,
    ''' without J0044.
    ''' </summary>
    Public Function J07041公FD05(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim dr6 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim s出力ﾃﾞｰﾀ As String = ""

        Dim swTextFile As Boolean = False
        Dim sw妊娠用 As Boolean = False

        'SELECT文の編集
        sSQL = "select "

        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"

        sSQL = sSQL & ",tb1.J0041 As tb1_J0041"

        sSQL = sSQL & ",tb1.J0042 As tb1_J0042"

        sSQL = sSQL & ",tb1.J0043 As tb1_J0043"

        sSQL = sSQL & ",tb1.J0045 As tb1_J0045"

        sSQL = sSQL & ",tb1.J0046 As tb1_J0046"

        sSQL = sSQL & ",tb1.J0047 As tb1_J0047"

        sSQL = sSQL & ",tb1.J0048 As tb1_J0048"

        sSQL = sSQL & ",tb1.J0049 As tb1_J0049"




        sSQL = sSQL & " from JISY0814公 As tb1 "

        sSQL = sSQL & "  where " & "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "



        J07041公FD05 = False

        'Shift JISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        swTextFile = True
        sw妊娠用 = True

        Try

            OUTCNT = 0

            dr6 = dbj.ExecuteSql2(sSQL) '①の実行
            ' When no rows match, nothing is written and OUTCNT stays 0. The file opened for
            ' append is left as it was, or newly created and empty.
            If dr6.HasRows Then

                Do While dr6.Read

                    Dim dNENDO As Date = CDate(dr6("tb1_NENDO"))
                    Dim sNENDO As String = Date.Parse(dr6("tb1_NENDO")).ToString("yyyy")
                    Dim s当事業所コード As String = Val(dr6("tb1_TCD")).ToString("00")
                    Dim sFiller1 As String = "9"

                    ' This layout code is what separates these lines from the other methods'
                    ' output when they share one file.
                    Dim sレイアウト区分 As String = "05"

                    s出力ﾃﾞｰﾀ = ""
                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & sNENDO & s当事業所コード & sFiller1 & sレイアウト区分


                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0041"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0042"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0043"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0045"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0046"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0047"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0048"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0049"))


                    sw.WriteLine(CNM_CUT(s出力ﾃﾞｰﾀ))
                    OUTCNT = OUTCNT + 1

                Loop

            Else
                '該当するデータは0件です。

            End If
            sw.Close()
            swTextFile = False   'エラーの時に再度 Closeされないように対策

        Catch ex As System.Exception
            Throw New System.Exception("J07041公FD05 " & ex.Message, ex)
        Finally

            If swTextFile = True Then
                sw.Close()
            End If

            If sw妊娠用 = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dr6 IsNot Nothing Then
                dr6.Dispose()
            End If

        End Try

        J07041公FD05 = True

    End Function
    ''' <summary>
    ''' Follows the same flow as J07041公FD04 for layout "06", using columns J0051 to J0059 without
    ''' J0054.
    ''' </summary>
    Public Function J07041公FD06(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim dr6 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim s出力ﾃﾞｰﾀ As String = ""

        Dim swTextFile As Boolean = False
        Dim sw妊娠用 As Boolean = False

        'SELECT文の編集
        sSQL = "select "

        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"

        sSQL = sSQL & ",tb1.J0051 As tb1_J0051"

        sSQL = sSQL & ",tb1.J0052 As tb1_J0052"

        sSQL = sSQL & ",tb1.J0053 As tb1_J0053"

        sSQL = sSQL & ",tb1.J0055 As tb1_J0055"

        sSQL = sSQL & ",tb1.J0056 As tb1_J0056"

        sSQL = sSQL & ",tb1.J0057 As tb1_J0057"

        sSQL = sSQL & ",tb1.J0058 As tb1_J0058"

        sSQL = sSQL & ",tb1.J0059 As tb1_J0059"




        sSQL = sSQL & " from JISY0814公 As tb1 "

        ' Every method here uses this same filter. Each layout therefore reads the same HCD=999
        ' rows and differs only in the columns it selects.
        sSQL = sSQL & "  where " & "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "



        J07041公FD06 = False

        'Shift JISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        swTextFile = True
        sw妊娠用 = True

        Try

            OUTCNT = 0

            dr6 = dbj.ExecuteSql2(sSQL) '①の実行
            If dr6.HasRows Then

                Do While dr6.Read

                    Dim dNENDO As Date = CDate(dr6("tb1_NENDO"))
                    Dim sNENDO As String = Date.Parse(dr6("tb1_NENDO")).ToString("yyyy")
                    Dim s当事業所コード As String = Val(dr6("tb1_TCD")).ToString("00")
                    Dim sFiller1 As String = "9"

                    Dim sレイアウト区分 As String = "06"

                    s出力ﾃﾞｰﾀ = ""
                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & sNENDO & s当事業所コード & sFiller1 & sレイアウト区分


                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0051"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0052"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0053"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0055"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0056"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0057"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0058"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0059"))


                    sw.WriteLine(CNM_CUT(s出力ﾃﾞｰﾀ))
                    OUTCNT = OUTCNT + 1

                Loop

            Else
                '該当するデータは0件です。

            End If
            sw.Close()
            swTextFile = False   'エラーの時に再度 Closeされないように対策

        Catch ex As System.Exception
            Throw New System.Exception("J07041公FD06 " & ex.Message, ex)
        Finally

            If swTextFile = True Then
                sw.Close()
            End If

            If sw妊娠用 = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dr6 IsNot Nothing Then
                dr6.Dispose()
            End If

        End Try

        J07041公FD06 = True

    End Function
    ''' <summary>
    ''' Layout "07" writes only three values, J0061 to J0063. Its lines have three fields after the
    ''' key, where the other layouts have seven or eight.
    ''' </summary>
    Public Function J07041公FD07(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim dr6 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim s出力ﾃﾞｰﾀ As String = ""

        Dim swTextFile As Boolean = False
        Dim sw妊娠用 As Boolean = False

        'SELECT文の編集
        sSQL = "select "

        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"

        sSQL = sSQL & ",tb1.J0061 As tb1_J0061"

        sSQL = sSQL & ",tb1.J0062 As tb1_J0062"

        sSQL = sSQL & ",tb1.J0063 As tb1_J0063"




        sSQL = sSQL & " from JISY0814公 As tb1 "

        sSQL = sSQL & "  where " & "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "



        J07041公FD07 = False

        'Shift JISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        swTextFile = True
        sw妊娠用 = True

        Try

            OUTCNT = 0

            dr6 = dbj.ExecuteSql2(sSQL) '①の実行
            If dr6.HasRows Then

                Do While dr6.Read

                    Dim dNENDO As Date = CDate(dr6("tb1_NENDO"))
                    Dim sNENDO As String = Date.Parse(dr6("tb1_NENDO")).ToString("yyyy")
                    Dim s当事業所コード As String = Val(dr6("tb1_TCD")).ToString("00")
                    Dim sFiller1 As String = "9"

                    Dim sレイアウト区分 As String = "07"

                    s出力ﾃﾞｰﾀ = ""
                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & sNENDO & s当事業所コード & sFiller1 & sレイアウト区分


                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0061"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0062"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0063"))


                    ' These shorter lines still pass through CNM_CUT and count toward OUTCNT,
                    ' exactly like the longer layouts.
                    sw.WriteLine(CNM_CUT(s出力ﾃﾞｰﾀ))
                    OUTCNT = OUTCNT + 1

                Loop

            Else
                '該当するデータは0件です。

            End If
            sw.Close()
            swTextFile = False   'エラーの時に再度 Closeされないように対策

        Catch ex As System.Exception
            Throw New System.Exception("J07041公FD07 " & ex.Message, ex)
        Finally

            If swTextFile = True Then
                sw.Close()
            End If

            If sw妊娠用 = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dr6 IsNot Nothing Then
                dr6.Dispose()
            End If

        End Try

        J07041公FD07 = True

    End Function
    ''' <summary>
    ''' Layout "08" writes seven values: J0071 to J0079 without J0074 and J0077.
    ''' </summary>
    Public Function J07041公FD08(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim dr6 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim s出力ﾃﾞｰﾀ As String = ""

        Dim swTextFile As Boolean = False
        Dim sw妊娠用 As Boolean = False

        'SELECT文の編集
        sSQL = "select "

        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"

        sSQL = sSQL & ",tb1.J0071 As tb1_J0071"

        sSQL = sSQL & ",tb1.J0072 As tb1_J0072"

        sSQL = sSQL & ",tb1.J0073 As tb1_J0073"

        sSQL = sSQL & ",tb1.J0075 As tb1_J0075"

        sSQL = sSQL & ",tb1.J0076 As tb1_J0076"

        sSQL = sSQL & ",tb1.J0078 As tb1_J0078"

        sSQL = sSQL & ",tb1.J0079 As tb1_J0079"




        sSQL = sSQL & " from JISY0814公 As tb1 "

        sSQL = sSQL & "  where " & "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "



        J07041公FD08 = False

        'Shift JISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        swTextFile = True
        sw妊娠用 = True

        Try

            OUTCNT = 0

            dr6 = dbj.ExecuteSql2(sSQL) '①の実行
            If dr6.HasRows Then

                Do While dr6.Read

                    Dim dNENDO As Date = CDate(dr6("tb1_NENDO"))
                    Dim sNENDO As String = Date.Parse(dr6("tb1_NENDO")).ToString("yyyy")
                    Dim s当事業所コード As String = Val(dr6("tb1_TCD")).ToString("00")
                    Dim sFiller1 As String = "9"

                    ' Changing this code without changing the column list would give a key that no
                    ' longer matches the fields that follow it.
                    Dim sレイアウト区分 As String = "08"

                    s出力ﾃﾞｰﾀ = ""
                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & sNENDO & s当事業所コード & sFiller1 & sレイアウト区分


                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0071"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0072"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0073"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0075"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0076"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0078"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0079"))


                    sw.WriteLine(CNM_CUT(s出力ﾃﾞｰﾀ))
                    OUTCNT = OUTCNT + 1

                Loop

            Else
                '該当するデータは0件です。

            End If
            sw.Close()
            swTextFile = False   'エラーの時に再度 Closeされないように対策

        Catch ex As System.Exception
            Throw New System.Exception("J07041公FD08 " & ex.Message, ex)
        Finally

            If swTextFile = True Then
                sw.Close()
            End If

            If sw妊娠用 = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' None of these methods resets JISCNT. After FD04 through FD09 run on one path, it
                ' has grown by the sum of their line counts.
                JISCNT = JISCNT + OUTCNT
            End If

            If dr6 IsNot Nothing Then
                dr6.Dispose()
            End If

        End Try

        J07041公FD08 = True

    End Function
    ''' <summary>
    ''' Layout "09" writes seven values in the same shape as layout "08": J0081 to J0089 without
    ''' J0084 and J0087.
    ''' </summary>
    Public Function J07041公FD09(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim dr6 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim s出力ﾃﾞｰﾀ As String = ""

        Dim swTextFile As Boolean = False
        Dim sw妊娠用 As Boolean = False

        'SELECT文の編集
        sSQL = "select "

        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"

        sSQL = sSQL & ",tb1.J0081 As tb1_J0081"

        sSQL = sSQL & ",tb1.J0082 As tb1_J0082"

        sSQL = sSQL & ",tb1.J0083 As tb1_J0083"

        sSQL = sSQL & ",tb1.J0085 As tb1_J0085"

        sSQL = sSQL & ",tb1.J0086 As tb1_J0086"

        sSQL = sSQL & ",tb1.J0088 As tb1_J0088"

        sSQL = sSQL & ",tb1.J0089 As tb1_J0089"




        sSQL = sSQL & " from JISY0814公 As tb1 "

        sSQL = sSQL & "  where " & "tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "



        J07041公FD09 = False

        'Shift JISで書き込む
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        swTextFile = True
        sw妊娠用 = True

        Try

            OUTCNT = 0

            dr6 = dbj.ExecuteSql2(sSQL) '①の実行
            If dr6.HasRows Then

                Do While dr6.Read

                    Dim dNENDO As Date = CDate(dr6("tb1_NENDO"))
                    Dim sNENDO As String = Date.Parse(dr6("tb1_NENDO")).ToString("yyyy")
                    Dim s当事業所コード As String = Val(dr6("tb1_TCD")).ToString("00")
                    Dim sFiller1 As String = "9"

                    ' This is the last layout code in the sequence. Its lines follow layout "08"
                    ' in the file only if the caller invokes the methods in that order.
                    Dim sレイアウト区分 As String = "09"

                    s出力ﾃﾞｰﾀ = ""
                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & sNENDO & s当事業所コード & sFiller1 & sレイアウト区分


                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0081"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0082"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0083"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0085"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0086"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0088"))

                    s出力ﾃﾞｰﾀ = s出力ﾃﾞｰﾀ & "," & Val(dr6("tb1_J0089"))


                    sw.WriteLine(CNM_CUT(s出力ﾃﾞｰﾀ))
                    OUTCNT = OUTCNT + 1

                Loop

            Else
                '該当するデータは0件です。

            End If
            sw.Close()
            swTextFile = False   'エラーの時に再度 Closeされないように対策

        Catch ex As System.Exception
            ' The prefix J07041公FD09 tells a failure here apart from the same error in layout
            ' "08", since the two methods run identical code.
            Throw New System.Exception("J07041公FD09 " & ex.Message, ex)
        Finally

            If swTextFile = True Then
                sw.Close()
            End If

            If sw妊娠用 = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dr6 IsNot Nothing Then
                dr6.Dispose()
            End If

        End Try

        ' Reaching this line means the writer is closed, the reader is disposed and JISCNT has
        ' been updated for this layout.
        J07041公FD09 = True

    End Function

End Class
