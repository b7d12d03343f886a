' Exports agricultural statistics read over ODBC for one year and one prefecture code, in two
' ways. JBB0FD03 and JBB0FD032 append comma-separated, Shift-JIS lines to a file; JBC11FD01 and
' JBC11FD02 instead load rows into the shared two-dimensional array JBNWK. All four send their SQL
' through the shared dbj object and track records in the shared counter OUTCNT. The file writers
' also add their line count to the running total JISCNT. JBC11FD01 clears JBNWK and sets OUTCNT to
' -1, and JBC11FD02 appends after it, so the two must run in that order.
Option Explicit On
Imports System.IO
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30

    '============================================================================
    '　明細書部部課室番号不在市区町村【JB】
    '============================================================================

    '	102	　明細書訂正原審検判決（0階層）【JB0001】
    Public Function JBB0FD03(ByVal pPATH As String, _
                             ByVal pﾈﾝﾄﾞ As String, _
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Writes up to four lines per JBNB row with HCD 0, one for each row number 1–4 from the
        ' joined number table. Each line picks that number's group of ten columns from the wide
        ' row. The result is True when the loop ends; a database or write failure is rethrown as
        ' an exception rather than returned as False.
        Dim HANTEI As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""                       'SQL作成バッファ
        Dim OUTREC As String = ""                       ' &H20の間にセットする事
        Dim FH As IO.StreamWriter
        Dim tmpFlg As Boolean = False
        Dim FHOpen As Boolean = False

        JBB0FD03 = False

        ' The select lists four parallel column groups, one per row number: JB001x/JB002x,
        ' JB003x/JB004x, JB005x/JB006x and JB007x/JB008x. The loop below chooses between them.
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"                                  '年度
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"                                    '都道府県コード
        SQLSTR = SQLSTR & ",tb1.JB0011 As tb1_JB0011"                                  '総農家数
        SQLSTR = SQLSTR & ",tb1.JB0031 As tb1_JB0031"                                  '総農家数
        SQLSTR = SQLSTR & ",tb1.JB0051 As tb1_JB0051"                                  '総農家数
        SQLSTR = SQLSTR & ",tb1.JB0071 As tb1_JB0071"                                  '総農家数
        SQLSTR = SQLSTR & ",tb1.JB0012 As tb1_JB0012"                                  '自給的農家数
        SQLSTR = SQLSTR & ",tb1.JB0032 As tb1_JB0032"                                  '自給的農家数
        SQLSTR = SQLSTR & ",tb1.JB0052 As tb1_JB0052"                                  '自給的農家数
        SQLSTR = SQLSTR & ",tb1.JB0072 As tb1_JB0072"                                  '自給的農家数
        SQLSTR = SQLSTR & ",tb1.JB0013 As tb1_JB0013"                                  '主業別農家数、販売農家 (農業が主)
        SQLSTR = SQLSTR & ",tb1.JB0033 As tb1_JB0033"                                  '主業別農家数、販売農家 (農業が主)
        SQLSTR = SQLSTR & ",tb1.JB0053 As tb1_JB0053"                                  '主業別農家数、販売農家 (農業が主)
        SQLSTR = SQLSTR & ",tb1.JB0073 As tb1_JB0073"                                  '主業別農家数、販売農家 (農業が主)
        SQLSTR = SQLSTR & ",tb1.JB0014 As tb1_JB0014"                                  '主業別農家数、販売農家 (兼業が主)
        SQLSTR = SQLSTR & ",tb1.JB0034 As tb1_JB0034"                                  '主業別農家数、販売農家 (兼業が主)
        SQLSTR = SQLSTR & ",tb1.JB0054 As tb1_JB0054"                                  '主業別農家数、販売農家 (兼業が主)
        SQLSTR = SQLSTR & ",tb1.JB0074 As tb1_JB0074"                                  '主業別農家数、販売農家 (兼業が主)
        SQLSTR = SQLSTR & ",tb1.JB0015 As tb1_JB0015"                                  '主業別農家数、自給的農家
        SQLSTR = SQLSTR & ",tb1.JB0035 As tb1_JB0035"                                  '主業別農家数、自給的農家
        SQLSTR = SQLSTR & ",tb1.JB0055 As tb1_JB0055"                                  '主業別農家数、自給的農家
        SQLSTR = SQLSTR & ",tb1.JB0075 As tb1_JB0075"                                  '主業別農家数、自給的農家
        SQLSTR = SQLSTR & ",tb1.JB0021 As tb1_JB0021"                                  '世帯員数 土地持ち非農家数 特有のもの
        SQLSTR = SQLSTR & ",tb1.JB0041 As tb1_JB0041"                                  '世帯員数 土地持ち非農家数 特有のもの
        SQLSTR = SQLSTR & ",tb1.JB0061 As tb1_JB0061"                                  '世帯員数 土地持ち非農家数 特有のもの
        SQLSTR = SQLSTR & ",tb1.JB0081 As tb1_JB0081"                                  '世帯員数 土地持ち非農家数 特有のもの
        SQLSTR = SQLSTR & ",tb1.JB0022 As tb1_JB0022"                                  '世帯員数 総農家
        SQLSTR = SQLSTR & ",tb1.JB0042 As tb1_JB0042"                                  '世帯員数 総農家
        SQLSTR = SQLSTR & ",tb1.JB0062 As tb1_JB0062"                                  '世帯員数 総農家
        SQLSTR = SQLSTR & ",tb1.JB0082 As tb1_JB0082"                                  '世帯員数 総農家
        SQLSTR = SQLSTR & ",tb1.JB0023 As tb1_JB0023"                                  '農業就業人口、普通農家　15.64才以下
        SQLSTR = SQLSTR & ",tb1.JB0043 As tb1_JB0043"                                  '農業就業人口、普通農家　15.64才以下
        SQLSTR = SQLSTR & ",tb1.JB0063 As tb1_JB0063"                                  '農業就業人口、普通農家　15.64才以下
        SQLSTR = SQLSTR & ",tb1.JB0083 As tb1_JB0083"                                  '農業就業人口、普通農家　15.64才以下
        SQLSTR = SQLSTR & ",tb1.JB0024 As tb1_JB0024"                                  '農業就業人口、普通農家　65才以上
        SQLSTR = SQLSTR & ",tb1.JB0044 As tb1_JB0044"                                  '農業就業人口、普通農家　65才以上
        SQLSTR = SQLSTR & ",tb1.JB0064 As tb1_JB0064"                                  '農業就業人口、普通農家　65才以上
        SQLSTR = SQLSTR & ",tb1.JB0084 As tb1_JB0084"                                  '農業就業人口、普通農家　65才以上
        SQLSTR = SQLSTR & ",tb1.JB0025 As tb1_JB0025"                                  '農業就業人口、特定農家　15.64才以下
        SQLSTR = SQLSTR & ",tb1.JB0045 As tb1_JB0045"                                  '農業就業人口、特定農家　15.64才以下
        SQLSTR = SQLSTR & ",tb1.JB0065 As tb1_JB0065"                                  '農業就業人口、特定農家　15.64才以下
        SQLSTR = SQLSTR & ",tb1.JB0085 As tb1_JB0085"                                  '農業就業人口、特定農家　15.64才以下
        SQLSTR = SQLSTR & ",tb2.NO As tb2_NO"                                          '番号

        ' tb2 is joined with no join condition, only the NO range below. Each matching tb1 row is
        ' therefore repeated once for each tb2 row whose NO lies in 1–4, turning the column groups
        ' into separate rows.
        SQLSTR = SQLSTR & " from JBNB As tb1 "                   '農業集落名称テーブル
        SQLSTR = SQLSTR & ",番号表 As tb2"

        ' Single quotes in the year are doubled, so the value stays inside the SQL string literal.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & pﾈﾝﾄﾞ.Replace("'", "''") & "'"

        ' Val turns the prefecture code into a number before it is concatenated. A code with no
        ' leading digits becomes 0 and matches TCD 0.
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' HCD=000 is a numeric comparison, so it selects rows whose HCD is 0.
        SQLSTR = SQLSTR & "   and   tb1.HCD=000 and  tb2.NO between 1 and 4 "

        ' Lines come out in NO order, so with one matching tb1 row the file gets the 001, 002,
        ' 003, 004 lines in sequence.
        SQLSTR = SQLSTR & " ORDER BY NO ASC "

        ' Code page 932 is Shift-JIS, so the export is written in that encoding instead of the
        ' StreamWriter default UTF-8.
        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append mode adds lines after any existing content in pPATH, or creates the file. The
        ' writer is opened before the Try, so a failure here is not wrapped with the method name.
        FH = New IO.StreamWriter(pPATH, True, ENC)
        FHOpen = True

        tmpFlg = True

        Try
            ' OUTCNT is shared class state. It is reset so it counts only this call's lines before
            ' being added to JISCNT.
            OUTCNT = 0

            HANTEI = dbj.ExecuteSql2(SQLSTR)

            '******************************
            '* 該当データ無し？
            '******************************
            If HANTEI.HasRows = True Then
                While HANTEI.Read = True

                    Dim tb1_NENDO As Date = HANTEI.Item("tb1_NENDO")
                    Dim tb2_NO As String = HANTEI.Item("tb2_NO")		' 番号

                    ' The nested If chooses the column for this row's number. With tb2_NO 3, this
                    ' takes JB0051, and the following selections take JB0052, JB0053, JB0054,
                    ' JB0055, JB0061 up to JB0065. A number outside 1–4 would give 0, but the NO
                    ' range in the query excludes that case.
                    Dim tb1_JB0011 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0011"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0031"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0051"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0071"), 0)))))
                    Dim tb1_JB0012 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0012"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0032"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0052"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0072"), 0)))))
                    Dim tb1_JB0013 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0013"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0033"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0053"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0073"), 0)))))
                    Dim tb1_JB0014 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0014"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0034"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0054"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0074"), 0)))))
                    Dim tb1_JB0015 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0015"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0035"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0055"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0075"), 0)))))
                    Dim tb1_JB0021 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0021"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0041"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0061"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0081"), 0)))))
                    Dim tb1_JB0022 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0022"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0042"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0062"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0082"), 0)))))
                    Dim tb1_JB0023 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0023"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0043"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0063"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0083"), 0)))))
                    Dim tb1_JB0024 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0024"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0044"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0064"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0084"), 0)))))
                    Dim tb1_JB0025 As String = CStr(If(HANTEI.Item("tb2_NO") = 1, HANTEI.Item("tb1_JB0025"),
                                        If(HANTEI.Item("tb2_NO") = 2, HANTEI.Item("tb1_JB0045"),
                                        If(HANTEI.Item("tb2_NO") = 3, HANTEI.Item("tb1_JB0065"),
                                        If(HANTEI.Item("tb2_NO") = 4, HANTEI.Item("tb1_JB0085"), 0)))))

                    OUTREC = ""
                    ' The key is the four-digit year, then the two-digit prefecture code, then the
                    ' three-digit row number. For TCD 7 and NO 3, the year is followed by "07003".
                    OUTREC = OUTREC & DateTime.Parse(HANTEI.Item("tb1_NENDO")).ToString("yyyy") & Val(HANTEI.Item("tb1_TCD")).ToString("00") & Val(HANTEI.Item("tb2_NO")).ToString("000")
                    ' Val gives each value as a number, so a value with no leading digits is
                    ' written as 0.
                    OUTREC = OUTREC & "," & Val(tb1_JB0011)
                    OUTREC = OUTREC & "," & Val(tb1_JB0012)
                    OUTREC = OUTREC & "," & Val(tb1_JB0013)
                    OUTREC = OUTREC & "," & Val(tb1_JB0014)
                    OUTREC = OUTREC & "," & Val(tb1_JB0015)
                    OUTREC = OUTREC & "," & Val(tb1_JB0021)
                    OUTREC = OUTREC & "," & Val(tb1_JB0022)
                    OUTREC = OUTREC & "," & Val(tb1_JB0023)
                    OUTREC = OUTREC & "," & Val(tb1_JB0024)
                    OUTREC = OUTREC & "," & Val(tb1_JB0025)

                    ' Each record goes out as one line through CNM_CUT, and the count of written
                    ' lines grows by one.
                    FH.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Closing inside the Try flushes the buffered lines. Clearing FHOpen stops the Finally
            ' block from closing the writer a second time.
            FH.Close()
            FHOpen = False

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception, so the caller can tell which export failed.
            Throw New Exception("JBB0FD03 " & ex.Message, ex)

        Finally

            ' Only the exception path reaches this with the writer still open; closing it releases
            ' the file handle before the exception leaves.
            If FHOpen = True Then
                FH.Close()
            End If
            If tmpFlg = False And OUTCNT = 0 Then         'データが無い？
                If File.Exists(pPATH) = True Then           '作成済みファイルが存在すれば・・・
                    File.Delete(pPATH)                      'ファイルを削除する
                End If
            Else
                ' JISCNT collects the line counts of successive export calls, so it totals all
                ' records written, not just this call's.
                JISCNT = JISCNT + OUTCNT                    '実施件数印刷へ
            End If

            ' The reader is disposed on both normal and exception paths; it is Nothing only if
            ' ExecuteSql2 failed before returning.
            If Not HANTEI Is Nothing Then HANTEI.Dispose()

        End Try

        JBB0FD03 = True

    End Function
    '	102	　明細書訂正原審検判決（0階層）【JB0003】
    Public Function JBB0FD032(ByVal pPATH As String, _
                             ByVal pﾈﾝﾄﾞ As String, _
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Writes one line per JBNB row with HCD 0 for the year and prefecture. It carries ten
        ' columns, JB0091–JB0095 then JB0101–JB0105, and uses the same file handling, counting and
        ' error wrapping as JBB0FD03.
        Dim HANTEI As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""                       'SQL作成バッファ
        Dim OUTREC As String = ""                       ' &H20の間にセットする事
        Dim FH As IO.StreamWriter
        Dim tmpFlg As Boolean = False
        Dim FHOpen As Boolean = False

        JBB0FD032 = False

        ' No number table is joined here, so each matching row gives exactly one line. No ORDER BY
        ' is given, so with several rows their order is left to the database.
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"                                    '年度
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"                                        '都道府県コード
        SQLSTR = SQLSTR & ",tb1.JB0091 As tb1_JB0091"                                  '農業就業人口、普通農家　16.29歳
        SQLSTR = SQLSTR & ",tb1.JB0092 As tb1_JB0092"                                  '農業就業人口、普通農家　30.39歳
        SQLSTR = SQLSTR & ",tb1.JB0093 As tb1_JB0093"                                  '農業就業人口、普通農家　40.49歳
        SQLSTR = SQLSTR & ",tb1.JB0094 As tb1_JB0094"                                  '農業就業人口、普通農家　50.64歳
        SQLSTR = SQLSTR & ",tb1.JB0095 As tb1_JB0095"                                  '農業就業人口、普通農家　65歳以上
        SQLSTR = SQLSTR & ",tb1.JB0101 As tb1_JB0101"                                  '農業就業人口、特定農家　16.29歳
        SQLSTR = SQLSTR & ",tb1.JB0102 As tb1_JB0102"                                  '農業就業人口、特定農家　30.39歳
        SQLSTR = SQLSTR & ",tb1.JB0103 As tb1_JB0103"                                  '農業就業人口、特定農家　40.49歳
        SQLSTR = SQLSTR & ",tb1.JB0104 As tb1_JB0104"                                  '農業就業人口、特定農家　50.64歳
        SQLSTR = SQLSTR & ",tb1.JB0105 As tb1_JB0105"                                  '農業就業人口、特定農家　65歳以上

        SQLSTR = SQLSTR & " from JBNB As tb1 "                   '農業集落名称テーブル

        SQLSTR = SQLSTR & "  where tb1.NENDO='" & pﾈﾝﾄﾞ.Replace("'", "''") & "'"

        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' The same numeric HCD 0 filter as JBB0FD03, so both methods read the same rows.
        SQLSTR = SQLSTR & "   and   tb1.HCD=000 "

        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Also opened in append mode, so calling this after JBB0FD03 with the same path adds its
        ' lines after the 001–004 lines.
        FH = New IO.StreamWriter(pPATH, True, ENC)
        FHOpen = True

        tmpFlg = True

        Try
            ' Reset so that only this call's lines are added to JISCNT in the Finally block.
            OUTCNT = 0

            HANTEI = dbj.ExecuteSql2(SQLSTR)

            '******************************
            '* 該当データ無し？
            '******************************
            If HANTEI.HasRows = True Then
                While HANTEI.Read = True

                    Dim tb1_NENDO As Date = HANTEI.Item("tb1_NENDO")


                    OUTREC = ""
                    ' A fixed "005" takes the place where JBB0FD03 puts the 001–004 row number.
                    ' For TCD 7 the key ends in "07005".
                    OUTREC = OUTREC & DateTime.Parse(HANTEI.Item("tb1_NENDO")).ToString("yyyy") & Val(HANTEI.Item("tb1_TCD")).ToString("00") & "005"
                    ' The ten values are written in a fixed order, JB0091–JB0095 then
                    ' JB0101–JB0105. Each is passed through Val, so missing or non-numeric text
                    ' becomes 0.
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0091"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0092"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0093"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0094"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0095"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0101"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0102"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0103"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0104"))
                    OUTREC = OUTREC & "," & Val(HANTEI.Item("tb1_JB0105"))

                    FH.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            FH.Close()
            FHOpen = False

        Catch ex As Exception
            ' Same wrapping as JBB0FD03, with this method's own name in front of the message.
            Throw New Exception("JBB0FD032 " & ex.Message, ex)

        Finally

            If FHOpen = True Then
                FH.Close()
            End If
            If tmpFlg = False And OUTCNT = 0 Then         'データが無い？
                If File.Exists(pPATH) = True Then           '作成済みファイルが存在すれば・・・
                    File.Delete(pPATH)                      'ファイルを削除する
                End If
            Else
                ' Adds this call's line count to the shared total, the same as in JBB0FD03.
                JISCNT = JISCNT + OUTCNT                    '実施件数印刷へ
            End If

            If Not HANTEI Is Nothing Then HANTEI.Dispose()

        End Try

        JBB0FD032 = True

    End Function
#Region "エリアに農業集落が存在する農家数"
    '	102	エリアに農業集落が存在する農家数【JB1001】
    Public Function JBC11FD01(ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Loads every JBNC11 row for the year and prefecture into JBNWK, one record per column
        ' index. This replaces whatever JBNWK held before. JBC11FD02 then appends to the same
        ' array.
        Dim HANTEI As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""                       'SQL作成バッファ

        ' Starting at -1 makes the first record land in column 0. ReDim JBNWK(200, 0) discards
        ' earlier contents and leaves 201 slots per record, of which indices 0–7 are filled here.
        OUTCNT = -1
        ReDim JBNWK(200, 0)

        SQLSTR = "Select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"                                    '年度
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"                                        '都道府県コード
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"                                       '部局コード　　＊存在しない部局で表示しない
        SQLSTR = SQLSTR & ", tb1.JB1011 As tb1_JB1011"                                  '総農家数_エリア内見込数
        SQLSTR = SQLSTR & ", tb1.JB1012 As tb1_JB1012"                                  '総農家数_エリア内金額
        SQLSTR = SQLSTR & ", tb1.JB1013 As tb1_JB1013"                                  '総農家数_エリア内率
        SQLSTR = SQLSTR & ", tb1.JB1016 As tb1_JB1016"                                  '総農家数_北海道分
        ' There is no HCD filter, so every HCD for the year and prefecture is loaded, not just 0
        ' as in the file exports.
        SQLSTR = SQLSTR & " from JBNC11 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & pﾈﾝﾄﾞ.Replace("'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC11FD01 = False

        Try
            HANTEI = dbj.ExecuteSql2(SQLSTR)

            If HANTEI.HasRows = True Then
                While HANTEI.Read = True
                    Dim tb1_NENDO As Date = HANTEI.Item("tb1_NENDO")                        '年度
                    ' HCD is reduced to one key digit: 0 gives 0, 999 gives 9, 888 gives 8, and
                    ' any other HCD also gives 0.
                    Dim tb1_HCD01 As String = CStr(If(HANTEI.Item("tb1_HCD") = 0, 0, _
                                               If(HANTEI.Item("tb1_HCD") = 999, 9, _
                                               If(HANTEI.Item("tb1_HCD") = 888, 8, 0))))
                    ' The item code is always "01" for this method.
                    Dim tb1_ITEMCD As String = Int32.Parse(1).ToString("00")
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can resize only the last dimension of an array. That is why
                    ' records run along the second index and the 201 fields per record stay fixed.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = HANTEI.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(HANTEI.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(HANTEI.Item("tb1_HCD")).ToString("000")
                    ' The key is year, two-digit TCD, HCD digit, then item code. For TCD 13 and
                    ' HCD 999 the year is followed by "13901".
                    JBNWK(3, OUTCNT) = tb1_NENDO.ToString("yyyy") & Val(HANTEI.Item("tb1_TCD")).ToString("00") & tb1_HCD01 & tb1_ITEMCD
                    ' These four values are stored as the reader returns them, with no Val
                    ' conversion as in the file exports, so a database null stays in the array as
                    ' it is.
                    JBNWK(4, OUTCNT) = HANTEI.Item("tb1_JB1011")                    '総農家数_エリア内見込数
                    JBNWK(5, OUTCNT) = HANTEI.Item("tb1_JB1012")                    '総農家数_エリア内金額
                    JBNWK(6, OUTCNT) = HANTEI.Item("tb1_JB1013")                    '総農家数_エリア内率
                    JBNWK(7, OUTCNT) = HANTEI.Item("tb1_JB1016")                    '総農家数_北海道分
                End While
            End If

        Catch ex As Exception
            ' Wrapped with the method name. Records added before the failure stay in JBNWK, and
            ' OUTCNT points at the last of them.
            Throw New Exception("JBC11FD01 " & ex.Message, ex)

        Finally
            If Not HANTEI Is Nothing Then HANTEI.Dispose()

        End Try

        ' JBNWK and OUTCNT now hold the loaded records; OUTCNT is the last used column index, -1
        ' if no rows matched.
        JBC11FD01 = True
    End Function
    '	102	エリアに農業集落が存在する農家数【JB1002】
    Public Function JBC11FD02(ByVal pﾈﾝﾄﾞ As String, _
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Appends the JB1021, JB1022, JB1023 and JB1026 values of every JBNC11 row to JBNWK. It
        ' does not reset OUTCNT or the array, so it must run after JBC11FD01, which sets both up.
        Dim HANTEI As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""                       'SQL作成バッファ

        SQLSTR = "Select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"                                    '年度
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"                                        '都道府県コード
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"                                       '部局コード　　＊存在しない部局で表示しない
        SQLSTR = SQLSTR & ", tb1.JB1021 As tb1_JB1021"                                  '販売農家_自給的農家数
        SQLSTR = SQLSTR & ", tb1.JB1022 As tb1_JB1022"                                  '販売農家_自給的農家数
        SQLSTR = SQLSTR & ", tb1.JB1023 As tb1_JB1023"                                  '販売農家_自給的農家数
        SQLSTR = SQLSTR & ", tb1.JB1026 As tb1_JB1026"                                  '販売農家_自給的農家数
        SQLSTR = SQLSTR & " from JBNC11 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & pﾈﾝﾄﾞ.Replace("'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        JBC11FD02 = False

        Try
            HANTEI = dbj.ExecuteSql2(SQLSTR)

            If HANTEI.HasRows = True Then
                While HANTEI.Read = True
                    Dim tb1_NENDO As Date = HANTEI.Item("tb1_NENDO")                        '年度
                    Dim tb1_HCD01 As String = CStr(If(HANTEI.Item("tb1_HCD") = 0, 0, _
                                               If(HANTEI.Item("tb1_HCD") = 999, 9, _
                                               If(HANTEI.Item("tb1_HCD") = 888, 8, 0))))
                    ' The item code "02" separates these records' keys from the "01" records of
                    ' JBC11FD01 for the same year, prefecture and HCD.
                    Dim tb1_ITEMCD As String = Int32.Parse(2).ToString("00")
                    ' Continues from the last index JBC11FD01 used. With three rows loaded there
                    ' (indices 0–2), this call's first record goes to index 3.
                    OUTCNT = OUTCNT + 1

                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = HANTEI.Item("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Int32.Parse(HANTEI.Item("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Int32.Parse(HANTEI.Item("tb1_HCD")).ToString("000")
                    JBNWK(3, OUTCNT) = tb1_NENDO.ToString("yyyy") & Val(HANTEI.Item("tb1_TCD")).ToString("00") & tb1_HCD01 & tb1_ITEMCD
                    JBNWK(4, OUTCNT) = HANTEI.Item("tb1_JB1021")
                    JBNWK(5, OUTCNT) = HANTEI.Item("tb1_JB1022")
                    JBNWK(6, OUTCNT) = HANTEI.Item("tb1_JB1023")
                    JBNWK(7, OUTCNT) = HANTEI.Item("tb1_JB1026")
                End While
            End If

        Catch ex As Exception
            ' Wrapped with this method's name; any records appended before the failure stay in
            ' JBNWK.
            Throw New Exception("JBC11FD02 " & ex.Message, ex)

        Finally
            If Not HANTEI Is Nothing Then HANTEI.Dispose()

        End Try

        ' On return, OUTCNT is the last used index across both loads.
        JBC11FD02 = True
    End Function

#End Region


End Class
