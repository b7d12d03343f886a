' Exports rows of table JISY0824公 for one NENDO and one TCD, always with HCD 999, as
' comma-separated lines appended to a Shift-JIS (code page 932) text file. All six functions
' follow the same path: build a select, open the file in append mode, read rows through
' dbj.ExecuteSql2, pass each line through CNM_CUT and write it, then close the writer and dispose
' the reader. They differ only in the value columns they select and in the two-digit number KLKNO
' (08 to 13) placed in each line's leading key. Each call resets the shared counter OUTCNT and
' adds it to JISCNT, so calling several of them with the same path builds one file and a running
' total.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one line per matching row: the key, then seven values from J0071 to J0079, skipping
    ''' J0074 and J0077. It returns True when it finishes and otherwise throws, so a caller never
    ''' receives the False that is set below.
    ''' </summary>
    Public Function J07045公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim koFPD04 As OdbcDataReader = Nothing

        Dim strsql As String = ""
        Dim strWrite As String = ""

        Dim oSW As System.IO.StreamWriter
        Dim br As Text.Encoding
        ' keisi records that the writer is still open, so Finally closes it only when the normal
        ' path at the end of Try has not already done so.
        Dim keisi As Boolean = False
        Dim kuu As Boolean = False

        strsql = "select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ",tb1.TCD As tb1_TCD"
        strsql += ",tb1.J0071 As tb1_J0071"
        strsql += ",tb1.J0072 As tb1_J0072"
        strsql += ",tb1.J0073 As tb1_J0073"
        strsql += ",tb1.J0075 As tb1_J0075"
        strsql += ",tb1.J0076 As tb1_J0076"
        strsql += ",tb1.J0078 As tb1_J0078"
        strsql += ",tb1.J0079 As tb1_J0079"
        strsql += " from JISY0824公 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so the value stays inside the SQL string literal; for
        ' example O'X becomes O''X.
        strsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ into a number before it goes into the SQL unquoted: "13" gives
        ' 13, " 7" gives 7, and text with no leading digits gives 0.
        strsql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strsql += "   and   tb1.HCD=999 "


        J07045公FD08 = False

        ' Code page 932 is Shift-JIS, so every line this method writes is encoded that way.
        br = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before Try and in append mode. An error opening pPATH therefore
        ' escapes without the method-name prefix and leaves OUTCNT and JISCNT untouched. An
        ' existing file keeps its earlier lines, and the new lines are added after them.
        oSW = New System.IO.StreamWriter(pPATH, True, br)
        keisi = True
        kuu = True

        Try
            ' OUTCNT is reset so that it counts only the lines written by this call.
            OUTCNT = 0

            koFPD04 = dbj.ExecuteSql2(strsql)

            If koFPD04.HasRows = True Then

                While koFPD04.Read = True
                    Dim DATE1 As Date
                    DATE1 = koFPD04("tb1_NENDO")

                    Dim KLNEN As String
                    ' Only the year of NENDO is kept: the value is turned into text, parsed back
                    ' as a date, and then formatted as four digits.
                    KLNEN = Date.Parse(koFPD04("tb1_NENDO")).ToString("yyyy")

                    Dim KLTCD As String
                    ' TCD is padded to at least two digits: 5 gives "05", 47 stays "47", and a
                    ' three-digit value keeps all three.
                    KLTCD = Val(koFPD04("tb1_TCD")).ToString("00")

                    Dim KLKBN As String
                    KLKBN = "9"

                    Dim KLKNO As String
                    KLKNO = "08"

                    strWrite = ""

                    ' The leading key is the year, TCD, KLKBN and KLKNO run together with no
                    ' separator. For TCD 5 it is the four year digits followed by "05908", nine
                    ' characters in all.
                    strWrite += KLNEN & KLTCD & KLKBN & KLKNO

                    ' Each value goes through Val, so only numbers follow the key; for example,
                    ' values 12 and 0 add ",12,0".
                    strWrite += "," & Val(koFPD04("tb1_J0071"))
                    strWrite += "," & Val(koFPD04("tb1_J0072"))
                    strWrite += "," & Val(koFPD04("tb1_J0073"))
                    strWrite += "," & Val(koFPD04("tb1_J0075"))
                    strWrite += "," & Val(koFPD04("tb1_J0076"))
                    strWrite += "," & Val(koFPD04("tb1_J0078"))
                    strWrite += "," & Val(koFPD04("tb1_J0079"))

                    ' CNM_CUT is applied to the whole assembled line, and WriteLine adds the line
                    ' break.
                    oSW.WriteLine(CNM_CUT(strWrite))

                    OUTCNT += 1
                End While
            End If

            ' Closing here flushes the buffered lines to the file. Clearing keisi stops Finally
            ' from closing the writer a second time.
            oSW.Close()
            keisi = False

        Catch ex As Exception
            ' Any failure in the query, the reads or the writes is rethrown with the function name
            ' in front of the message, and the original is kept as the inner exception.
            Throw New Exception("J07045公FD08 " + ex.Message, ex)

        Finally

            ' This branch runs only when an exception left the writer open, so the file handle is
            ' released before the error leaves the method.
            If keisi = True Then
                oSW.Close()
            End If

            If kuu = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' The count of lines written by this call is added to the running total JISCNT. On
                ' an exception this is the partial count reached before the failure.
                JISCNT += OUTCNT
            End If

            ' The reader is disposed whether or not the loop finished. It is still Nothing if
            ' ExecuteSql2 itself threw.
            If koFPD04 IsNot Nothing Then
                koFPD04.Dispose()
            End If
        End Try

        ' This line is reached only when no exception was thrown.
        J07045公FD08 = True

    End Function

    ''' <summary>
    ''' Same steps as J07045公FD08, but with values J0081 to J0089 (skipping J0084 and J0087) and key
    ''' number 09.
    ''' </summary>
    Public Function J07045公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim koFPD04 As OdbcDataReader = Nothing

        Dim strsql As String = ""
        Dim strWrite As String = ""

        Dim oSW As System.IO.StreamWriter
        Dim br As Text.Encoding
        Dim keisi As Boolean = False
        Dim kuu As Boolean = False

        strsql = "select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ",tb1.TCD As tb1_TCD"
        strsql += ",tb1.J0081 As tb1_J0081"
        strsql += ",tb1.J0082 As tb1_J0082"
        strsql += ",tb1.J0083 As tb1_J0083"
        strsql += ",tb1.J0085 As tb1_J0085"
        strsql += ",tb1.J0086 As tb1_J0086"
        strsql += ",tb1.J0088 As tb1_J0088"
        strsql += ",tb1.J0089 As tb1_J0089"
        strsql += " from JISY0824公 As tb1 "
        strsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strsql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' The filters match the other functions exactly, so each of them reads the same rows and
        ' differs only in the columns it takes.
        strsql += "   and   tb1.HCD=999 "


        J07045公FD09 = False

        br = System.Text.Encoding.GetEncoding(932)
        oSW = New System.IO.StreamWriter(pPATH, True, br)
        keisi = True
        kuu = True

        Try
            OUTCNT = 0

            koFPD04 = dbj.ExecuteSql2(strsql)

            If koFPD04.HasRows = True Then

                While koFPD04.Read = True
                    Dim DATE1 As Date
                    DATE1 = koFPD04("tb1_NENDO")

                    Dim KLNEN As String
                    KLNEN = Date.Parse(koFPD04("tb1_NENDO")).ToString("yyyy")

                    Dim KLTCD As String
                    KLTCD = Val(koFPD04("tb1_TCD")).ToString("00")

                    Dim KLKBN As String
                    KLKBN = "9"

                    Dim KLKNO As String
                    ' When several functions append to the same file, KLKNO 09 is what separates
                    ' these lines from theirs.
                    KLKNO = "09"

                    strWrite = ""

                    strWrite += KLNEN & KLTCD & KLKBN & KLKNO

                    strWrite += "," & Val(koFPD04("tb1_J0081"))
                    strWrite += "," & Val(koFPD04("tb1_J0082"))
                    strWrite += "," & Val(koFPD04("tb1_J0083"))
                    strWrite += "," & Val(koFPD04("tb1_J0085"))
                    strWrite += "," & Val(koFPD04("tb1_J0086"))
                    strWrite += "," & Val(koFPD04("tb1_J0088"))
                    strWrite += "," & Val(koFPD04("tb1_J0089"))

                    ' Each line has the nine-character key plus seven values, in the order of the
                    ' select list.
                    oSW.WriteLine(CNM_CUT(strWrite))

                    OUTCNT += 1
                End While
            End If

            oSW.Close()
            keisi = False

        Catch ex As Exception
            Throw New Exception("J07045公FD09 " + ex.Message, ex)

        Finally

            If keisi = True Then
                oSW.Close()
            End If

            If kuu = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Like the other functions, this adds only this call's OUTCNT, because OUTCNT was
                ' reset to 0 at the start of Try.
                JISCNT += OUTCNT
            End If

            If koFPD04 IsNot Nothing Then
                koFPD04.Dispose()
            End If
        End Try

        J07045公FD09 = True

    End Function

    ''' <summary>
    ''' Same steps as J07045公FD08, but with values J0091 to J0099 (skipping J0094 and J0097) and key
    ''' number 10.
    ''' </summary>
    Public Function J07045公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim koFPD04 As OdbcDataReader = Nothing

        Dim strsql As String = ""
        Dim strWrite As String = ""

        Dim oSW As System.IO.StreamWriter
        Dim br As Text.Encoding
        Dim keisi As Boolean = False
        Dim kuu As Boolean = False

        strsql = "select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ",tb1.TCD As tb1_TCD"
        strsql += ",tb1.J0091 As tb1_J0091"
        strsql += ",tb1.J0092 As tb1_J0092"
        strsql += ",tb1.J0093 As tb1_J0093"
        strsql += ",tb1.J0095 As tb1_J0095"
        strsql += ",tb1.J0096 As tb1_J0096"
        strsql += ",tb1.J0098 As tb1_J0098"
        strsql += ",tb1.J0099 As tb1_J0099"
        strsql += " from JISY0824公 As tb1 "
        strsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strsql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strsql += "   and   tb1.HCD=999 "


        J07045公FD10 = False

        br = System.Text.Encoding.GetEncoding(932)
        oSW = New System.IO.StreamWriter(pPATH, True, br)
        keisi = True
        kuu = True

        Try
            OUTCNT = 0

            koFPD04 = dbj.ExecuteSql2(strsql)

            If koFPD04.HasRows = True Then

                While koFPD04.Read = True
                    Dim DATE1 As Date
                    DATE1 = koFPD04("tb1_NENDO")

                    Dim KLNEN As String
                    KLNEN = Date.Parse(koFPD04("tb1_NENDO")).ToString("yyyy")

                    Dim KLTCD As String
                    ' For TCD 10 this gives "10", so the key of every line here is the year
                    ' followed by "10910".
                    KLTCD = Val(koFPD04("tb1_TCD")).ToString("00")

                    Dim KLKBN As String
                    KLKBN = "9"

                    Dim KLKNO As String
                    ' KLKNO "10" is already two digits, so the key length stays nine characters
                    ' like that of the single-digit-numbered functions.
                    KLKNO = "10"

                    strWrite = ""

                    strWrite += KLNEN & KLTCD & KLKBN & KLKNO

                    strWrite += "," & Val(koFPD04("tb1_J0091"))
                    strWrite += "," & Val(koFPD04("tb1_J0092"))
                    strWrite += "," & Val(koFPD04("tb1_J0093"))
                    strWrite += "," & Val(koFPD04("tb1_J0095"))
                    strWrite += "," & Val(koFPD04("tb1_J0096"))
                    strWrite += "," & Val(koFPD04("tb1_J0098"))
                    strWrite += "," & Val(koFPD04("tb1_J0099"))

                    oSW.WriteLine(CNM_CUT(strWrite))

                    OUTCNT += 1
                End While
            End If

            oSW.Close()
            keisi = False

        Catch ex As Exception
            ' The prefix in the message names this function, which shows which export failed when
            ' they run in sequence.
            Throw New Exception("J07045公FD10 " + ex.Message, ex)

        Finally

            If keisi = True Then
                oSW.Close()
            End If

            If kuu = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If koFPD04 IsNot Nothing Then
                koFPD04.Dispose()
            End If
        End Try

        J07045公FD10 = True

    End Function

    ''' <summary>
    ''' Same steps as J07045公FD08, but with values J0101 to J0109 (skipping J0104 and J0107) and key
    ''' number 11.
    ''' </summary>
    Public Function J07045公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim koFPD04 As OdbcDataReader = Nothing

        Dim strsql As String = ""
        Dim strWrite As String = ""

        Dim oSW As System.IO.StreamWriter
        Dim br As Text.Encoding
        Dim keisi As Boolean = False
        Dim kuu As Boolean = False

        strsql = "select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ",tb1.TCD As tb1_TCD"
        strsql += ",tb1.J0101 As tb1_J0101"
        strsql += ",tb1.J0102 As tb1_J0102"
        strsql += ",tb1.J0103 As tb1_J0103"
        strsql += ",tb1.J0105 As tb1_J0105"
        strsql += ",tb1.J0106 As tb1_J0106"
        strsql += ",tb1.J0108 As tb1_J0108"
        strsql += ",tb1.J0109 As tb1_J0109"
        strsql += " from JISY0824公 As tb1 "
        strsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strsql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strsql += "   and   tb1.HCD=999 "


        J07045公FD11 = False

        br = System.Text.Encoding.GetEncoding(932)
        oSW = New System.IO.StreamWriter(pPATH, True, br)
        keisi = True
        kuu = True

        Try
            OUTCNT = 0

            koFPD04 = dbj.ExecuteSql2(strsql)

            If koFPD04.HasRows = True Then

                While koFPD04.Read = True
                    Dim DATE1 As Date
                    DATE1 = koFPD04("tb1_NENDO")

                    Dim KLNEN As String
                    KLNEN = Date.Parse(koFPD04("tb1_NENDO")).ToString("yyyy")

                    Dim KLTCD As String
                    KLTCD = Val(koFPD04("tb1_TCD")).ToString("00")

                    Dim KLKBN As String
                    KLKBN = "9"

                    Dim KLKNO As String
                    ' Key number 11 identifies lines made from the J010x columns.
                    KLKNO = "11"

                    strWrite = ""

                    strWrite += KLNEN & KLTCD & KLKBN & KLKNO

                    strWrite += "," & Val(koFPD04("tb1_J0101"))
                    strWrite += "," & Val(koFPD04("tb1_J0102"))
                    strWrite += "," & Val(koFPD04("tb1_J0103"))
                    strWrite += "," & Val(koFPD04("tb1_J0105"))
                    strWrite += "," & Val(koFPD04("tb1_J0106"))
                    strWrite += "," & Val(koFPD04("tb1_J0108"))
                    strWrite += "," & Val(koFPD04("tb1_J0109"))

                    oSW.WriteLine(CNM_CUT(strWrite))

                    OUTCNT += 1
                End While
            End If

            ' The writer must be closed before Finally checks the file and updates JISCNT, so all
            ' lines are on disk by then.
            oSW.Close()
            keisi = False

        Catch ex As Exception
            Throw New Exception("J07045公FD11 " + ex.Message, ex)

        Finally

            If keisi = True Then
                oSW.Close()
            End If

            If kuu = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If koFPD04 IsNot Nothing Then
                koFPD04.Dispose()
            End If
        End Try

        J07045公FD11 = True

    End Function

    ''' <summary>
    ''' Same steps as J07045公FD08, but with values J0111 to J0119 (skipping J0114 and J0117) and key
    ''' number 12.
    ''' </summary>
    Public Function J07045公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim koFPD04 As OdbcDataReader = Nothing

        Dim strsql As String = ""
        Dim strWrite As String = ""

        Dim oSW As System.IO.StreamWriter
        Dim br As Text.Encoding
        Dim keisi As Boolean = False
        Dim kuu As Boolean = False

        strsql = "select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ",tb1.TCD As tb1_TCD"
        strsql += ",tb1.J0111 As tb1_J0111"
        strsql += ",tb1.J0112 As tb1_J0112"
        strsql += ",tb1.J0113 As tb1_J0113"
        strsql += ",tb1.J0115 As tb1_J0115"
        strsql += ",tb1.J0116 As tb1_J0116"
        strsql += ",tb1.J0118 As tb1_J0118"
        strsql += ",tb1.J0119 As tb1_J0119"
        strsql += " from JISY0824公 As tb1 "
        strsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strsql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strsql += "   and   tb1.HCD=999 "


        J07045公FD12 = False

        br = System.Text.Encoding.GetEncoding(932)
        oSW = New System.IO.StreamWriter(pPATH, True, br)
        keisi = True
        kuu = True

        Try
            OUTCNT = 0

            koFPD04 = dbj.ExecuteSql2(strsql)

            If koFPD04.HasRows = True Then

                While koFPD04.Read = True
                    Dim DATE1 As Date
                    DATE1 = koFPD04("tb1_NENDO")

                    Dim KLNEN As String
                    KLNEN = Date.Parse(koFPD04("tb1_NENDO")).ToString("yyyy")

                    Dim KLTCD As String
                    KLTCD = Val(koFPD04("tb1_TCD")).ToString("00")

                    Dim KLKBN As String
                    KLKBN = "9"

                    Dim KLKNO As String
                    ' Key number 12 identifies lines made from the J011x columns.
                    KLKNO = "12"

                    strWrite = ""

                    strWrite += KLNEN & KLTCD & KLKBN & KLKNO

                    strWrite += "," & Val(koFPD04("tb1_J0111"))
                    strWrite += "," & Val(koFPD04("tb1_J0112"))
                    strWrite += "," & Val(koFPD04("tb1_J0113"))
                    strWrite += "," & Val(koFPD04("tb1_J0115"))
                    strWrite += "," & Val(koFPD04("tb1_J0116"))
                    strWrite += "," & Val(koFPD04("tb1_J0118"))
                    strWrite += "," & Val(koFPD04("tb1_J0119"))

                    oSW.WriteLine(CNM_CUT(strWrite))

                    OUTCNT += 1
                End While
            End If

            oSW.Close()
            keisi = False

        Catch ex As Exception
            Throw New Exception("J07045公FD12 " + ex.Message, ex)

        Finally

            If keisi = True Then
                oSW.Close()
            End If

            If kuu = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' The running total grows by the number of rows this query returned for this NENDO
                ' and TCD.
                JISCNT += OUTCNT
            End If

            If koFPD04 IsNot Nothing Then
                koFPD04.Dispose()
            End If
        End Try

        J07045公FD12 = True

    End Function

    ''' <summary>
    ''' Same steps as J07045公FD08, but only two values, J0121 and J0122, follow the key, and the key
    ''' number is 13.
    ''' </summary>
    Public Function J07045公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim koFPD04 As OdbcDataReader = Nothing

        Dim strsql As String = ""
        Dim strWrite As String = ""

        Dim oSW As System.IO.StreamWriter
        Dim br As Text.Encoding
        Dim keisi As Boolean = False
        Dim kuu As Boolean = False

        strsql = "select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ",tb1.TCD As tb1_TCD"
        strsql += ",tb1.J0121 As tb1_J0121"
        strsql += ",tb1.J0122 As tb1_J0122"
        strsql += " from JISY0824公 As tb1 "
        strsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strsql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' As in the other functions, only rows with HCD 999 are read.
        strsql += "   and   tb1.HCD=999 "


        J07045公FD13 = False

        br = System.Text.Encoding.GetEncoding(932)
        oSW = New System.IO.StreamWriter(pPATH, True, br)
        keisi = True
        kuu = True

        Try
            OUTCNT = 0

            koFPD04 = dbj.ExecuteSql2(strsql)

            If koFPD04.HasRows = True Then

                While koFPD04.Read = True
                    Dim DATE1 As Date
                    DATE1 = koFPD04("tb1_NENDO")

                    Dim KLNEN As String
                    KLNEN = Date.Parse(koFPD04("tb1_NENDO")).ToString("yyyy")

                    Dim KLTCD As String
                    KLTCD = Val(koFPD04("tb1_TCD")).ToString("00")

                    Dim KLKBN As String
                    KLKBN = "9"

                    Dim KLKNO As String
                    ' Key number 13 identifies the two-value lines.
                    KLKNO = "13"

                    strWrite = ""

                    strWrite += KLNEN & KLTCD & KLKBN & KLKNO

                    ' Only two fields follow the key here, so each line has the form key,a,b; for
                    ' example, values 4 and 0 give the key followed by ",4,0".
                    strWrite += "," & Val(koFPD04("tb1_J0121"))
                    strWrite += "," & Val(koFPD04("tb1_J0122"))

                    oSW.WriteLine(CNM_CUT(strWrite))

                    OUTCNT += 1
                End While
            End If

            oSW.Close()
            keisi = False

        Catch ex As Exception
            Throw New Exception("J07045公FD13 " + ex.Message, ex)

        Finally

            If keisi = True Then
                oSW.Close()
            End If

            If kuu = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's line count is added to JISCNT here, just as in the other five
                ' functions.
                JISCNT += OUTCNT
            End If

            If koFPD04 IsNot Nothing Then
                koFPD04.Dispose()
            End If
        End Try

        ' As in the other functions, the method either returns True here or throws.
        J07045公FD13 = True

    End Function

End Class
