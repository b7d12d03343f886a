' Exports rows of several JB tables for one fiscal year (NENDO) and one prefecture code (TCD) as
' comma-separated lines, written in code page 932 to a path the caller gives. Each public function
' follows the same sequence: build a select, open a StreamWriter, run the query through
' dbj.ExecuteSql2, turn each row into a line, pass the line through CNM_CUT and write it. Each
' line's first field is a key made of the four-digit year, the two-digit TCD and a three-digit
' code. OUTCNT is reset by every call and counts its lines, while JISCNT is shared across calls
' and collects those counts in each Finally block. Some functions append and always keep the file;
' the others overwrite it and delete it when no line was written.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one line per JB06012 row with HCD 888 for the given year and prefecture, keyed with
    ''' the fixed code 808. Every normal exit returns True, so failures reach the caller only as
    ''' exceptions whose message starts with the function name and whose inner exception is the
    ''' original.
    ''' </summary>
    Public Function JB62FD28(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim cmd As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        Dim OUTREC As String = ""
        Dim OutFLG As Boolean = False
        Dim NoDataFileDeleteFlg As Boolean = False
        Dim sw As StreamWriter

        'ＳＱＬ文の作成
        SQLcmd = "select "
        SQLcmd += " tb1.NENDO As tb1_NENDO"             '事業年度
        SQLcmd += ",tb1.TCD As tb1_TCD"                 '都道府県コード
        SQLcmd += ",tb1.JB0081 As tb1_JB0081"           '賄い材料費
        SQLcmd += ",tb1.JB0083 As tb1_JB0083"           'もやし（千円）
        SQLcmd += ",tb1.JB0084 As tb1_JB0084"           '被保険者（千円）
        SQLcmd += ",tb1.JB0085 As tb1_JB0085"           '被扶養者（千円）
        SQLcmd += ",tb1.JB0086 As tb1_JB0086"           '一般（千円）
        SQLcmd += ",tb1.JB0087 As tb1_JB0087"           '食堂（千円）
        SQLcmd += ",tb1.JB0088 As tb1_JB0088"           '宿直（千円）
        SQLcmd += " from JB06012 As tb1 "
        ' Each single quote in the year is doubled, so it stays inside the quoted literal. The
        ' prefecture goes through Val, so "13" becomes 13, "12a" becomes 12 and non-numeric text
        ' becomes 0.
        SQLcmd += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" & _
                          "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                          "   and   tb1.HCD=888 "

        rtn = False

        ' Code page 932 is the Japanese Shift_JIS-based encoding. With append True, the writer
        ' creates pPATH if it is missing and otherwise adds after the lines already in it.
        Dim Encod As Encoding = Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, Encod)
        ' OutFLG marks the writer as still open, so the Finally block closes it only when the Try
        ' did not reach its own Close.
        OutFLG = True
        ' Setting this to True means this function never deletes pPATH, which may already hold
        ' lines from earlier appends; the Finally block always adds OUTCNT to JISCNT instead.
        NoDataFileDeleteFlg = True
        Try
            ' OUTCNT is reset for each call, so it holds only this function's line count when the
            ' Finally block adds it to the running JISCNT.
            OUTCNT = 0

            'SQL文の実行
            cmd = dbj.ExecuteSql2(SQLcmd)

            ' With no rows, nothing is written, OUTCNT stays 0 and the appended file is left as it
            ' was.
            If cmd.HasRows() = True Then
                Do While cmd.Read()
                    ' CDate requires NENDO to convert to a date; a value that does not convert
                    ' throws before the line is built, and the exception is wrapped by the Catch
                    ' below.
                    Dim wNENDO As Date = CDate(cmd("tb1_NENDO"))
                    OUTREC = ""

                    ' The key is the four-digit year, the prefecture zero-padded to two digits,
                    ' and the literal 808; for TCD 7 the key ends in "07808".
                    OUTREC += Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy") _
                           & Val(cmd("tb1_TCD")).ToString("00") _
                           & "808" '処理コード

                    ' Val yields a Double, so each amount is written in plain numeric form with no
                    ' padding or separators; a stored 1500 becomes "1500".
                    OUTREC += "," & Val(cmd("tb1_JB0081"))          '賄い材料費
                    OUTREC += "," & Val(cmd("tb1_JB0083"))          'もやし
                    OUTREC += "," & Val(cmd("tb1_JB0084"))          '被保険者（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0085"))          '被扶養者（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0086"))          '一般（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0087"))          '食堂（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0088"))          '宿直（千円）


                    ' Each finished line passes through CNM_CUT before it is written. OUTCNT rises
                    ' only after the write, so a failure partway through leaves it at the number
                    ' of lines already written.
                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                Loop
            Else
                'データがないケースもあるが・・・それはデータ無しで
            End If

            ' Closing here flushes the buffered lines, and clearing OutFLG afterwards stops the
            ' Finally block from closing the writer a second time.
            sw.Close()
            OutFLG = False

            ' Leaving the Try by Goto still runs the Finally block before Exit_P is reached.
            Goto Exit_P
        Catch ex As Exception
            ' The Finally block still closes the writer, updates JISCNT and disposes the reader
            ' before this new exception leaves the function.
            Throw New Exception("JB62FD28 " + ex.Message, ex)
        Finally
            If OutFLG = True Then
                sw.Close()
            End If
            ' VB's And evaluates all three conditions. Because NoDataFileDeleteFlg is True here,
            ' this branch is never taken, so even a failed call adds its partial OUTCNT to JISCNT.
            If NoDataFileDeleteFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT

            End If
            ' cmd is still Nothing if ExecuteSql2 threw, which is why it is checked before
            ' disposing.
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

Exit_P:
        ' rtn is True on every normal exit; the earlier False is replaced before it is returned.
        rtn = True
        Return rtn
    End Function

    ''' <summary>
    ''' Runs the same flow as JB62FD28 on the same JB06012 row (HCD 888), but over the JB0091–JB0098
    ''' columns and keyed with the fixed code 809, appending to pPATH.
    ''' </summary>
    Public Function JB62FD29(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim cmd As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        Dim OUTREC As String = ""
        Dim OutFLG As Boolean = False
        Dim NoDataFileDeleteFlg As Boolean = False
        Dim sw As StreamWriter

        'ＳＱＬ文の作成
        SQLcmd = "select "
        SQLcmd += " tb1.NENDO As tb1_NENDO"             '事業年度
        SQLcmd += ",tb1.TCD As tb1_TCD"                 '都道府県コード
        SQLcmd += ",tb1.JB0091 As tb1_JB0091"           '賄い材料費(86歳～
        SQLcmd += ",tb1.JB0093 As tb1_JB0093"           'もやし(86歳～
        SQLcmd += ",tb1.JB0094 As tb1_JB0094"           '被保険者（千円）(86歳～
        SQLcmd += ",tb1.JB0095 As tb1_JB0095"           '被扶養者（千円）(86歳～
        SQLcmd += ",tb1.JB0096 As tb1_JB0096"           '一般（千円）(86歳～
        SQLcmd += ",tb1.JB0097 As tb1_JB0097"           '食堂（千円）(86歳～
        SQLcmd += ",tb1.JB0098 As tb1_JB0098"           '宿直（千円）(86歳～
        SQLcmd += " from JB06012 As tb1 "
        SQLcmd += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" & _
                          "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                          "   and   tb1.HCD=888 "

        rtn = False

        Dim Encod As Encoding = Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, Encod) 'CP932
        OutFLG = True
        ' As in JB62FD28, the file is kept even when empty, because it may hold lines from earlier
        ' appends.
        NoDataFileDeleteFlg = True
        Try
            OUTCNT = 0

            'SQL文の実行
            cmd = dbj.ExecuteSql2(SQLcmd)

            If cmd.HasRows() = True Then
                Do While cmd.Read()
                    Dim wNENDO As Date = CDate(cmd("tb1_NENDO"))
                    OUTREC = ""

                    ' The key ends in the literal 809; for TCD 7 it ends in "07809".
                    OUTREC += Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy") _
                           & Val(cmd("tb1_TCD")).ToString("00") _
                           & "809" '処理コード

                    OUTREC += "," & Val(cmd("tb1_JB0091"))          '賄い材料費
                    OUTREC += "," & Val(cmd("tb1_JB0093"))          'もやし
                    OUTREC += "," & Val(cmd("tb1_JB0094"))          '被保険者（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0095"))          '被扶養者（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0096"))          '一般（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0097"))          '食堂（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0098"))          '宿直（千円）


                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                Loop
            Else
                'データがないケースもあるが・・・それはデータ無しで
            End If

            sw.Close()
            OutFLG = False

            Goto Exit_P
        Catch ex As Exception
            Throw New Exception("JB62FD29 " + ex.Message, ex)
        Finally
            If OutFLG = True Then
                sw.Close()
            End If
            ' Never taken while NoDataFileDeleteFlg is True, so OUTCNT, even 0, is added to
            ' JISCNT.
            If NoDataFileDeleteFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else

                JISCNT = JISCNT + OUTCNT

            End If
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

Exit_P:
        rtn = True
        Return rtn
    End Function


    ''' <summary>
    ''' Overwrites pPATH with one line per JB08011 row whose HCD is between 300 and 887 inclusive,
    ''' sorted by year, prefecture and HCD. The key's three-digit code comes from the 保険者マスタ OLDHCD
    ''' lookup when that yields a usable value, and the second field is the quoted HNM name.
    ''' </summary>
    Public Function JB81FD01(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim cmd As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        Dim OUTREC As String = ""
        Dim OutFLG As Boolean = False
        Dim NoDataFileDeleteFlg As Boolean = False
        Dim sw As StreamWriter

        'ＳＱＬ文の作成
        SQLcmd = "select "
        SQLcmd += " tb1.NENDO As tb1_NENDO"             '事業年度
        SQLcmd += ",tb1.TCD As tb1_TCD"                 '都道府県コード
        SQLcmd += ",tb1.HCD As tb1_HCD"                 '保険者コード
        SQLcmd += ",tb1.TCD  As tb1_TCD "               'NACD
        SQLcmd += ",tb1.JB0011 As tb1_JB0011"           '基本単価・給食用
        SQLcmd += ",tb1.JB0012 As tb1_JB0012"           '原価方式（１）給食用
        SQLcmd += ",tb1.JB0013 As tb1_JB0013"           '原価方式（２）給食用
        SQLcmd += ",tb1.JB0014 As tb1_JB0014"           'フェースシート個人負担額登録（千円）
        SQLcmd += ",tb1.JB0015 As tb1_JB0015"           '（一般）
        SQLcmd += ",tb1.JB0016 As tb1_JB0016"           '被保険者（小計）
        SQLcmd += ",tb1.JB0017 As tb1_JB0017"           '物価改定係数
        SQLcmd += ",tb1.JB0018 As tb1_JB0018"           '診療所5-1  基準単価
        SQLcmd += ",tb1.JB0019 As tb1_JB0019"           '診療所5-1  基本額
        SQLcmd += ",tb1.JB0020 As tb1_JB0020"           '診療所5-1  改定額
        SQLcmd += " from JB08011 As tb1 "
        SQLcmd += " where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                  " and  tb1.HCD between 300 and 887 "
        ' Sorting makes the lines follow the key order, since the key begins with year and
        ' prefecture and then the code.
        SQLcmd += " ORDER BY NENDO ASC , TCD ASC , HCD ASC "
        rtn = False

        Dim Encod As Encoding = Encoding.GetEncoding(932)
        ' With append False, any existing file is truncated, so pPATH holds only this call's
        ' lines.
        sw = New StreamWriter(pPATH, False, Encod) rem 2012/03/30 追加
        ' NoDataFileDeleteFlg stays False in this function. So when no line is written, including
        ' after a failure before the first write, the Finally block deletes the newly created file
        ' and leaves JISCNT unchanged.
        OutFLG = True
        Try
            OUTCNT = 0

            'SQL文の実行
            cmd = dbj.ExecuteSql2(SQLcmd)

            If cmd.HasRows() = True Then
                Do While cmd.Read()
                    Dim wNENDO As Date = CDate(cmd("tb1_NENDO"))
                    Dim wNEN As String = Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy")
                    Dim wTCD As String = Val(cmd("tb1_TCD")).ToString("00")
                    Dim CHGHCD As String
                    ' The former-code lookup filters on HCD and TCD, as the name lookup below
                    ' also filters on TCD.
                    CHGHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD"))
                    ' An OLDHCD of "0" is treated like an empty result, so the row's current HCD
                    ' is used.
                    If CHGHCD = "0" Then
                        CHGHCD = ""
                    End If
                    Dim MYHCD As String
                    ' For example, HCD 310 with OLDHCD 305 gives the code 305, while OLDHCD "0" or
                    ' "" gives 310; Val(...).ToString("000") then pads, so 5 becomes "005".
                    MYHCD = If(CHGHCD <> "", CHGHCD, cmd("tb1_HCD"))

                    OUTREC = ""

                    OUTREC += Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy") _
                           & Val(cmd("tb1_TCD")).ToString("00") _
                           & Val(MYHCD).ToString("000") '処理コード

                    ' The name is looked up by the row's current HCD, not by MYHCD, and is wrapped
                    ' in double quotes as a single CSV field.
                    OUTREC += "," & """" & Refer("保険者マスタ", "HNM", "TCD=" & cmd("tb1_TCD") & " AND " & "HCD" & "=" & cmd("tb1_HCD")) & """" '保険者度を番号から名称にする rem 2011/11/08 Update
                    OUTREC += "," & Val(cmd("tb1_JB0011"))          '基本単価・給食用
                    OUTREC += "," & Val(cmd("tb1_JB0012"))          '原価方式（１）給食用
                    OUTREC += "," & Val(cmd("tb1_JB0013"))          '原価方式（２）給食用
                    OUTREC += "," & Val(cmd("tb1_JB0014"))          'フェースシート個人負担額登録（千円）
                    OUTREC += "," & Val(cmd("tb1_JB0015"))          '（一般）
                    OUTREC += "," & Val(cmd("tb1_JB0016"))          '被保険者（小計）
                    ' The price revision coefficient is parsed as a Decimal and fixed to two
                    ' places, so 1.2 becomes "1.20" and 1.234 becomes "1.23". A DBNull value makes
                    ' CStr throw.
                    OUTREC += "," & Decimal.Parse(CStr(cmd("tb1_JB0017"))).ToString("0.00") '物価改定係数
                    OUTREC += "," & Val(cmd("tb1_JB0018"))          '診療所5-1  基準単価
                    OUTREC += "," & Val(cmd("tb1_JB0019"))          '診療所5-1  基本額
                    OUTREC += "," & Val(cmd("tb1_JB0020"))          '診療所5-1  改定額

                    sw.WriteLine(CNM_CUT(OUTREC))

                    OUTCNT = OUTCNT + 1
                Loop
            Else
                'データがないケースもあるが・・・それはデータ無しで
            End If

            sw.Close()
            OutFLG = False
            Goto Exit_P
        Catch ex As Exception
            Throw New Exception("JB81FD01 " + ex.Message, ex)
        Finally
            If OutFLG = True Then
                sw.Close()
            End If
            ' Because the flag is False here, a call that wrote no line deletes pPATH and leaves
            ' JISCNT alone; otherwise its count is added.
            If NoDataFileDeleteFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else

                JISCNT = JISCNT + OUTCNT

            End If
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try
Exit_P:
        rtn = True
        Return rtn
    End Function
    ''' <summary>
    ''' Appends one line per JB08012 row for the year and prefecture, with no HCD range filter. The
    ''' key uses HCD03 directly, without the master lookup, and 件数03 takes the place of a name as
    ''' the second field.
    ''' </summary>
    Public Function JB81FD02(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim cmd As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        Dim OUTREC As String = ""
        Dim OutFLG As Boolean = False
        Dim NoDataFileDeleteFlg As Boolean = False
        Dim sw As StreamWriter

        'ＳＱＬ文の作成
        SQLcmd = "select "
        SQLcmd += " tb1.NENDO As tb1_NENDO"             '事業年度
        SQLcmd += ",tb1.TCD As tb1_TCD"                 '都道府県コード
        SQLcmd += ",tb1.HCD03 As tb1_HCD03"             '保険者コード
        SQLcmd += ",tb1.件数03 As tb1_件数03"           '件数
        SQLcmd += ",tb1.JB001103 As tb1_JB001103"       '基本単価・給食用
        SQLcmd += ",tb1.JB001203 As tb1_JB001203"       '原価方式（１）給食用
        SQLcmd += ",tb1.JB001303 As tb1_JB001303"       '原価方式（２）給食用
        SQLcmd += ",tb1.JB001403 As tb1_JB001403"       'フェースシート個人負担額登録（千円）
        SQLcmd += ",tb1.JB001503 As tb1_JB001503"       '（一般）
        SQLcmd += ",tb1.JB001603 As tb1_JB001603"       '被保険者（小計）
        SQLcmd += ",tb1.JB001703 As tb1_JB001703"       '物価改定係数
        SQLcmd += ",tb1.JB001803 As tb1_JB001803"       '診療所5-1  基準単価
        SQLcmd += ",tb1.JB001903 As tb1_JB001903"       '診療所5-1  基本額
        SQLcmd += ",tb1.JB002003 As tb1_JB002003"       '診療所5-1  改定額
        SQLcmd += " from JB08012 As tb1 "
        SQLcmd += "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" & _
                          "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Sorting by HCD03 matches the code used in the key, so lines come out in key order.
        SQLcmd += " ORDER BY NENDO ASC , TCD ASC , HCD03 ASC "
        rtn = False

        Dim Encod As Encoding = Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, Encod) '"Shift_JIS"
        OutFLG = True
        ' Like the other appending exports, this keeps the file and adds OUTCNT to JISCNT even
        ' when nothing was written.
        NoDataFileDeleteFlg = True
        Try
            OUTCNT = 0

            'SQL文の実行
            cmd = dbj.ExecuteSql2(SQLcmd)

            If cmd.HasRows() = True Then
                Do While cmd.Read()
                    Dim wNENDO As Date = CDate(cmd("tb1_NENDO"))
                    Dim wNEN As String = Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy")
                    Dim wTCD As String = Val(cmd("tb1_TCD")).ToString("00")
                    Dim wHCD As String = CStr(cmd("tb1_HCD03"))

                    OUTREC = ""

                    ' HCD03 is padded to three digits, so 45 becomes "045" after the year and the
                    ' two-digit prefecture.
                    OUTREC += Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy") _
                           & Val(cmd("tb1_TCD")).ToString("00") _
                           & Val(cmd("tb1_HCD03")).ToString("000") '処理コード

                    OUTREC += "," & Val(cmd("tb1_件数03"))          '件数
                    OUTREC += "," & Val(cmd("tb1_JB001103"))        '基本単価・給食用
                    OUTREC += "," & Val(cmd("tb1_JB001203"))        '原価方式（１）給食用
                    OUTREC += "," & Val(cmd("tb1_JB001303"))        '原価方式（２）給食用
                    OUTREC += "," & Val(cmd("tb1_JB001403"))        'フェースシート個人負担額登録（千円）
                    OUTREC += "," & Val(cmd("tb1_JB001503"))        '（一般）
                    OUTREC += "," & Val(cmd("tb1_JB001603"))        '被保険者（小計）
                    ' This uses the same two-place Decimal formatting as JB81FD01's coefficient,
                    ' so it also throws on DBNull.
                    OUTREC += "," & Decimal.Parse(CStr(cmd("tb1_JB001703"))).ToString("0.00") '物価改定係数
                    OUTREC += "," & Val(cmd("tb1_JB001803"))        '診療所5-1  基準単価
                    OUTREC += "," & Val(cmd("tb1_JB001903"))        '診療所5-1  基本額
                    OUTREC += "," & Val(cmd("tb1_JB002003"))        '診療所5-1  改定額


                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                Loop
            Else
                'データがないケースもあるが・・・それはデータ無しで
            End If

            sw.Close()
            OutFLG = False
            Goto Exit_P
        Catch ex As Exception
            Throw New Exception("JB81FD02 " + ex.Message, ex)
        Finally
            If OutFLG = True Then
                sw.Close()
            End If
            If NoDataFileDeleteFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' The else branch always runs here, so every call, even a failed one, adds its
                ' OUTCNT to JISCNT.
                JISCNT = JISCNT + OUTCNT

            End If
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

Exit_P:
        rtn = True
        Return rtn
    End Function

    ''' <summary>
    ''' Runs the same flow as JB81FD01 over JB08021: HCD 300–887, the OLDHCD-based key, and a quoted
    ''' name followed by four per-day unit values. It overwrites pPATH and deletes it when no line
    ''' is written.
    ''' </summary>
    Public Function JB82FD01(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        Dim cmd As OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        Dim OUTREC As String = ""
        Dim OutFLG As Boolean = False
        Dim NoDataFileDeleteFlg As Boolean = False
        Dim sw As StreamWriter

        'ＳＱＬ文の作成
        SQLcmd = "select "
        SQLcmd += " tb1.NENDO As tb1_NENDO"             '事業年度
        SQLcmd += ",tb1.TCD As tb1_TCD"                 '都道府県コード
        SQLcmd += ",tb1.HCD As tb1_HCD"                 '保険者コード
        SQLcmd += ",tb1.TCD  As tb1_TCD "               'NACD
        SQLcmd += ",tb1.JB0011 As tb1_JB0011"           '基本単価・１日単位
        SQLcmd += ",tb1.JB0012 As tb1_JB0012"           '止血（１）１日単位
        SQLcmd += ",tb1.JB0013 As tb1_JB0013"           '止血（２）１日単位
        SQLcmd += ",tb1.JB0014 As tb1_JB0014"           '診療所5-2  光熱水費単価
        SQLcmd += " from JB08021 As tb1 "
        SQLcmd += " where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" & _
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                  " and  tb1.HCD between 300 and 887 "
        SQLcmd += " ORDER BY NENDO ASC , TCD ASC , HCD ASC "
        rtn = False

        Dim Encod As Encoding = Encoding.GetEncoding(932)
        ' Overwriting rather than appending means pPATH holds only this call's lines, and it is
        ' deleted if there are none.
        sw = New StreamWriter(pPATH, False, Encod) 'rem 2012/03/30 追加
        OutFLG = True
        Try
            OUTCNT = 0

            'SQL文の実行
            cmd = dbj.ExecuteSql2(SQLcmd)

            If cmd.HasRows() = True Then
                Do While cmd.Read()
                    Dim wNENDO As Date = CDate(cmd("tb1_NENDO"))
                    Dim wNEN As String = Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy")
                    Dim wTCD As String = Val(cmd("tb1_TCD")).ToString("00")
                    Dim CHGHCD As String
                    ' As in JB81FD01, an OLDHCD of "0" falls back to the current HCD, and the
                    ' lookup is keyed by HCD and TCD.
                    CHGHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD"))
                    ' An OLDHCD of "0", like an empty result, means the row's own HCD is used in
                    ' the key.
                    If CHGHCD = "0" Then
                        CHGHCD = ""
                    End If
                    Dim MYHCD As String
                    MYHCD = If(CHGHCD <> "", CHGHCD, cmd("tb1_HCD"))

                    OUTREC = ""

                    OUTREC += Date.Parse(CStr(cmd("tb1_NENDO"))).ToString("yyyy") _
                           & Val(cmd("tb1_TCD")).ToString("00") _
                           & Val(MYHCD).ToString("000") '処理コード

                    ' As in JB81FD01, the name is looked up by the current HCD, so a row keyed by
                    ' its former code still carries its current name.
                    OUTREC += "," & """" & Refer("保険者マスタ", "HNM", "TCD=" & cmd("tb1_TCD") & " AND " & "HCD" & "=" & cmd("tb1_HCD")) & """" '保険者度を番号から名称にする rem 2011/11/08 Update
                    OUTREC += "," & Val(cmd("tb1_JB0011"))              '基本単価・１日単位
                    OUTREC += "," & Val(cmd("tb1_JB0012"))              '止血（１）１日単位
                    OUTREC += "," & Val(cmd("tb1_JB0013"))              '止血（２）１日単位
                    OUTREC += "," & Val(cmd("tb1_JB0014"))              '診療所5-2  光熱水費単価

                    sw.WriteLine(CNM_CUT(OUTREC))

                    OUTCNT = OUTCNT + 1
                Loop
            Else
                'データがないケースもあるが・・・それはデータ無しで
            End If

            sw.Close()
            OutFLG = False
            Goto Exit_P
        Catch ex As Exception
            Throw New Exception("JB82FD01 " + ex.Message, ex)
        Finally
            If OutFLG = True Then
                sw.Close()
            End If
            ' With the flag left False, an empty result removes the file, and only non-empty runs
            ' add to JISCNT.
            If NoDataFileDeleteFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else

                JISCNT = JISCNT + OUTCNT

            End If
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try
Exit_P:
        rtn = True
        Return rtn
    End Function

End Class
