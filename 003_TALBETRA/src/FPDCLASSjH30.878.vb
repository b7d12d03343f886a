' Exports rows from six tables as comma-separated text encoded in code page 932 (Shift_JIS). Each
' function reads one table, filtered to a single year string and a numeric code. Every function
' follows the same path: it builds a SELECT, opens a writer on pPATH, and reads rows through
' dbj.ExecuteSql2. Each row becomes a six-field line keyed by year, code and a third number,
' passed through CNM_CUT before it is written. They share the class-level counters OUTCNT, reset
' on each call, and JISCNT, which accumulates across calls. Three functions append to pPATH and
' always keep it; the other three overwrite it and delete it when no row was written.
Option Explicit On

Imports System.Data.OleDb
Imports System.IO
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.HttpContext

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjH30
#Region "変数定義"
#End Region

#Region "JB記録"
#Region "JB記録事業"
    ''' <summary>
    ''' Writes one line per JB05062 row for the given year and code, appending to pPATH. Returns
    ''' True on completion; any failure surfaces as an exception prefixed with the function name
    ''' rather than as a False result.
    ''' </summary>
    Public Function JB56FD03(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyDRJ As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wSQLSTR As String = ""
        Dim wOUT As String = ""

        ' mySw tells the Finally block whether the writer is still open. On the success path it is
        ' closed inside the Try; on the error path it is closed in Finally.
        Dim mySw As Boolean = False
        ' When myNData is False, Finally deletes an output that received no rows; this function
        ' sets it True below, so its file is kept even with zero rows.
        Dim myNData As Boolean = False

        ' Passed as the append argument of StreamWriter: True adds lines after any existing
        ' content of pPATH instead of replacing it.
        Const JB56FD03INI As Boolean = True

#Region "ヘッダー部"

#End Region

#Region "ボディー"
        wSQLSTR = "select "
        wSQLSTR = wSQLSTR & " tb1.NENDO As tb1_NENDO"
        wSQLSTR = wSQLSTR & ",tb1.TCD As tb1_TCD"
        wSQLSTR = wSQLSTR & ",tb1.JB1011 As tb1_JB1011"
        wSQLSTR = wSQLSTR & ",tb1.JB1012 As tb1_JB1012"
        wSQLSTR = wSQLSTR & ",tb1.JB1013 As tb1_JB1013"
        wSQLSTR = wSQLSTR & ",tb1.JB1014 As tb1_JB1014"
        wSQLSTR = wSQLSTR & " from JB05062 As tb1 "
        ' The year is quoted with embedded single quotes doubled. The code goes through Val and is
        ' inserted as a number: "13" becomes 13, "13abc" becomes 13 and a non-numeric string
        ' becomes 0.
        wSQLSTR = wSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Both sort columns are fixed by the WHERE clause, so they do not order the returned rows
        ' relative to one another.
        wSQLSTR = wSQLSTR & " ORDER BY NENDO ASC , TCD ASC "



#End Region

        ' This False is overwritten with True at the end, and the Catch rethrows, so callers see
        ' either True or an exception.
        JB56FD03 = False

        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is created before the Try. A failure opening pPATH therefore propagates
        ' without the function-name prefix and without running the Finally block.
        Dim myOutfile As New System.IO.StreamWriter(pPATH, JB56FD03INI, cn)

        mySw = True
        myNData = True

        Try

            ' OUTCNT is reset for each call; Finally reads it to decide on deletion and to add to
            ' JISCNT.
            OUTCNT = 0

            MyDRJ = dbj.ExecuteSql2(wSQLSTR)

            ' With no rows the loop is skipped, and the file is closed with nothing written by
            ' this call.
            If MyDRJ.HasRows Then
                Do While MyDRJ.Read

                    Dim wJB1011 As String = ""
                    Dim wJB1012 As String = ""
                    Dim wJB1013 As String = ""
                    Dim wJB1014 As String = ""
                    Dim whon As Decimal = 0
                    Dim wary As String = ""

                    Dim wﾈﾝﾄﾞ As Date = MyDRJ("tb1_NENDO")
                    Dim wWAREKI_NEN As String = Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy")

                    '通し番号との連番項目（テーブル明細）
                    Dim wDTSEQ As String = Val(MyDRJ("tb1_TCD")).ToString("00")

                    'JB記録事業
                    wOUT = ""
                    ' The key field is the four-digit year of NENDO, then TCD padded to two
                    ' digits, then a fixed "000". For example, NENDO 2023-04-01 with TCD 7 gives
                    ' "202307000". Padding never truncates, so TCD 123 gives "2023123000".
                    wOUT = wOUT & Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy") & Val(MyDRJ("tb1_TCD")).ToString("00") & "000"
                    '市町村ｺｰﾄﾞ
                    wOUT = wOUT & "," & "" '見えないように空白処理

                    ' Each numeric column goes through Val and is written unpadded and unquoted,
                    ' e.g. 1500 as 1500.
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB1011"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB1012"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB1013"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB1014"))


                    ' The finished line goes through CNM_CUT, and WriteLine adds the platform
                    ' newline.
                    myOutfile.WriteLine(CNM_CUT(wOUT))


                    OUTCNT = OUTCNT + 1
                Loop

            Else

            End If

            ' Closing here flushes the buffered text before Finally checks the file and the count.
            ' Clearing mySw stops Finally from closing the writer a second time.
            myOutfile.Close()
            mySw = False

        Catch ex As Exception
            ' Wraps the error with the function name and keeps the original as InnerException;
            ' Finally still runs before the exception leaves.
            Throw New Exception("JB56FD03 " & ex.Message, ex)

        Finally

            If mySw Then myOutfile.Close()

            ' myNData is True here, so the Else branch always runs and JISCNT grows by this call's
            ' OUTCNT. If an error stopped the loop, that is the count of lines written before the
            ' error.
            If myNData = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed on both paths; it stays Nothing if ExecuteSql2 threw.
            If MyDRJ IsNot Nothing Then
                MyDRJ.Dispose()
            End If

        End Try

        JB56FD03 = True

    End Function
#End Region

#Region "JB記録利用団体"
    ''' <summary>
    ''' Writes one line per JB05071 row, replacing any existing content of pPATH. Each line carries
    ''' the year, code and JB0002 key, a quoted name and four numbers.
    ''' </summary>
    Public Function JB57FD01(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyDRJ As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wSQLSTR As String = ""
        Dim wOUT As String = ""

        Dim mySw As Boolean = False
        ' myNData is never set True in this function, so a run that writes no rows ends with pPATH
        ' deleted.
        Dim myNData As Boolean = False

        ' False makes StreamWriter create or truncate pPATH rather than append to it.
        Const JB57FD01INI As Boolean = False

#Region "ヘッダー部"

#End Region

#Region "ボディー"
        wSQLSTR = "select "
        wSQLSTR = wSQLSTR & " tb1.NENDO As tb1_NENDO"
        wSQLSTR = wSQLSTR & ",tb1.TCD As tb1_TCD"
        wSQLSTR = wSQLSTR & ",tb1.JB0002 As tb1_JB0002"
        wSQLSTR = wSQLSTR & ",tb1.JB0010 As tb1_JB0010"
        wSQLSTR = wSQLSTR & ",tb1.JB0011 As tb1_JB0011"
        wSQLSTR = wSQLSTR & ",tb1.JB0012 As tb1_JB0012"
        wSQLSTR = wSQLSTR & ",tb1.JB0013 As tb1_JB0013"
        wSQLSTR = wSQLSTR & ",tb1.JB0014 As tb1_JB0014"
        wSQLSTR = wSQLSTR & " from JB05071 As tb1 "
        wSQLSTR = wSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' JB0002 is the only sort column that varies under this filter, so lines come out in
        ' ascending JB0002 order.
        wSQLSTR = wSQLSTR & " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "



#End Region

        JB57FD01 = False

        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim myOutfile As New System.IO.StreamWriter(pPATH, JB57FD01INI, cn)

        mySw = True

        Try

            OUTCNT = 0

            MyDRJ = dbj.ExecuteSql2(wSQLSTR)

            If MyDRJ.HasRows Then
                Do While MyDRJ.Read

                    Dim hon As Decimal = 0
                    Dim ary As String = ""

                    Dim wﾈﾝﾄﾞ As Date = MyDRJ("tb1_NENDO")
                    Dim wWAREKI_NEN As String = Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy")

                    '通し番号との連番項目（テーブル明細）
                    Dim wDTSEQ As String = Val(MyDRJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = MyDRJ("tb1_JB0002")

                    'JB記録利用団体
                    wOUT = ""
                    ' The key is the year, then two-digit TCD, then JB0002 padded to three digits.
                    ' For example, NENDO 2023-04-01, TCD 13 and JB0002 5 give "202313005".
                    wOUT = wOUT & Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy") & Val(MyDRJ("tb1_TCD")).ToString("00") & Val(MyDRJ("tb1_JB0002")).ToString("000")

                    'JB法一部事務組合名称
                    If Not IsDBNull(MyDRJ("tb1_JB0010")) Then
                        If MyDRJ("tb1_JB0010") <> "" Then
                            wOUT = wOUT & ",""" & MyDRJ("tb1_JB0010") & """"
                        Else
                            wOUT = wOUT & ","
                        End If
                    Else
                        wOUT = wOUT & ","
                    End If

                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0011"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0012"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0013"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0014"))


                    myOutfile.WriteLine(CNM_CUT(wOUT))


                    OUTCNT = OUTCNT + 1
                Loop

            Else

            End If

            myOutfile.Close()
            mySw = False

        Catch ex As Exception
            Throw New Exception("JB57FD01 " & ex.Message, ex)

        Finally

            If mySw Then myOutfile.Close()

            ' Because myNData is False, a call that wrote no rows deletes the file it just created
            ' and leaves JISCNT unchanged; this includes a call that failed before the first row.
            ' With rows, the file stays and JISCNT grows by OUTCNT.
            If myNData = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If MyDRJ IsNot Nothing Then
                MyDRJ.Dispose()
            End If

        End Try

        JB57FD01 = True

    End Function
#End Region

#Region "JB記録種目別"
    ''' <summary>
    ''' Writes one line per JB05072 row, appending to pPATH. Each line is keyed by year, code and
    ''' HCD, with an empty name field and four numbers.
    ''' </summary>
    Public Function JB57FD02(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyDRJ As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wSQLSTR As String = ""
        Dim wOUT As String = ""

        Dim mySw As Boolean = False
        Dim myNData As Boolean = False

        ' True means lines go after anything already in pPATH.
        Const JB57FD02INI As Boolean = True

#Region "ヘッダー部"

#End Region

#Region "ボディー"
        wSQLSTR = "select "
        wSQLSTR = wSQLSTR & " tb1.NENDO As tb1_NENDO"
        wSQLSTR = wSQLSTR & ",tb1.TCD As tb1_TCD"
        wSQLSTR = wSQLSTR & ",tb1.HCD As tb1_HCD"
        wSQLSTR = wSQLSTR & ",tb1.JB0911 As tb1_JB0911"
        wSQLSTR = wSQLSTR & ",tb1.JB0912 As tb1_JB0912"
        wSQLSTR = wSQLSTR & ",tb1.JB0913 As tb1_JB0913"
        wSQLSTR = wSQLSTR & ",tb1.JB0914 As tb1_JB0914"
        wSQLSTR = wSQLSTR & " from JB05072 As tb1 "
        wSQLSTR = wSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        wSQLSTR = wSQLSTR & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

#End Region

        JB57FD02 = False

        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim myOutfile As New System.IO.StreamWriter(pPATH, JB57FD02INI, cn)

        mySw = True
        ' Setting myNData True keeps the file even when the query returns nothing.
        myNData = True

        Try

            OUTCNT = 0

            MyDRJ = dbj.ExecuteSql2(wSQLSTR)

            If MyDRJ.HasRows Then
                Do While MyDRJ.Read

                    Dim wﾈﾝﾄﾞ As Date = MyDRJ("tb1_NENDO")
                    Dim wWAREKI_NEN As String = Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy")

                    '通し番号との連番項目（テーブル明細）
                    Dim wDTSEQ As String = Val(MyDRJ("tb1_TCD")).ToString("00")

                    'JB記録種目別
                    wOUT = ""
                    ' HCD takes the place of JB0002 in the key. For example, TCD 2 and HCD 41 give
                    ' the year followed by "02041".
                    wOUT = wOUT & Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy") & Val(MyDRJ("tb1_TCD")).ToString("00") & Val(MyDRJ("tb1_HCD")).ToString("000")

                    '[廃止]JB種目別一部事務組合名称
                    wOUT = wOUT & "," & "" '見えないように空白処理

                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0911"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0912"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0913"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0914"))


                    myOutfile.WriteLine(CNM_CUT(wOUT))


                    OUTCNT = OUTCNT + 1
                Loop

            Else

            End If

            myOutfile.Close()
            mySw = False

        Catch ex As Exception
            Throw New Exception("JB57FD02 " & ex.Message, ex)

        Finally

            If mySw Then myOutfile.Close()

            ' The Else branch always runs here because myNData is True, so the appended file is
            ' never removed.
            If myNData = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If MyDRJ IsNot Nothing Then
                MyDRJ.Dispose()
            End If

        End Try

        JB57FD02 = True

    End Function
#End Region

#Region "JB記録集約設置"
    ''' <summary>
    ''' Same layout and lifecycle as the JB05071 export, but reading JB05081. It overwrites pPATH
    ''' and deletes the file if no row is written.
    ''' </summary>
    Public Function JB58FD01(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyDRJ As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wSQLSTR As String = ""
        Dim wOUT As String = ""

        Dim mySw As Boolean = False
        Dim myNData As Boolean = False

        ' Overwrite mode: any previous file at pPATH is replaced.
        Const JB58FD01INI As Boolean = False

#Region "ヘッダー部"

#End Region

#Region "ボディー"
        wSQLSTR = "select "
        wSQLSTR = wSQLSTR & " tb1.NENDO As tb1_NENDO"
        wSQLSTR = wSQLSTR & ",tb1.TCD As tb1_TCD"
        wSQLSTR = wSQLSTR & ",tb1.JB0002 As tb1_JB0002"
        wSQLSTR = wSQLSTR & ",tb1.JB0010 As tb1_JB0010"
        wSQLSTR = wSQLSTR & ",tb1.JB0011 As tb1_JB0011"
        wSQLSTR = wSQLSTR & ",tb1.JB0012 As tb1_JB0012"
        wSQLSTR = wSQLSTR & ",tb1.JB0013 As tb1_JB0013"
        wSQLSTR = wSQLSTR & ",tb1.JB0014 As tb1_JB0014"
        wSQLSTR = wSQLSTR & " from JB05081 As tb1 "
        wSQLSTR = wSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Lines come out in ascending JB0002 order, since NENDO and TCD are fixed by the filter.
        wSQLSTR = wSQLSTR & " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "


#End Region

        JB58FD01 = False

        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim myOutfile As New System.IO.StreamWriter(pPATH, JB58FD01INI, cn)

        mySw = True

        Try

            OUTCNT = 0

            MyDRJ = dbj.ExecuteSql2(wSQLSTR)

            If MyDRJ.HasRows Then
                Do While MyDRJ.Read

                    Dim hon As Decimal = 0
                    Dim ary As String = ""

                    Dim wﾈﾝﾄﾞ As Date = MyDRJ("tb1_NENDO")
                    Dim wWAREKI_NEN As String = Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy")

                    '通し番号との連番項目（テーブル明細）
                    Dim wDTSEQ As String = Val(MyDRJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = MyDRJ("tb1_JB0002")

                    'JB記録集約設置
                    wOUT = ""
                    ' For example, NENDO 2024-04-01, TCD 40 and JB0002 12 give "202440012"; a
                    ' JB0002 of 1234 would give seven digits after the year.
                    wOUT = wOUT & Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy") & Val(MyDRJ("tb1_TCD")).ToString("00") & Val(MyDRJ("tb1_JB0002")).ToString("000")

                    'JB法一部事務組合名称
                    If Not IsDBNull(MyDRJ("tb1_JB0010")) Then
                        If MyDRJ("tb1_JB0010") <> "" Then
                            wOUT = wOUT & ",""" & MyDRJ("tb1_JB0010") & """"
                        Else
                            wOUT = wOUT & ","
                        End If
                    Else
                        wOUT = wOUT & ","
                    End If

                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0011"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0012"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0013"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0014"))


                    myOutfile.WriteLine(CNM_CUT(wOUT))


                    OUTCNT = OUTCNT + 1
                Loop

            Else

            End If

            myOutfile.Close()
            mySw = False

        Catch ex As Exception
            Throw New Exception("JB58FD01 " & ex.Message, ex)

        Finally

            If mySw Then myOutfile.Close()

            ' myNData stays False here, so zero written rows lead to deletion of pPATH and no
            ' change to JISCNT.
            If myNData = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If MyDRJ IsNot Nothing Then
                MyDRJ.Dispose()
            End If

        End Try

        JB58FD01 = True

    End Function
#End Region

#Region "JB記録種目別設置"
    ''' <summary>
    ''' Same as the JB05072 export but reading JB05082. It appends to pPATH and keeps the file even
    ''' when empty.
    ''' </summary>
    Public Function JB58FD02(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyDRJ As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wSQLSTR As String = ""
        Dim wOUT As String = ""

        Dim mySw As Boolean = False
        Dim myNData As Boolean = False

        ' Append mode, so this output joins whatever pPATH already holds.
        Const JB58FD02INI As Boolean = True

#Region "ヘッダー部"

#End Region

#Region "ボディー"
        wSQLSTR = "select "
        wSQLSTR = wSQLSTR & " tb1.NENDO As tb1_NENDO"
        wSQLSTR = wSQLSTR & ",tb1.TCD As tb1_TCD"
        wSQLSTR = wSQLSTR & ",tb1.HCD As tb1_HCD"
        wSQLSTR = wSQLSTR & ",tb1.JB0911 As tb1_JB0911"
        wSQLSTR = wSQLSTR & ",tb1.JB0912 As tb1_JB0912"
        wSQLSTR = wSQLSTR & ",tb1.JB0913 As tb1_JB0913"
        wSQLSTR = wSQLSTR & ",tb1.JB0914 As tb1_JB0914"
        wSQLSTR = wSQLSTR & " from JB05082 As tb1 "
        wSQLSTR = wSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        wSQLSTR = wSQLSTR & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

#End Region

        JB58FD02 = False

        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim myOutfile As New System.IO.StreamWriter(pPATH, JB58FD02INI, cn)

        mySw = True
        ' myNData True: Finally always adds OUTCNT to JISCNT and never deletes pPATH.
        myNData = True

        Try

            OUTCNT = 0

            MyDRJ = dbj.ExecuteSql2(wSQLSTR)

            If MyDRJ.HasRows Then
                Do While MyDRJ.Read

                    Dim wﾈﾝﾄﾞ As Date = MyDRJ("tb1_NENDO")
                    Dim wWAREKI_NEN As String = Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy")

                    '通し番号との連番項目（テーブル明細）
                    Dim wDTSEQ As String = Val(MyDRJ("tb1_TCD")).ToString("00")

                    'JB記録種目別設置
                    wOUT = ""
                    ' The key is the year, then two-digit TCD, then HCD padded to three digits,
                    ' e.g. "202307001" for TCD 7 and HCD 1.
                    wOUT = wOUT & Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy") & Val(MyDRJ("tb1_TCD")).ToString("00") & Val(MyDRJ("tb1_HCD")).ToString("000")

                    '[廃止]JB種目別一部事務組合名称
                    wOUT = wOUT & "," & "" '見えないように空白処理

                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0911"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0912"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0913"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0914"))


                    myOutfile.WriteLine(CNM_CUT(wOUT))


                    OUTCNT = OUTCNT + 1
                Loop

            Else

            End If

            myOutfile.Close()
            mySw = False

        Catch ex As Exception
            Throw New Exception("JB58FD02 " & ex.Message, ex)

        Finally

            If mySw Then myOutfile.Close()

            ' Always takes the Else branch because myNData was set True above.
            If myNData = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If MyDRJ IsNot Nothing Then
                MyDRJ.Dispose()
            End If

        End Try

        JB58FD02 = True

    End Function
#End Region

#Region "JB審365下事業"
    ''' <summary>
    ''' Same as the JB05071 export but reading JB05091. It overwrites pPATH, and a run with no
    ''' written rows ends with the file deleted.
    ''' </summary>
    Public Function JB59FD01(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyDRJ As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wSQLSTR As String = ""
        Dim wOUT As String = ""

        Dim mySw As Boolean = False
        Dim myNData As Boolean = False

        ' False: StreamWriter truncates or creates pPATH.
        Const JB59FD01INI As Boolean = False

#Region "ヘッダー部"

#End Region

#Region "ボディー"
        wSQLSTR = "select "
        wSQLSTR = wSQLSTR & " tb1.NENDO As tb1_NENDO"
        wSQLSTR = wSQLSTR & ",tb1.TCD As tb1_TCD"
        wSQLSTR = wSQLSTR & ",tb1.JB0002 As tb1_JB0002"
        wSQLSTR = wSQLSTR & ",tb1.JB0010 As tb1_JB0010"
        wSQLSTR = wSQLSTR & ",tb1.JB0011 As tb1_JB0011"
        wSQLSTR = wSQLSTR & ",tb1.JB0012 As tb1_JB0012"
        wSQLSTR = wSQLSTR & ",tb1.JB0013 As tb1_JB0013"
        wSQLSTR = wSQLSTR & ",tb1.JB0014 As tb1_JB0014"
        wSQLSTR = wSQLSTR & " from JB05091 As tb1 "
        wSQLSTR = wSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Rows arrive in ascending JB0002 order under the fixed year and code.
        wSQLSTR = wSQLSTR & " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "


#End Region

        JB59FD01 = False

        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim myOutfile As New System.IO.StreamWriter(pPATH, JB59FD01INI, cn)

        mySw = True

        Try

            OUTCNT = 0

            MyDRJ = dbj.ExecuteSql2(wSQLSTR)

            If MyDRJ.HasRows Then
                Do While MyDRJ.Read

                    Dim hon As Decimal = 0
                    Dim ary As String = ""

                    Dim wﾈﾝﾄﾞ As Date = MyDRJ("tb1_NENDO")
                    Dim wWAREKI_NEN As String = Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy")

                    '通し番号との連番項目（テーブル明細）
                    Dim wDTSEQ As String = Val(MyDRJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = MyDRJ("tb1_JB0002")

                    'JB審365下事業
                    wOUT = ""
                    ' Same key rule as the other JB0002-keyed exports: year, two-digit TCD and
                    ' three-digit JB0002.
                    wOUT = wOUT & Date.Parse(MyDRJ("tb1_NENDO")).ToString("yyyy") & Val(MyDRJ("tb1_TCD")).ToString("00") & Val(MyDRJ("tb1_JB0002")).ToString("000")

                    'JB法一部事務組合名称
                    If Not IsDBNull(MyDRJ("tb1_JB0010")) Then
                        ' This comparison is reached only for non-null values; empty text falls
                        ' through to an empty field.
                        If MyDRJ("tb1_JB0010") <> "" Then
                            wOUT = wOUT & ",""" & MyDRJ("tb1_JB0010") & """"
                        Else
                            wOUT = wOUT & ","
                        End If
                    Else
                        wOUT = wOUT & ","
                    End If

                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0011"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0012"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0013"))
                    wOUT = wOUT & "," & Val(MyDRJ("tb1_JB0014"))


                    myOutfile.WriteLine(CNM_CUT(wOUT))


                    OUTCNT = OUTCNT + 1
                Loop

            Else

            End If

            myOutfile.Close()
            mySw = False

        Catch ex As Exception
            Throw New Exception("JB59FD01 " & ex.Message, ex)

        Finally

            If mySw Then myOutfile.Close()

            ' With myNData False and OUTCNT 0, the empty file is removed; otherwise JISCNT grows
            ' by OUTCNT.
            If myNData = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If MyDRJ IsNot Nothing Then
                MyDRJ.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped, so True means every row read was written.
        JB59FD01 = True

    End Function
#End Region

#End Region


End Class
