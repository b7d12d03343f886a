' Exports total rows of table JISY0813公 to a Shift-JIS comma-separated file, with one method for
' each record key from 14 through 19. Each method builds a SELECT for one year and one numeric
' TCD, limited to HCD 999, and opens the target path in append mode. It reads rows through
' dbj.ExecuteSql2 and writes one line per row: a key made of the year, a two-digit TCD, the
' constant 9 and the method's own two-digit number, followed by that method's column values. Since
' every method appends, they can be called in turn against one file to build a single output. They
' share the members OUTCNT, which is reset to zero on each call and counts that call's rows, and
' JISCNT, to which each call's count is added.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes record key 14 from NENDO, TCD and J0131 to J0139 except J0134, in the order selected.
    ''' It returns True whenever it completes; callers learn of failure only through the wrapped
    ''' exception, never through a False result.
    ''' </summary>
    Function J07031公FD14(ByVal pPATH As String,
            ByVal pﾈﾝﾄﾞ As String,
            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RTN As Boolean
        Dim SQLSTR As String
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim W_LINE As String

        Dim SW_OPEN As Boolean = False
        Dim SW_FILEDEL As Boolean = False

        SQLSTR = ""
        SQLSTR = SQLSTR & "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0131 As tb1_J0131"
        SQLSTR = SQLSTR & ",tb1.J0132 As tb1_J0132"
        SQLSTR = SQLSTR & ",tb1.J0133 As tb1_J0133"

        SQLSTR = SQLSTR & ",tb1.J0135 As tb1_J0135"
        SQLSTR = SQLSTR & ",tb1.J0136 As tb1_J0136"
        SQLSTR = SQLSTR & ",tb1.J0137 As tb1_J0137"
        SQLSTR = SQLSTR & ",tb1.J0138 As tb1_J0138"
        SQLSTR = SQLSTR & ",tb1.J0139 As tb1_J0139"

        SQLSTR = SQLSTR & " from JISY0813公 As tb1 "
        ' Single quotes in the year are doubled so the value stays one SQL string literal, e.g.
        ' O'X is sent as 'O''X'.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads leading digits only, so "13" and "13abc" both give 13 and non-numeric text
        ' gives 0.
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is opened before the Try with append set to True, so rows go after any existing
        ' content. An error while opening reaches the caller without the method-name prefix. Code
        ' page 932 is Shift-JIS.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, sjisEnc)

        SW_OPEN = True
        SW_FILEDEL = True

        Try
            ' OUTCNT is a class member shared by all of these methods; resetting it here makes it
            ' count only this call's rows, which the Finally block then adds to JISCNT.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)
            ' When no row matches, the loop is skipped and nothing is written to the file.
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim a_NENDO As Date
                    a_NENDO = dr.Item("tb1_NENDO")
                    ' Only the year of NENDO is kept: a value read as 2023/04/01 becomes "2023".
                    ' The value is turned into text and parsed again, so it must be in a form
                    ' Date.Parse accepts under the current culture.
                    Dim wNENDO As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")

                    ' TCD is padded to two digits: 1 gives "01" and 13 gives "13". A value of 100
                    ' or more keeps all its digits and lengthens the key.
                    Dim wTCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    Dim wKEY As String = "14"
                    W_LINE = ""
                    ' For TCD 1 in 2023 the key is "202301914"; the trailing record key is what
                    ' tells the six methods' lines apart within a shared file.
                    W_LINE = W_LINE & wNENDO & wTCD & wKBN & wKEY

                    ' Each value goes through Val and is written without padding, so 12.5 stays
                    ' 12.5 and 100 stays 100. The order of these fields must match the SELECT
                    ' list.
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0131"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0132"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0133"))

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0135"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0136"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0137"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0138"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0139"))


                    ' CNM_CUT is applied to the whole line, key and commas included, before it is
                    ' written with a line break.
                    sw.WriteLine(CNM_CUT(W_LINE))

                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' Closing inside the Try flushes the buffered text, so a failure while writing is
            ' caught and wrapped. SW_OPEN is then cleared so the Finally block does not close the
            ' writer a second time.
            sw.Close()

            SW_OPEN = False
        Catch ex As Exception
            ' The method name goes in front of the message and the original error is kept as the
            ' inner exception; the Finally block runs before the exception propagates.
            Throw New Exception("J07031公FD14 " & ex.Message, ex)
        Finally
            ' This close only happens on the error path, where the close inside the Try was never
            ' reached.
            If SW_OPEN = True Then
                sw.Close()
            End If

            If SW_FILEDEL = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's row count is added to JISCNT. The Finally block also runs while an
                ' exception is leaving, and then it adds the rows written before the failure.
                JISCNT = JISCNT + OUTCNT
            End If

            ' dr is still Nothing if ExecuteSql2 failed, which is why it is checked before the
            ' reader is disposed.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        RTN = True

        Return RTN
    End Function


    ''' <summary>
    ''' Follows the same flow as J07031公FD14, but for record key 15 with J0141 to J0149; J0144 is
    ''' neither read nor written.
    ''' </summary>
    Function J07031公FD15(ByVal pPATH As String,
            ByVal pﾈﾝﾄﾞ As String,
            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RTN As Boolean
        Dim SQLSTR As String
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim W_LINE As String

        Dim SW_OPEN As Boolean = False
        Dim SW_FILEDEL As Boolean = False

        SQLSTR = ""
        SQLSTR = SQLSTR & "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0141 As tb1_J0141"
        SQLSTR = SQLSTR & ",tb1.J0142 As tb1_J0142"
        SQLSTR = SQLSTR & ",tb1.J0143 As tb1_J0143"

        SQLSTR = SQLSTR & ",tb1.J0145 As tb1_J0145"
        SQLSTR = SQLSTR & ",tb1.J0146 As tb1_J0146"
        SQLSTR = SQLSTR & ",tb1.J0147 As tb1_J0147"
        SQLSTR = SQLSTR & ",tb1.J0148 As tb1_J0148"
        SQLSTR = SQLSTR & ",tb1.J0149 As tb1_J0149"

        SQLSTR = SQLSTR & " from JISY0813公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' HCD is fixed at 999 in every method here, so only rows with that code are exported.
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, sjisEnc)

        SW_OPEN = True
        SW_FILEDEL = True

        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim a_NENDO As Date
                    a_NENDO = dr.Item("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' For year 2023 and TCD 47, the line starts with "202347915".
                    Dim wKEY As String = "15"
                    W_LINE = ""
                    W_LINE = W_LINE & wNENDO & wTCD & wKBN & wKEY

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0141"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0142"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0143"))

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0145"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0146"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0147"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0148"))
                    ' Nine fields follow the key, and each must appear in the same position as in
                    ' the SELECT.
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0149"))


                    sw.WriteLine(CNM_CUT(W_LINE))

                    OUTCNT = OUTCNT + 1

                Loop
            End If
            sw.Close()

            SW_OPEN = False
        Catch ex As Exception
            Throw New Exception("J07031公FD15 " & ex.Message, ex)
        Finally
            If SW_OPEN = True Then
                sw.Close()
            End If

            If SW_FILEDEL = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' This count joins JISCNT alongside the counts from the other record keys written
                ' in the same run.
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        RTN = True

        Return RTN
    End Function


    ''' <summary>
    ''' Record key 16 carries only two value fields, J0151 and J0152, so its lines are shorter than
    ''' those for keys 14, 15, 17 and 18.
    ''' </summary>
    Function J07031公FD16(ByVal pPATH As String,
            ByVal pﾈﾝﾄﾞ As String,
            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RTN As Boolean
        Dim SQLSTR As String
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim W_LINE As String

        Dim SW_OPEN As Boolean = False
        Dim SW_FILEDEL As Boolean = False

        SQLSTR = ""
        SQLSTR = SQLSTR & "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0151 As tb1_J0151"
        SQLSTR = SQLSTR & ",tb1.J0152 As tb1_J0152"

        SQLSTR = SQLSTR & " from JISY0813公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, sjisEnc)

        SW_OPEN = True
        SW_FILEDEL = True

        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim a_NENDO As Date
                    a_NENDO = dr.Item("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    Dim wKEY As String = "16"
                    W_LINE = ""
                    W_LINE = W_LINE & wNENDO & wTCD & wKBN & wKEY

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0151"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0152"))

                    ' For values 5 and 0 the line written here reads 202301916,5,0.
                    sw.WriteLine(CNM_CUT(W_LINE))

                    OUTCNT = OUTCNT + 1

                Loop
            End If
            sw.Close()

            SW_OPEN = False
        Catch ex As Exception
            ' A failure while reading rows surfaces with "J07031公FD16 " in front of the original
            ' message.
            Throw New Exception("J07031公FD16 " & ex.Message, ex)
        Finally
            If SW_OPEN = True Then
                sw.Close()
            End If

            If SW_FILEDEL = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        RTN = True

        Return RTN
    End Function


    ''' <summary>
    ''' Writes record key 17 from J0161 to J0169 except J0164, using the same file handling and
    ''' counting as key 14.
    ''' </summary>
    Function J07031公FD17(ByVal pPATH As String,
            ByVal pﾈﾝﾄﾞ As String,
            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RTN As Boolean
        Dim SQLSTR As String
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim W_LINE As String

        Dim SW_OPEN As Boolean = False
        Dim SW_FILEDEL As Boolean = False

        SQLSTR = ""
        SQLSTR = SQLSTR & "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0161 As tb1_J0161"
        SQLSTR = SQLSTR & ",tb1.J0162 As tb1_J0162"
        SQLSTR = SQLSTR & ",tb1.J0163 As tb1_J0163"

        SQLSTR = SQLSTR & ",tb1.J0165 As tb1_J0165"
        SQLSTR = SQLSTR & ",tb1.J0166 As tb1_J0166"
        SQLSTR = SQLSTR & ",tb1.J0167 As tb1_J0167"
        SQLSTR = SQLSTR & ",tb1.J0168 As tb1_J0168"
        SQLSTR = SQLSTR & ",tb1.J0169 As tb1_J0169"

        SQLSTR = SQLSTR & " from JISY0813公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' The prefecture argument goes through Val here as well, so leading zeros vanish: "01" is
        ' matched as TCD 1.
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, sjisEnc)

        SW_OPEN = True
        SW_FILEDEL = True

        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim a_NENDO As Date
                    a_NENDO = dr.Item("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' For year 2023 and TCD 1, this key produces the prefix "202301917".
                    Dim wKEY As String = "17"
                    W_LINE = ""
                    W_LINE = W_LINE & wNENDO & wTCD & wKBN & wKEY

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0161"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0162"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0163"))

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0165"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0166"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0167"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0168"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0169"))


                    sw.WriteLine(CNM_CUT(W_LINE))

                    OUTCNT = OUTCNT + 1

                Loop
            End If
            sw.Close()

            SW_OPEN = False
        Catch ex As Exception
            Throw New Exception("J07031公FD17 " & ex.Message, ex)
        Finally
            If SW_OPEN = True Then
                sw.Close()
            End If

            If SW_FILEDEL = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT keeps growing across calls, because only OUTCNT is reset at the start of
                ' each method.
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        RTN = True

        Return RTN
    End Function


    ''' <summary>
    ''' Writes record key 18 from J0171 to J0179 except J0174, appending to the same kind of
    ''' Shift-JIS file.
    ''' </summary>
    Function J07031公FD18(ByVal pPATH As String,
            ByVal pﾈﾝﾄﾞ As String,
            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RTN As Boolean
        Dim SQLSTR As String
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim W_LINE As String

        Dim SW_OPEN As Boolean = False
        Dim SW_FILEDEL As Boolean = False

        SQLSTR = ""
        SQLSTR = SQLSTR & "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0171 As tb1_J0171"
        SQLSTR = SQLSTR & ",tb1.J0172 As tb1_J0172"
        SQLSTR = SQLSTR & ",tb1.J0173 As tb1_J0173"

        SQLSTR = SQLSTR & ",tb1.J0175 As tb1_J0175"
        SQLSTR = SQLSTR & ",tb1.J0176 As tb1_J0176"
        SQLSTR = SQLSTR & ",tb1.J0177 As tb1_J0177"
        SQLSTR = SQLSTR & ",tb1.J0178 As tb1_J0178"
        SQLSTR = SQLSTR & ",tb1.J0179 As tb1_J0179"

        SQLSTR = SQLSTR & " from JISY0813公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, sjisEnc)

        SW_OPEN = True
        SW_FILEDEL = True

        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim a_NENDO As Date
                    a_NENDO = dr.Item("tb1_NENDO")
                    ' The year string must have four digits under the "yyyy" format; year 2023
                    ' gives "2023", keeping the key at a fixed nine characters whenever TCD is
                    ' below 100.
                    Dim wNENDO As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    Dim wKEY As String = "18"
                    W_LINE = ""
                    W_LINE = W_LINE & wNENDO & wTCD & wKBN & wKEY

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0171"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0172"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0173"))

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0175"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0176"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0177"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0178"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0179"))


                    sw.WriteLine(CNM_CUT(W_LINE))

                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' After this close succeeds, the writer is never used again in this call.
            sw.Close()

            SW_OPEN = False
        Catch ex As Exception
            Throw New Exception("J07031公FD18 " & ex.Message, ex)
        Finally
            If SW_OPEN = True Then
                sw.Close()
            End If

            If SW_FILEDEL = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        RTN = True

        Return RTN
    End Function


    ''' <summary>
    ''' Record key 19 writes only J0181 and J0182 after the key, in that order.
    ''' </summary>
    Function J07031公FD19(ByVal pPATH As String,
            ByVal pﾈﾝﾄﾞ As String,
            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RTN As Boolean
        Dim SQLSTR As String
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim W_LINE As String

        Dim SW_OPEN As Boolean = False
        Dim SW_FILEDEL As Boolean = False

        SQLSTR = ""
        SQLSTR = SQLSTR & "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0181 As tb1_J0181"
        SQLSTR = SQLSTR & ",tb1.J0182 As tb1_J0182"

        SQLSTR = SQLSTR & " from JISY0813公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, sjisEnc)

        SW_OPEN = True
        SW_FILEDEL = True

        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim a_NENDO As Date
                    a_NENDO = dr.Item("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    Dim wKEY As String = "19"
                    W_LINE = ""
                    ' For TCD 13 in 2023 the key is "202313919".
                    W_LINE = W_LINE & wNENDO & wTCD & wKBN & wKEY

                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0181"))
                    W_LINE = W_LINE & "," & Val(dr.Item("tb1_J0182"))


                    sw.WriteLine(CNM_CUT(W_LINE))

                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' As in the other methods, the close here is what pushes the buffered text into the
            ' file.
            sw.Close()

            SW_OPEN = False
        Catch ex As Exception
            Throw New Exception("J07031公FD19 " & ex.Message, ex)
        Finally
            If SW_OPEN = True Then
                sw.Close()
            End If

            If SW_FILEDEL = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Rows from key 19 are added to JISCNT even when the call ends in an exception
                ' part-way through the rows.
                JISCNT = JISCNT + OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Only reached when nothing was thrown, so a False result never gets to the caller.
        RTN = True

        Return RTN
    End Function

End Class
