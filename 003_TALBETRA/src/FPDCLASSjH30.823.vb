' Appends the summary-sheet records for one year and one prefecture code to a text file, one
' method per section 10 through 15. Each method selects columns from JISY0822公 for the given NENDO
' and TCD with HCD 999, and builds a comma-separated line for each row: a nine-character key
' (year, two-digit code, "9", section number) and then the section's amounts. Lines go through
' CNM_CUT and are appended in Shift-JIS to pPATH. All six methods share OUTCNT (reset by each
' call), JISCNT (a running total across calls) and the dbj query helper. No method truncates the
' file, so the order of calls fixes the order of sections, and calling a section again appends its
' lines again.
Partial Public Class FPDCLASSjH30

    '------------------------------------------------------------------------------------------------------------
    '　法定調書（道府県分）　法定調書総括票　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　
    '　J07025公FD10　支払金額　　　                                        　                           
    '　J07025公FD11　源泉徴収税額の計算　　　                              　                           
    '　J07025公FD12　差引徴収税額　　
    '　J07025公FD13　納期の特例を受ける者の１月から６月までの源泉徴収税額　　　
    '　J07025公FD14　使用人特別控除額　　　
    '　J07025公FD15　基地従事控除額　　　   

    '* * * 法定調書（道府県分）　法定調書総括票 * * *
    '-----------------------------------------------------------------------------------
    'J07025公FD10　支払金額　　　   
    Public Function J07025公FD10(ByVal pPATH As String，
                            ByVal pﾈﾝﾄﾞ As String，
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        ' sw1Open is True from the open until the normal Close, so the Finally block closes the
        ' writer only when an exception left the Try early.
        Dim sw1Open As Boolean = False   'OFF 
        ' bOutputFile is set True right after the open and is never reset, so the Finally block
        ' never takes the delete branch and always adds OUTCNT to JISCNT.
        Dim bOutputFile As Boolean = False               'Output File

        '   SQL文の設定
        strSQL = "select "
        ' These aliases are the names read back from dbReader in the loop, so renaming one here
        ' means renaming its read as well.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"                       '年度
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"                           '都道府県コード
        strSQL = strSQL & ",tb1.J0091 As tb1_J0091"                       '支払金額　　　   給与所得  
        strSQL = strSQL & ",tb1.J0092 As tb1_J0092"                       '支払金額　　　   外書、年内等
        strSQL = strSQL & ",tb1.J0093 As tb1_J0093"                       '支払金額　合計　給与所得  
        strSQL = strSQL & ",tb1.J0095 As tb1_J0095"                       '支払金額　　　　 退職所得　
        strSQL = strSQL & ",tb1.J0096 As tb1_J0096"                       '支払金額　　　　 外書、年内等
        strSQL = strSQL & ",tb1.J0098 As tb1_J0098"                       '支払金額　合計 　退職所得　
        strSQL = strSQL & ",tb1.J0099 As tb1_J0099"                       '支払金額　　　 　総額  
        strSQL = strSQL & " from JISY0822公 As tb1 "
        ' The year goes in as a string literal with embedded quotes doubled. The prefecture code
        ' goes through Val, so text that does not start with a number becomes 0 and matches TCD 0.
        ' Only rows with HCD 999 are exported.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        ' bRtn becomes True only at the end, and any failure leaves as an exception, so a caller
        ' that gets a return value always gets True.
        Dim bRtn As Boolean = False
        ' Every section method appends with code page 932, so the sections written into one file
        ' share a single encoding.
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  '文字コード設定 : ShiftJIS
        Dim sw1 As System.IO.StreamWriter
        '追記モードでファイルをオープンする
        sw1 = New System.IO.StreamWriter(pPATH, True, sjis)
        ' The writer is created outside the Try. If the open fails, the error propagates without
        ' the section prefix, OUTCNT keeps the value from the previous call, and JISCNT is not
        ' touched.
        sw1Open = True
        bOutputFile = True
        Try
            ' Reset before the query, so if the query throws, the Finally block adds 0 to JISCNT.
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            ' With no matching row nothing is written, but the append open has already created the
            ' file or left it as it was.
            If dbReader.HasRows = True Then
                Do Until dbReader.Read() = False
                    ' Assigning NENDO to a Date converts the column value implicitly and throws if
                    ' it cannot be converted, before the Parse below runs. The Date itself is not
                    ' used in the record.
                    Dim mdW1 As Date = dbReader("tb1_NENDO")
                    ' NENDO must parse as a date under the current culture, and only its
                    ' four-digit year enters the key. A parse failure aborts the section, and the
                    ' lines already written stay in the file once the writer is closed.
                    Dim s1W1 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")
                    ' TCD is zero-padded to two digits, e.g. 5 becomes "05". A code of 100 or more
                    ' would widen the key by one character.
                    Dim s2W1 As String = Val(dbReader("tb1_TCD")).ToString("00")
                    Dim s3W1 As String = "9"
                    Dim s4W1 As String = "10"
                    strOUT = ""
                    ' The record key is the year, the two-digit prefecture, "9" and the section
                    ' number. For TCD 5 in section 10 it is the year followed by "05910", nine
                    ' characters in all.
                    strOUT = strOUT & s1W1 & s2W1 & s3W1 & s4W1
                    ' Val turns each column into a number. The order of these appends defines the
                    ' record layout after the key.
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0091"))       '支払金額　　　 給与所得  
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0092"))       '支払金額　　　 外書、年内等
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0093"))       '支払金額　合計給与所得  
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0095"))       '支払金額　　　　退職所得　
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0096"))       '支払金額　　　　外書、年内等
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0098"))       '支払金額　合計　退職所得　
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0099"))       '支払金額　　　　総額
                    ' Each record becomes exactly one line, passed through CNM_CUT before writing.
                    ' WriteLine adds the writer's default line terminator.
                    sw1.WriteLine(CNM_CUT(strOUT))
                    ' Counted only after the line is written, so OUTCNT equals the lines appended
                    ' by this call.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw1.Close()
            ' Cleared so the Finally block does not close the writer a second time.
            sw1Open = False
        Catch ex As Exception
            ' Prefixes the message with the section name and keeps the original error as
            ' InnerException.
            Throw (New Exception("J07025公FD10 " & ex.Message, ex))
        Finally
            ' Reached with sw1Open still True only when an exception was thrown after the open and
            ' before the normal Close.
            If sw1Open = True Then
                sw1.Close()
            End If
            If bOutputFile = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                'Close後でなくては削除は出来ない
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is not reset by any of these methods, so it accumulates the counts of
                ' every section call. If one HCD 999 row matches, this section adds 1.
                JISCNT = JISCNT + OUTCNT
            End If
            ' dbReader is still Nothing if ExecuteSql2 throws, so this check guards the Dispose.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Reached only when neither the query, the parsing nor the writing threw.
        bRtn = True
        Return bRtn
    End Function
    '-----------------------------------------------------------------------------------
    'J07025公FD11　源泉徴収税額の計算　　　   
    Public Function J07025公FD11(ByVal pPATH As String，
                            ByVal pﾈﾝﾄﾞ As String，
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Uses the same query, append, key and counting pattern as section 10, but reads the J010x
        ' columns and tags its records with section "11".
        Dim dbReader As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim sw1Open As Boolean = False   'OFF 
        Dim bOutputFile As Boolean = False               'Output File

        '   SQL文の設定
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"                       '年度
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"                           '都道府県コード
        ' J0104 and J0107 are not selected. The seven columns listed here become the seven values
        ' after the key, in this order.
        strSQL = strSQL & ",tb1.J0101 As tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 As tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 As tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 As tb1_J0105"
        strSQL = strSQL & ",tb1.J0106 As tb1_J0106"
        strSQL = strSQL & ",tb1.J0108 As tb1_J0108"
        strSQL = strSQL & ",tb1.J0109 As tb1_J0109"
        strSQL = strSQL & " from JISY0822公 As tb1 "
        ' The HCD 999 filter, the doubled quotes in NENDO and the Val conversion of the prefecture
        ' code are repeated in all six sections, so a change to how rows are chosen has to be made
        ' in each one.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        Dim bRtn As Boolean = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  '文字コード設定 : ShiftJIS
        Dim sw1 As System.IO.StreamWriter
        '追記モードでファイルをオープンする
        sw1 = New System.IO.StreamWriter(pPATH, True, sjis)
        sw1Open = True
        bOutputFile = True
        Try
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows = True Then
                Do Until dbReader.Read() = False
                    Dim mdW1 As Date = dbReader("tb1_NENDO")
                    ' Same year and prefecture key rules as section 10, so a NENDO that does not
                    ' parse stops this section too.
                    Dim s1W1 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")
                    Dim s2W1 As String = Val(dbReader("tb1_TCD")).ToString("00")
                    Dim s3W1 As String = "9"
                    Dim s4W1 As String = "11"
                    strOUT = ""
                    ' For TCD 13 the key is the year followed by "13911". The values appended next
                    ' must stay in the same order as the columns selected above.
                    strOUT = strOUT & s1W1 & s2W1 & s3W1 & s4W1
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0101"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0102"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0103"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0105"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0106"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0108"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0109"))

                    ' Written as one line per row. A query that returns several matching rows
                    ' produces several section 11 lines, and each one adds to OUTCNT.
                    sw1.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw1.Close()
            sw1Open = False
        Catch ex As Exception
            ' The "J07025公FD11" prefix lets a caller tell which section failed. Lines written
            ' before the failure remain in the file after the Finally closes it.
            Throw (New Exception("J07025公FD11 " & ex.Message, ex))
        Finally
            If sw1Open = True Then
                sw1.Close()
            End If
            If bOutputFile = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                'Close後でなくては削除は出来ない
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this section's line count to the total kept across the calls for sections
                ' 10 through 15.
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        bRtn = True
        Return bRtn
    End Function
    '-----------------------------------------------------------------------------------
    'J07025公FD12　差引徴収税額　　
    Public Function J07025公FD12(ByVal pPATH As String，
                            ByVal pﾈﾝﾄﾞ As String，
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim sw1Open As Boolean = False   'OFF 
        Dim bOutputFile As Boolean = False               'Output File

        '   SQL文の設定
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"                       '年度
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"                           '都道府県コード
        ' The J011x columns follow the same numbering as sections 10 and 11 and skip the fourth
        ' and seventh positions, so this record also carries seven values.
        strSQL = strSQL & ",tb1.J0111 As tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 As tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 As tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 As tb1_J0115"
        strSQL = strSQL & ",tb1.J0116 As tb1_J0116"
        strSQL = strSQL & ",tb1.J0118 As tb1_J0118"
        strSQL = strSQL & ",tb1.J0119 As tb1_J0119"
        strSQL = strSQL & " from JISY0822公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        Dim bRtn As Boolean = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  '文字コード設定 : ShiftJIS
        Dim sw1 As System.IO.StreamWriter
        '追記モードでファイルをオープンする
        sw1 = New System.IO.StreamWriter(pPATH, True, sjis)
        sw1Open = True
        bOutputFile = True
        Try
            OUTCNT = 0
            ' The query is sent through dbj.ExecuteSql2. OUTCNT was reset just before, so if this
            ' call throws, the Finally block adds 0 to JISCNT.
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows = True Then
                Do Until dbReader.Read() = False
                    Dim mdW1 As Date = dbReader("tb1_NENDO")
                    Dim s1W1 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")
                    Dim s2W1 As String = Val(dbReader("tb1_TCD")).ToString("00")
                    Dim s3W1 As String = "9"
                    ' Every section number has two digits, so the key stays at nine characters for
                    ' a TCD below 100. For TCD 5 the key is the year followed by "05912".
                    Dim s4W1 As String = "12"
                    strOUT = ""
                    strOUT = strOUT & s1W1 & s2W1 & s3W1 & s4W1
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0111"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0112"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0113"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0115"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0116"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0118"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0119"))

                    sw1.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw1.Close()
            sw1Open = False
        Catch ex As Exception
            ' Wraps any failure, including a NENDO that does not parse, with the section 12 prefix
            ' and keeps the original exception as InnerException.
            Throw (New Exception("J07025公FD12 " & ex.Message, ex))
        Finally
            If sw1Open = True Then
                sw1.Close()
            End If
            If bOutputFile = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                'Close後でなくては削除は出来ない
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        bRtn = True
        Return bRtn
    End Function
    '-----------------------------------------------------------------------------------
    'J07025公FD13　納期の特例を受ける者の１月から６月までの源泉徴収税額　　　
    Public Function J07025公FD13(ByVal pPATH As String，
                            ByVal pﾈﾝﾄﾞ As String，
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim sw1Open As Boolean = False   'OFF 
        Dim bOutputFile As Boolean = False               'Output File

        '   SQL文の設定
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"                       '年度
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"                           '都道府県コード
        ' Only two amount columns are selected, so a section 13 record is the key and two values.
        ' For TCD 5 it is the year, "05913", then J0121 and J0122.
        strSQL = strSQL & ",tb1.J0121 As tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 As tb1_J0122"
        strSQL = strSQL & " from JISY0822公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        Dim bRtn As Boolean = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  '文字コード設定 : ShiftJIS
        Dim sw1 As System.IO.StreamWriter
        '追記モードでファイルをオープンする
        sw1 = New System.IO.StreamWriter(pPATH, True, sjis)
        sw1Open = True
        bOutputFile = True
        Try
            OUTCNT = 0
            ' With no matching row the loop does not run. Nothing is written, OUTCNT stays 0, and
            ' the file keeps whatever earlier sections appended.
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows = True Then
                Do Until dbReader.Read() = False
                    Dim mdW1 As Date = dbReader("tb1_NENDO")
                    Dim s1W1 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")
                    Dim s2W1 As String = Val(dbReader("tb1_TCD")).ToString("00")
                    Dim s3W1 As String = "9"
                    Dim s4W1 As String = "13"
                    strOUT = ""
                    strOUT = strOUT & s1W1 & s2W1 & s3W1 & s4W1
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0121"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0122"))

                    ' This line is shorter than the lines of the other sections, so a reader of
                    ' the file has to use the section number in the key to know how many values
                    ' follow.
                    sw1.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw1.Close()
            sw1Open = False
        Catch ex As Exception
            Throw (New Exception("J07025公FD13 " & ex.Message, ex))
        Finally
            If sw1Open = True Then
                sw1.Close()
            End If
            If bOutputFile = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                'Close後でなくては削除は出来ない
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        bRtn = True
        Return bRtn
    End Function
    '-----------------------------------------------------------------------------------
    'J07025公FD14　使用人特別控除額　　　
    Public Function J07025公FD14(ByVal pPATH As String，
                            ByVal pﾈﾝﾄﾞ As String，
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim sw1Open As Boolean = False   'OFF 
        Dim bOutputFile As Boolean = False               'Output File

        '   SQL文の設定
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"                       '年度
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"                           '都道府県コード
        ' Unlike sections 10 to 12, this list includes the seventh column, J0137, so section 14
        ' records carry eight values after the key instead of seven.
        strSQL = strSQL & ",tb1.J0131 As tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 As tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 As tb1_J0133"
        strSQL = strSQL & ",tb1.J0135 As tb1_J0135"
        strSQL = strSQL & ",tb1.J0136 As tb1_J0136"
        strSQL = strSQL & ",tb1.J0137 As tb1_J0137"
        strSQL = strSQL & ",tb1.J0138 As tb1_J0138"
        strSQL = strSQL & ",tb1.J0139 As tb1_J0139"
        strSQL = strSQL & " from JISY0822公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        Dim bRtn As Boolean = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  '文字コード設定 : ShiftJIS
        Dim sw1 As System.IO.StreamWriter
        '追記モードでファイルをオープンする
        sw1 = New System.IO.StreamWriter(pPATH, True, sjis)
        sw1Open = True
        bOutputFile = True
        Try
            ' OUTCNT is overwritten by every section call, so after this call it holds only
            ' section 14's line count, while JISCNT keeps the total.
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows = True Then
                Do Until dbReader.Read() = False
                    Dim mdW1 As Date = dbReader("tb1_NENDO")
                    Dim s1W1 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")
                    Dim s2W1 As String = Val(dbReader("tb1_TCD")).ToString("00")
                    Dim s3W1 As String = "9"
                    ' The section tag "14" is the last part of the key. With TCD 13 the key is the
                    ' year followed by "13914".
                    Dim s4W1 As String = "14"
                    strOUT = ""
                    strOUT = strOUT & s1W1 & s2W1 & s3W1 & s4W1
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0131"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0132"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0133"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0135"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0136"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0137"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0138"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0139"))
                    ' The eight appends above fix the field order of the section 14 line: J0131,
                    ' J0132, J0133, J0135, J0136, J0137, J0138, J0139.
                    sw1.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw1.Close()
            sw1Open = False
        Catch ex As Exception
            Throw (New Exception("J07025公FD14 " & ex.Message, ex))
        Finally
            If sw1Open = True Then
                sw1.Close()
            End If
            If bOutputFile = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                'Close後でなくては削除は出来ない
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        bRtn = True
        Return bRtn
    End Function
    '-----------------------------------------------------------------------------------
    'J07025公FD15　基地従事控除額　   
    Public Function J07025公FD15(ByVal pPATH As String，
                            ByVal pﾈﾝﾄﾞ As String，
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim sw1Open As Boolean = False   'OFF 
        Dim bOutputFile As Boolean = False               'Output File

        '   SQL文の設定
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"                       '年度
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"                           '都道府県コード
        ' Same eight-value layout as section 14, built from the J014x columns, and again skipping
        ' the fourth position.
        strSQL = strSQL & ",tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 As tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ",tb1.J0145 As tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 As tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 As tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 As tb1_J0148"
        strSQL = strSQL & ",tb1.J0149 As tb1_J0149"
        strSQL = strSQL & " from JISY0822公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        Dim bRtn As Boolean = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)  '文字コード設定 : ShiftJIS
        Dim sw1 As System.IO.StreamWriter
        '追記モードでファイルをオープンする
        sw1 = New System.IO.StreamWriter(pPATH, True, sjis)
        sw1Open = True
        bOutputFile = True
        Try
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows = True Then
                Do Until dbReader.Read() = False
                    Dim mdW1 As Date = dbReader("tb1_NENDO")
                    Dim s1W1 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")
                    Dim s2W1 As String = Val(dbReader("tb1_TCD")).ToString("00")
                    Dim s3W1 As String = "9"
                    ' For TCD 5 the key is the year followed by "05915". The year part comes from
                    ' parsing NENDO, so it is four digits whatever format the column stores.
                    Dim s4W1 As String = "15"
                    strOUT = ""
                    strOUT = strOUT & s1W1 & s2W1 & s3W1 & s4W1
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0141"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0142"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0143"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0145"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0146"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0147"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0148"))
                    strOUT = strOUT & "," & Val(dbReader("tb1_J0149"))
                    sw1.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw1.Close()
            sw1Open = False
        Catch ex As Exception
            ' Wrapped with the section 15 prefix, like the other sections, so a failure here does
            ' not undo the sections already appended to pPATH.
            Throw (New Exception("J07025公FD15 " & ex.Message, ex))
        Finally
            If sw1Open = True Then
                sw1.Close()
            End If
            If bOutputFile = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                'Close後でなくては削除は出来ない
                System.IO.File.Delete(pPATH)
            Else
                ' If sections 10 through 15 each match one row, JISCNT rises by 6 in total across
                ' the six calls.
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' As in every section, True is returned only after the writer is closed and the reader
        ' disposed.
        bRtn = True
        Return bRtn
    End Function
    '-----------------------------------------------------------------------------------

End Class
