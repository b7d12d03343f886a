' Exports rows of year-and-prefecture subsidy tables as comma-separated lines in code page 932
' text files, one method per form layout. Each method builds a SELECT filtered by the given year
' and prefecture number and runs it through dbj.ExecuteSql2. It writes one line per row: a
' nine-character key (four-digit year, two-digit prefecture, three-digit code), then amounts
' passed through Val. Every method zeroes the class-level OUTCNT to count its own lines and adds
' it to JISCNT in Finally, so JISCNT is a running total across calls. JBB0FD01 truncates its file
' and deletes it when nothing was written, while JB82FD02 and JBB0FD012 append and keep the file.
' When JBB0FD01 and JBB0FD012 share a path, JBB0FD01 must run first, or it overwrites the 905
' line.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    '標準様式第８－２号
    Public Function JB82FD02(ByVal pPATH As String _
                     , ByVal pﾈﾝﾄﾞ As String _
                     , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySqlCmd As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fs As IO.StreamWriter

        Dim fsOpen As Boolean = False
        ' fsOpen tells Finally whether the writer still needs closing; fOutend, while False, lets
        ' Finally delete a file that received no lines.
        Dim fOutend As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"                                                ''年度
        SQL += ",tb1.TCD As tb1_TCD"                                                    ''都道府県番号
        SQL += ",tb1.HCD03 As tb1_HCD03"                                                ''補助品種コード
        SQL += ",tb1.件数03 As tb1_件数03"                                              ''件数
        SQL += ",tb1.JB001103 As tb1_JB001103"                                          ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　国
        SQL += ",tb1.JB001203 As tb1_JB001203"                                          ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　都道府県
        SQL += ",tb1.JB001303 As tb1_JB001303"                                          ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　市町村
        SQL += ",tb1.JB001403 As tb1_JB001403"                                          ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　その他
        SQL += " from JB08022 As tb1 "

        ' The year goes in as a quoted literal with any single quote doubled. The prefecture
        ' number goes through Val, so "13" gives TCD=13, while a blank or non-numeric string gives
        ' TCD=0.
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' This ordering fixes the order of lines in the file, with product codes ascending within
        ' one year and prefecture.
        SQL += " ORDER BY NENDO ASC , TCD ASC , HCD03 ASC "


        'SQLの編集
        JB82FD02 = False

        ' Code page 932 is the Windows Japanese (Shift_JIS) encoding, so the file bytes are in
        ' that encoding rather than UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append is True, so repeated calls on one path accumulate lines. The open sits before the
        ' Try, so a path that cannot be opened raises the plain IO exception without the
        ' method-name prefix, and the Finally cleanup does not run.
        fs = New System.IO.StreamWriter(pPATH, True, enc)
        fsOpen = True
        ' With fOutend set here, the Finally block never deletes this file, even when no row was
        ' written.
        fOutend = True
        Dim OUT As String = ""

        Try

            ' OUTCNT is zeroed for this call only; Finally adds it to JISCNT, which is never reset
            ' in these methods and keeps growing across calls.
            OUTCNT = 0


            mySqlCmd = dbj.ExecuteSql2(SQL)

            ' With no rows, nothing is written, but the file opened above still exists.
            If mySqlCmd.HasRows Then

                While mySqlCmd.Read

                    ' Under Option Strict Off this assignment converts NENDO to Date at run time;
                    ' a value that cannot convert throws, and the Catch wraps it.
                    Dim WK_日付 As Date = mySqlCmd("tb1_NENDO")     '年度
                    Dim WK_年度 As String = Date.Parse(mySqlCmd("tb1_NENDO")).ToString("yyyy")     '年度
                    Dim WK_都道府県 As String = Val(mySqlCmd("tb1_TCD")).ToString("00")     '都道府県
                    Dim WK_品種 As String = mySqlCmd("tb1_HCD03")                             '補助品種コード

                    OUT = ""

                    ' The key concatenates year, prefecture and product code: NENDO 2023/04/01,
                    ' TCD 5 and HCD03 12 give 202305012. The 00 and 000 formats only pad, so a TCD
                    ' of 123 would give three digits and a longer key.
                    OUT = OUT & Date.Parse(mySqlCmd("tb1_NENDO")).ToString("yyyy") _
                    & Val(mySqlCmd("tb1_TCD")).ToString("00") _
                    & Val(mySqlCmd("tb1_HCD03")).ToString("000")                                        ''自治体コード

                    ' Each amount is Val of the column value in default Double formatting, so 1500
                    ' is written as 1500, with no separators or padding.
                    OUT = OUT & "," & Val(mySqlCmd("tb1_件数03"))                                     ''件数
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB001103"))                                 ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　国
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB001203"))                                 ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　都道府県
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB001303"))                                 ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　市町村
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB001403"))                                 ''みどり認定計画の策定及び実施の促進に資する対策に係る事業費　助成対象事業費　その他

                    fs.WriteLine(CNM_CUT(OUT))

                    ' OUTCNT counts written lines, not rows read; each row yields exactly one
                    ' line.
                    OUTCNT = OUTCNT + 1

                End While
            End If
            ' Closing inside the Try and clearing fsOpen keeps Finally from closing twice; after
            ' an exception fsOpen stays True and Finally closes the writer.
            fs.Close()
            fsOpen = False


        Catch ex As Exception
            ' The new exception prefixes the method name and keeps the original as InnerException.
            ' Finally still runs first, so lines already written are counted into JISCNT.
            Throw New Exception("JB82FD02 " & ex.Message, ex)

        Finally
            If fsOpen = True Then
                fs.Close()
            End If
            ' fOutend is True in this method, so this test is false and the Else branch runs; an
            ' empty result adds zero to JISCNT.
            If fOutend = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is Nothing when ExecuteSql2 threw, so it is disposed only if it was
            ' obtained, on success and failure alike.
            If IsNothing(mySqlCmd) = False Then
                mySqlCmd.Dispose()
            End If

        End Try

        ' True is returned only when no exception escaped; a failure surfaces as the wrapped
        ' exception, never as False.
        JB82FD02 = True

    End Function
    '標準様式第ＢＹ－０号
    Public Function JBB0FD01(ByVal pPATH As String _
                     , ByVal pﾈﾝﾄﾞ As String _
                     , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySqlCmd As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fs As IO.StreamWriter

        Dim fsOpen As Boolean = False
        ' fOutend stays False in this method, so an empty result deletes the file it has just
        ' created.
        Dim fOutend As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"                                                 ''年度
        SQL += ",tb1.TCD As tb1_TCD"                                           ''都道府県番号
        SQL += ",tb1.JB0011 As tb1_JB0011"                         ''水稲共済の促進に係る事業費　助成対象事業費　国
        SQL += ",tb1.JB0031 As tb1_JB0031"                         ''水稲共済の促進に係る事業費　助成対象事業費　国
        SQL += ",tb1.JB0051 As tb1_JB0051"                         ''水稲共済の促進に係る事業費　助成対象事業費　国
        SQL += ",tb1.JB0071 As tb1_JB0071"                         ''水稲共済の促進に係る事業費　助成対象事業費　国
        SQL += ",tb1.JB0012 As tb1_JB0012"                         ''水稲共済の促進に係る事業費　助成対象事業費　都道府県
        SQL += ",tb1.JB0032 As tb1_JB0032"                         ''水稲共済の促進に係る事業費　助成対象事業費　都道府県
        SQL += ",tb1.JB0052 As tb1_JB0052"                         ''水稲共済の促進に係る事業費　助成対象事業費　都道府県
        SQL += ",tb1.JB0072 As tb1_JB0072"                         ''水稲共済の促進に係る事業費　助成対象事業費　都道府県
        SQL += ",tb1.JB0013 As tb1_JB0013"                         ''水稲共済の促進に係る事業費　助成対象事業費　市町村
        SQL += ",tb1.JB0033 As tb1_JB0033"                         ''水稲共済の促進に係る事業費　助成対象事業費　市町村
        SQL += ",tb1.JB0053 As tb1_JB0053"                         ''水稲共済の促進に係る事業費　助成対象事業費　市町村
        SQL += ",tb1.JB0073 As tb1_JB0073"                         ''水稲共済の促進に係る事業費　助成対象事業費　市町村
        SQL += ",tb1.JB0014 As tb1_JB0014"                         ''水稲共済の促進に係る事業費　助成対象事業費　その他
        SQL += ",tb1.JB0034 As tb1_JB0034"                         ''水稲共済の促進に係る事業費　助成対象事業費　その他
        SQL += ",tb1.JB0054 As tb1_JB0054"                         ''水稲共済の促進に係る事業費　助成対象事業費　その他
        SQL += ",tb1.JB0074 As tb1_JB0074"                         ''水稲共済の促進に係る事業費　助成対象事業費　その他
        SQL += ",tb1.JB0015 As tb1_JB0015"                         ''水稲共済の促進に係る事業費　助成対象事業費　計
        SQL += ",tb1.JB0035 As tb1_JB0035"                         ''水稲共済の促進に係る事業費　助成対象事業費　計
        SQL += ",tb1.JB0055 As tb1_JB0055"                         ''水稲共済の促進に係る事業費　助成対象事業費　計
        SQL += ",tb1.JB0075 As tb1_JB0075"                         ''水稲共済の促進に係る事業費　助成対象事業費　計
        SQL += ",tb1.JB0021 As tb1_JB0021"                         ''水稲共済の促進に係る事業費　負担金の額　国
        SQL += ",tb1.JB0041 As tb1_JB0041"                         ''水稲共済の促進に係る事業費　負担金の額　国
        SQL += ",tb1.JB0061 As tb1_JB0061"                         ''水稲共済の促進に係る事業費　負担金の額　国
        SQL += ",tb1.JB0081 As tb1_JB0081"                         ''水稲共済の促進に係る事業費　負担金の額　国
        SQL += ",tb1.JB0022 As tb1_JB0022"                         ''水稲共済の促進に係る事業費　負担金の額　都道府県
        SQL += ",tb1.JB0042 As tb1_JB0042"                         ''水稲共済の促進に係る事業費　負担金の額　都道府県
        SQL += ",tb1.JB0062 As tb1_JB0062"                         ''水稲共済の促進に係る事業費　負担金の額　都道府県
        SQL += ",tb1.JB0082 As tb1_JB0082"                         ''水稲共済の促進に係る事業費　負担金の額　都道府県
        SQL += ",tb1.JB0023 As tb1_JB0023"                         ''水稲共済の促進に係る事業費　負担金の額　市町村
        SQL += ",tb1.JB0043 As tb1_JB0043"                         ''水稲共済の促進に係る事業費　負担金の額　市町村
        SQL += ",tb1.JB0063 As tb1_JB0063"                         ''水稲共済の促進に係る事業費　負担金の額　市町村
        SQL += ",tb1.JB0083 As tb1_JB0083"                         ''水稲共済の促進に係る事業費　負担金の額　市町村
        SQL += ",tb1.JB0024 As tb1_JB0024"                         ''水稲共済の促進に係る事業費　負担金の額　その他
        SQL += ",tb1.JB0044 As tb1_JB0044"                         ''水稲共済の促進に係る事業費　負担金の額　その他
        SQL += ",tb1.JB0064 As tb1_JB0064"                         ''水稲共済の促進に係る事業費　負担金の額　その他
        SQL += ",tb1.JB0084 As tb1_JB0084"                         ''水稲共済の促進に係る事業費　負担金の額　その他
        SQL += ",tb1.JB0025 As tb1_JB0025"                         ''水稲共済の促進に係る事業費　負担金の額　計
        SQL += ",tb1.JB0045 As tb1_JB0045"                         ''水稲共済の促進に係る事業費　負担金の額　計
        SQL += ",tb1.JB0065 As tb1_JB0065"                         ''水稲共済の促進に係る事業費　負担金の額　計
        SQL += ",tb1.JB0085 As tb1_JB0085"                         ''水稲共済の促進に係る事業費　負担金の額　計
        SQL += ",tb2.NO As tb2_NO"                           ''水稲・陸稲・麦
        SQL += " from JBNB As tb1 "
        SQL += ",番号表 As tb2"
        ' JBNB and 番号表 are listed with no join condition. Each JBNB row with HCD 999 is therefore
        ' repeated once per 番号表 row whose NO lies between 1 and 4. With NO values 1, 2, 3 and 4
        ' present, one JBNB row yields four lines.
        SQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 and  tb2.NO between 1 and 4 "

        ' Lines come out ordered by NO only; if several JBNB rows matched, their lines would
        ' interleave by NO.
        SQL += " ORDER BY NO ASC "



        'SQLの編集
        JBB0FD01 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append is False, so the file is created or truncated, and this method starts a fresh
        ' file.
        fs = New System.IO.StreamWriter(pPATH, False, enc)
        fsOpen = True
        Dim OUT As String = ""

        Try

            OUTCNT = 0
            mySqlCmd = dbj.ExecuteSql2(SQL)

            If mySqlCmd.HasRows Then

                While mySqlCmd.Read

                    Dim WK_日付 As Date = mySqlCmd("tb1_NENDO")     '年度
                    Dim WK_年度 As String = mySqlCmd("tb2_NO")     '年度
                    ' NO picks one column group: NO 1 reads JB0011, NO 2 JB0031, NO 3 JB0051, NO 4
                    ' JB0071. The lines below follow the same pattern with last digits 2 to 5. The
                    ' final 0 is taken only for a NO other than 1 to 4.
                    Dim WK_国_1 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0011"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0031"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0051"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0071"), 0))))
                    Dim WK_都_1 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0012"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0032"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0052"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0072"), 0))))
                    Dim WK_市_1 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0013"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0033"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0053"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0073"), 0))))
                    Dim WK_その他_1 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0014"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0034"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0054"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0074"), 0))))
                    Dim WK_計_1 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0015"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0035"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0055"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0075"), 0))))
                    ' The 負担金の額 values are picked the same way: NO 1 reads JB002x, NO 2 JB004x, NO
                    ' 3 JB006x and NO 4 JB008x, for x from 1 to 5.
                    Dim WK_国_2 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0021"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0041"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0061"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0081"), 0))))
                    Dim WK_都_2 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0022"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0042"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0062"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0082"), 0))))
                    Dim WK_市_2 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0023"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0043"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0063"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0083"), 0))))
                    Dim WK_その他_2 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0024"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0044"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0064"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0084"), 0))))
                    Dim WK_計_2 As String = If(mySqlCmd("tb2_NO") = 1, mySqlCmd("tb1_JB0025"), If(mySqlCmd("tb2_NO") = 2, mySqlCmd("tb1_JB0045"), If(mySqlCmd("tb2_NO") = 3, mySqlCmd("tb1_JB0065"), If(mySqlCmd("tb2_NO") = 4, mySqlCmd("tb1_JB0085"), 0))))

                    OUT = ""

                    ' The code part is NO plus 900, so NO 1 to 4 give 901 to 904. With NENDO
                    ' 2023/04/01 and TCD 13, NO 2 gives key 202313902.
                    OUT = OUT & Date.Parse(mySqlCmd("tb1_NENDO")).ToString("yyyy") _
                    & Val(mySqlCmd("tb1_TCD")).ToString("00") _
                    & Val(mySqlCmd("tb2_NO") + 900).ToString("000")                                        ''自治体コード

                    ' Ten amounts follow. The first five are 助成対象事業費 for 国, 都道府県, 市町村, その他 and 計;
                    ' the last five are the matching 負担金の額 values in the same order.
                    OUT = OUT & "," & Val(WK_国_1)
                    OUT = OUT & "," & Val(WK_都_1)
                    OUT = OUT & "," & Val(WK_市_1)
                    OUT = OUT & "," & Val(WK_その他_1)
                    OUT = OUT & "," & Val(WK_計_1)

                    OUT = OUT & "," & Val(WK_国_2)
                    OUT = OUT & "," & Val(WK_都_2)
                    OUT = OUT & "," & Val(WK_市_2)
                    OUT = OUT & "," & Val(WK_その他_2)
                    OUT = OUT & "," & Val(WK_計_2)

                    fs.WriteLine(CNM_CUT(OUT))

                    OUTCNT = OUTCNT + 1

                End While
            End If
            ' As in JB82FD02, a normal close clears fsOpen, so Finally closes the writer only
            ' after an exception.
            fs.Close()
            fsOpen = False


        Catch ex As Exception
            Throw New Exception("JBB0FD01 " & ex.Message, ex)

        Finally
            If fsOpen = True Then
                fs.Close()
            End If
            ' fOutend is False here, so zero written lines deletes the file and leaves JISCNT
            ' unchanged; this includes a failure before the first line. Otherwise the count is
            ' added.
            If fOutend = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If IsNothing(mySqlCmd) = False Then
                mySqlCmd.Dispose()
            End If

        End Try

        ' Reaching this line means the query and all writes succeeded; errors leave as the wrapped
        ' exception.
        JBB0FD01 = True

    End Function

    '標準様式第ＢＹ－０号
    Public Function JBB0FD012(ByVal pPATH As String _
                     , ByVal pﾈﾝﾄﾞ As String _
                     , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySqlCmd As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fs As IO.StreamWriter

        Dim fsOpen As Boolean = False
        Dim fOutend As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"                                                 ''年度
        SQL += ",tb1.TCD As tb1_TCD"                                           ''都道府県番号
        SQL += ",tb1.JB0091 As tb1_JB0091"                         ''　家畜
        SQL += ",tb1.JB0092 As tb1_JB0092"                         ''　養蚕
        SQL += ",tb1.JB0093 As tb1_JB0093"                         ''　園芸施設
        SQL += ",tb1.JB0094 As tb1_JB0094"                         ''　園芸施設
        SQL += ",tb1.JB0095 As tb1_JB0095"                         ''　園芸施設
        SQL += ",tb1.JB0101 As tb1_JB0101"                         ''　ミツバチ
        SQL += ",tb1.JB0102 As tb1_JB0102"                         ''　農機
        SQL += ",tb1.JB0103 As tb1_JB0103"                         ''　農機
        SQL += ",tb1.JB0104 As tb1_JB0104"                         ''　農機
        SQL += ",tb1.JB0105 As tb1_JB0105"                         ''　農業倉庫
        SQL += " from JBNB As tb1 "

        ' There is no ORDER BY and no 番号表 join, so each JBNB row with HCD 999 for the year and
        ' prefecture yields one line, in the order the database returns.
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "


        'SQLの編集
        JBB0FD012 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append is True, so on the path JBB0FD01 has just written, this line follows its 901 to
        ' 904 lines.
        fs = New System.IO.StreamWriter(pPATH, True, enc)
        fsOpen = True
        ' With fOutend set, this file is kept even when the query returns nothing.
        fOutend = True
        Dim OUT As String = ""

        Try

            OUTCNT = 0


            mySqlCmd = dbj.ExecuteSql2(SQL)

            If mySqlCmd.HasRows Then

                While mySqlCmd.Read

                    Dim WK_日付 As Date = mySqlCmd("tb1_NENDO")     '年度

                    OUT = ""

                    ' The code part is fixed at 905, continuing after 901 to 904: year 2023 and
                    ' TCD 13 give key 202313905.
                    OUT = OUT & Date.Parse(mySqlCmd("tb1_NENDO")).ToString("yyyy") _
                    & Val(mySqlCmd("tb1_TCD")).ToString("00") _
                    & "905"                                        ''自治体コード

                    ' Ten amounts follow in column order, JB0091 to JB0095 and then JB0101 to
                    ' JB0105, matching the labels on the SELECT list.
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0091")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0092")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0093")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0094")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0095")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0101")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0102")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0103")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0104")) '収入保険事業実施に必要となる施設整備事業
                    OUT = OUT & "," & Val(mySqlCmd("tb1_JB0105")) '収入保険事業実施に必要となる施設整備事業

                    fs.WriteLine(CNM_CUT(OUT))

                    OUTCNT = OUTCNT + 1

                End While
            End If
            fs.Close()
            fsOpen = False


        Catch ex As Exception
            Throw New Exception("JBB0FD012 " & ex.Message, ex)

        Finally
            If fsOpen = True Then
                fs.Close()
            End If
            ' fOutend is True, so the file is never deleted here, and an empty result adds zero to
            ' JISCNT.
            If fOutend = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If IsNothing(mySqlCmd) = False Then
                mySqlCmd.Dispose()
            End If

        End Try

        ' As in the methods above, True is returned only on success; the initial False is never
        ' returned, because failures throw.
        JBB0FD012 = True

    End Function

End Class
