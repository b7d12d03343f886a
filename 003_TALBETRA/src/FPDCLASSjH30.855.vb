' Exports public-sector figures from the JISY0824公 table as comma-separated lines appended to a
' Shift_JIS text file, with one method for each detail serial from 14 to 19 under category code 9.
' Each method builds a SELECT for one year and one prefecture code with HCD fixed at 999. It then
' opens the target file in append mode, reads rows through the class's dbj connection, and writes
' one line per row after passing the line through CNM_CUT. All six methods share two class fields:
' OUTCNT, which is reset on each call to count the lines it writes, and JISCNT, which keeps adding
' those counts across calls. Calling several methods in turn with the same path stacks their lines
' in one file, in call order.
Imports System.Math
Partial Public Class FPDCLASSjH30
'公共関連データ----------------------------------------------------------------------- start
    Public Function J07045公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes one serial-14 line per matching row, with eight counts: male, female and total
        ' for 65–69 and for 70–74, then male and female for 75 and over. Failures come back as
        ' exceptions carrying this method's name, not as a False result.
        Dim jr3 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim stsql As String = ""
        Dim w As String = ""

        Dim writeFlg As Boolean = False
        Dim openFlg As Boolean = False

'選択------------------------------------------------------------
'---データ取得
        stsql = "select "
        stsql &= " tb1.NENDO As tb1_NENDO" '年度 
        stsql &= ",tb1.TCD As tb1_TCD" '統計コード（2）
        stsql &= ",tb1.J0131 As tb1_J0131" '男 65～69 歳
        stsql &= ",tb1.J0132 As tb1_J0132" '女 65～69 歳
        stsql &= ",tb1.J0133 As tb1_J0133" '計 65～69 歳
        stsql &= ",tb1.J0135 As tb1_J0135" '男 70～74 歳
        stsql &= ",tb1.J0136 As tb1_J0136" '女 70～74 歳
        stsql &= ",tb1.J0137 As tb1_J0137" '計 70～74 歳
        stsql &= ",tb1.J0138 As tb1_J0138" '男 75 歳以上
        stsql &= ",tb1.J0139 As tb1_J0139" '女 75 歳以上
        stsql &= " from JISY0824公 As tb1 "
        ' Single quotes in the year text are doubled, so the value cannot end the SQL string
        ' literal early.
        stsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps only the leading numeric part, so "13" gives 13, "07" gives 7, and text with
        ' no leading digits gives 0, which matches only rows whose TCD is 0.
        stsql &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stsql &= "   and   tb1.HCD=999 "

        J07045公FD14 = False

        ' Code page 932 is Shift_JIS, and every method here uses it, so lines appended to one file
        ' by different methods share one encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        '同一ファイル内にデータを追加する
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)   '☆☆☆H27.10.09
        ' The writer is created before the Try with append set to True, so existing content in
        ' pPATH is kept and a missing file is created. An error while opening the file leaves the
        ' method without the method-name prefix on the message.
        openFlg = True
        writeFlg = True

        Try
'-- 読込
            OUTCNT = 0
            ' OUTCNT was just reset to 0, so after the loop it holds this call's line count only.
            ' The reader is walked forward once.
            jr3 = dbj.ExecuteSql2(stsql)

            If jr3.HasRows Then
                Do Until Not jr3.Read
                    ' CDate throws on a NENDO that is not a date, and that exception lands in the
                    ' Catch and is rethrown with this method's name.
                    Dim w_年度 As Date = CDate(jr3("tb1_NENDO"))
                    ' Only the four-digit year of NENDO goes into the key, so a NENDO of
                    ' 2015/04/01 gives 2015.
                    Dim w_年 As String = Date.Parse(jr3("tb1_NENDO")).ToString("yyyy")
                    ' TCD is zero-padded to two digits: 1 becomes 01 and 13 stays 13.
                    Dim w_都道府県 As String = Val(jr3("tb1_TCD")).ToString("00")
                    Dim w_帳票Ｉ項目分類コード As String = "9"
                    Dim w_明細連番 As String = "14"

                    w = ""
                    ' The key has no separators: year, prefecture, category 9, serial 14. For a
                    ' NENDO of 2015/04/01 and a TCD of 1, the key is 201501914.
                    w &= w_年 & w_都道府県 & w_帳票Ｉ項目分類コード & w_明細連番
                    ' Each count passes through Val before it is joined, so it is written as a
                    ' plain number with no padding or thousands separators.
                    w &= "," & Val(jr3("tb1_J0131")) '年末の年齢３(65～69 歳) 公務 都道府県機関粁(男)●
                    w &= "," & Val(jr3("tb1_J0132")) '年末の年齢３(65～69 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0133")) '年末の年齢３(65～69 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0135")) '年末の年齢３(70～74 歳) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0136")) '年末の年齢３(70～74 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0137")) '年末の年齢３(70～74 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0138")) '年末の年齢３(75 歳以上) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0139")) '年末の年齢３(75 歳以上) 公務 都道府県機関(女)●

                    ' The line is written as CNM_CUT returns it, and each written line raises
                    ' OUTCNT by one.
                    objWriter.WriteLine(CNM_CUT(w))
                    OUTCNT += 1

                Loop
            End If


            ' Closing here flushes the buffered text to disk. Clearing openFlg afterwards stops
            ' the Finally from closing the writer a second time.
            objWriter.Close()
            openFlg = False

        Catch ex As Exception
            Throw New Exception("J07045公FD14 " & ex.Message, ex)
        Finally
            ' This branch runs only when an exception left the writer open, and the wrapped
            ' exception still propagates after the close.
            If openFlg = True Then objWriter.Close()
            If writeFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '値のないファイルは削除 ☆☆☆H27.10.09
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is a running total across the export methods. It grows by this call's
                ' lines, which is zero when no row matched.
                JISCNT += OUTCNT
            End If
            ' jr3 is still Nothing if ExecuteSql2 threw, which is why it is checked before being
            ' disposed.
            If jr3 IsNot Nothing Then jr3.Dispose()
        End Try
        ' This line is reached only when no exception escaped, so True means every matching row
        ' was written.
        J07045公FD14 = True
    End Function

    Public Function J07045公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as FD14, but reads J0141 to J0149 and tags its lines with serial
        ' 15. For TCD 47 and a NENDO in 2016, the key is 201647915.
        Dim jr3 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim stsql As String = ""
        Dim w As String = ""

        Dim writeFlg As Boolean = False
        Dim openFlg As Boolean = False

'選択------------------------------------------------------------
'---データ取得
        stsql = "select "
        stsql &= " tb1.NENDO As tb1_NENDO" '年度 
        stsql &= ",tb1.TCD As tb1_TCD" '統計コード（2）
        stsql &= ",tb1.J0141 As tb1_J0141" '男 65～69 歳
        stsql &= ",tb1.J0142 As tb1_J0142" '女 65～69 歳
        stsql &= ",tb1.J0143 As tb1_J0143" '計 65～69 歳
        stsql &= ",tb1.J0145 As tb1_J0145" '男 70～74 歳
        stsql &= ",tb1.J0146 As tb1_J0146" '女 70～74 歳
        stsql &= ",tb1.J0147 As tb1_J0147" '計 70～74 歳
        stsql &= ",tb1.J0148 As tb1_J0148" '男 75 歳以上
        stsql &= ",tb1.J0149 As tb1_J0149" '女 75 歳以上
        stsql &= " from JISY0824公 As tb1 "
        stsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stsql &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stsql &= "   and   tb1.HCD=999 "

        J07045公FD15 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        '同一ファイル内にデータを追加する
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)   '☆☆☆H27.10.09
        openFlg = True
        writeFlg = True

        Try
'-- 読込
            OUTCNT = 0
            jr3 = dbj.ExecuteSql2(stsql)

            ' When no row matches, nothing is written and OUTCNT stays 0. The file has still been
            ' created, or left unchanged, by the append open.
            If jr3.HasRows Then
                Do Until Not jr3.Read
                    Dim w_年度 As Date = CDate(jr3("tb1_NENDO"))
                    Dim w_年 As String = Date.Parse(jr3("tb1_NENDO")).ToString("yyyy")
                    ' TCD comes from the row rather than from the parameter, but the WHERE clause
                    ' makes the two numerically equal.
                    Dim w_都道府県 As String = Val(jr3("tb1_TCD")).ToString("00")
                    Dim w_帳票Ｉ項目分類コード As String = "9"
                    Dim w_明細連番 As String = "15"

                    w = ""
                    w &= w_年 & w_都道府県 & w_帳票Ｉ項目分類コード & w_明細連番
                    w &= "," & Val(jr3("tb1_J0141")) '派遣協約適用者２(65～69 歳) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0142")) '派遣協約適用者２(65～69 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0143")) '派遣協約適用者２(65～69 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0145")) '派遣協約適用者２(70～74 歳) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0146")) '派遣協約適用者２(70～74 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0147")) '派遣協約適用者２(70～74 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0148")) '派遣協約適用者２(75 歳以上) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0149")) '派遣協約適用者２(75 歳以上) 公務 都道府県機関(女)●

                    objWriter.WriteLine(CNM_CUT(w))
                    OUTCNT += 1

                Loop
            End If


            ' The close must come before the Finally runs, so the text is on disk before JISCNT is
            ' updated.
            objWriter.Close()
            openFlg = False

        Catch ex As Exception
            Throw New Exception("J07045公FD15 " & ex.Message, ex)
        Finally
            If openFlg = True Then objWriter.Close()
            If writeFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '値のないファイルは削除 ☆☆☆H27.10.09
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT can only grow here, so a caller that wants per-file totals has to reset
                ' it between runs.
                JISCNT += OUTCNT
            End If
            If jr3 IsNot Nothing Then jr3.Dispose()
        End Try
        J07045公FD15 = True
    End Function

     Public Function J07045公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes serial-16 lines that carry just two values, J0151 and then J0152. Each line
        ' therefore has three comma-separated fields: the key, the monthly-paid count and the
        ' non-monthly count.
        Dim jr3 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim stsql As String = ""
        Dim w As String = ""

        Dim writeFlg As Boolean = False
        Dim openFlg As Boolean = False

'選択------------------------------------------------------------
'---データ取得
        stsql = "select "
        stsql &= " tb1.NENDO As tb1_NENDO" '年度 
        stsql &= ",tb1.TCD As tb1_TCD" '統計コード（2）
        stsql &= ",tb1.J0151 As tb1_J0151" '都道府県機関（月給制）
        stsql &= ",tb1.J0152 As tb1_J0152" '都道府県機関（非月給制）
        stsql &= " from JISY0824公 As tb1 "
        stsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stsql &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' The filter is the same as in the other methods, so FD14 to FD19 each read the same rows
        ' for a given year and prefecture and differ only in which columns they emit.
        stsql &= "   and   tb1.HCD=999 "

        J07045公FD16 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        '同一ファイル内にデータを追加する
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)   '☆☆☆H27.10.09
        openFlg = True
        writeFlg = True

        Try
'-- 読込
            OUTCNT = 0
            jr3 = dbj.ExecuteSql2(stsql)

            If jr3.HasRows Then
                Do Until Not jr3.Read
                    Dim w_年度 As Date = CDate(jr3("tb1_NENDO"))
                    Dim w_年 As String = Date.Parse(jr3("tb1_NENDO")).ToString("yyyy")
                    Dim w_都道府県 As String = Val(jr3("tb1_TCD")).ToString("00")
                    Dim w_帳票Ｉ項目分類コード As String = "9"
                    Dim w_明細連番 As String = "16"

                    w = ""
                    ' For TCD 5 and a NENDO in 2014, the key is 201405916.
                    w &= w_年 & w_都道府県 & w_帳票Ｉ項目分類コード & w_明細連番
                    w &= "," & Val(jr3("tb1_J0151")) '再任用短時間勤務職員 公務 都道府県機関（月給制）
                    w &= "," & Val(jr3("tb1_J0152")) '再任用短時間勤務職員 公務 都道府県機関（非月給制）●

                    objWriter.WriteLine(CNM_CUT(w))
                    OUTCNT += 1

                Loop
            End If


            objWriter.Close()
            openFlg = False

        Catch ex As Exception
            Throw New Exception("J07045公FD16 " & ex.Message, ex)
        Finally
            If openFlg = True Then objWriter.Close()
            If writeFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '値のないファイルは削除 ☆☆☆H27.10.09
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If jr3 IsNot Nothing Then jr3.Dispose()
        End Try
        J07045公FD16 = True
    End Function

   ''' <summary>
   ''' Serial-17 counterpart that reads J0161 to J0169. Values are written in select-list order,
   ''' eight per line, matching the layout of FD14 and FD15.
   ''' </summary>
   Public Function J07045公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jr3 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim stsql As String = ""
        Dim w As String = ""

        Dim writeFlg As Boolean = False
        Dim openFlg As Boolean = False

'選択------------------------------------------------------------
'---データ取得
        stsql = "select "
        stsql &= " tb1.NENDO As tb1_NENDO" '年度 
        stsql &= ",tb1.TCD As tb1_TCD" '統計コード（2）
        stsql &= ",tb1.J0161 As tb1_J0161" '男 65～69 歳
        stsql &= ",tb1.J0162 As tb1_J0162" '女 65～69 歳
        stsql &= ",tb1.J0163 As tb1_J0163" '計 65～69 歳
        stsql &= ",tb1.J0165 As tb1_J0165" '男 70～74 歳
        stsql &= ",tb1.J0166 As tb1_J0166" '女 70～74 歳
        stsql &= ",tb1.J0167 As tb1_J0167" '計 70～74 歳
        stsql &= ",tb1.J0168 As tb1_J0168" '男 75 歳以上
        stsql &= ",tb1.J0169 As tb1_J0169" '女 75 歳以上
        stsql &= " from JISY0824公 As tb1 "
        stsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stsql &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stsql &= "   and   tb1.HCD=999 "

        J07045公FD17 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        '同一ファイル内にデータを追加する
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)   '☆☆☆H27.10.09
        openFlg = True
        writeFlg = True

        Try
'-- 読込
            OUTCNT = 0
            jr3 = dbj.ExecuteSql2(stsql)

            If jr3.HasRows Then
                Do Until Not jr3.Read
                    Dim w_年度 As Date = CDate(jr3("tb1_NENDO"))
                    ' NENDO is parsed twice, once by CDate above and once by Date.Parse here, and
                    ' both parses must succeed for the row to be written.
                    Dim w_年 As String = Date.Parse(jr3("tb1_NENDO")).ToString("yyyy")
                    Dim w_都道府県 As String = Val(jr3("tb1_TCD")).ToString("00")
                    Dim w_帳票Ｉ項目分類コード As String = "9"
                    Dim w_明細連番 As String = "17"

                    w = ""
                    w &= w_年 & w_都道府県 & w_帳票Ｉ項目分類コード & w_明細連番
                    w &= "," & Val(jr3("tb1_J0161")) '派遣契約適用者２(65～69 歳) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0162")) '派遣契約適用者２(65～69 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0163")) '派遣契約適用者２(65～69 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0165")) '派遣契約適用者２(70～74 歳) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0166")) '派遣契約適用者２(70～74 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0167")) '派遣契約適用者２(70～74 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0168")) '派遣契約適用者２(75 歳以上) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0169")) '派遣契約適用者２(75 歳以上) 公務 都道府県機関(女)●

                    objWriter.WriteLine(CNM_CUT(w))
                    OUTCNT += 1

                Loop
            End If


            ' Once this close succeeds, nothing left in the Try can throw, so the Catch covers
            ' only query and row-formatting errors.
            objWriter.Close()
            openFlg = False

        Catch ex As Exception
            Throw New Exception("J07045公FD17 " & ex.Message, ex)
        Finally
            If openFlg = True Then objWriter.Close()
            If writeFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '値のないファイルは削除 ☆☆☆H27.10.09
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If jr3 IsNot Nothing Then jr3.Dispose()
        End Try
        J07045公FD17 = True
    End Function

    ''' <summary>
    ''' Serial-18 export from J0171 to J0179, using the same eight-value layout and the same year
    ''' and prefecture filter as the other age-band methods.
    ''' </summary>
    Public Function J07045公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jr3 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim stsql As String = ""
        Dim w As String = ""

        Dim writeFlg As Boolean = False
        Dim openFlg As Boolean = False

'選択------------------------------------------------------------
'---データ取得
        stsql = "select "
        stsql &= " tb1.NENDO As tb1_NENDO" '年度 
        stsql &= ",tb1.TCD As tb1_TCD" '統計コード（2）
        stsql &= ",tb1.J0171 As tb1_J0171" '男 65～69 歳
        stsql &= ",tb1.J0172 As tb1_J0172" '女 65～69 歳
        stsql &= ",tb1.J0173 As tb1_J0173" '計 65～69 歳
        stsql &= ",tb1.J0175 As tb1_J0175" '男 70～74 歳
        stsql &= ",tb1.J0176 As tb1_J0176" '女 70～74 歳
        stsql &= ",tb1.J0177 As tb1_J0177" '計 70～74 歳
        stsql &= ",tb1.J0178 As tb1_J0178" '男 75 歳以上
        stsql &= ",tb1.J0179 As tb1_J0179" '女 75 歳以上
        stsql &= " from JISY0824公 As tb1 "
        stsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stsql &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stsql &= "   and   tb1.HCD=999 "

        J07045公FD18 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        '同一ファイル内にデータを追加する
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)   '☆☆☆H27.10.09
        openFlg = True
        writeFlg = True

        Try
'-- 読込
            OUTCNT = 0
            jr3 = dbj.ExecuteSql2(stsql)

            If jr3.HasRows Then
                Do Until Not jr3.Read
                    Dim w_年度 As Date = CDate(jr3("tb1_NENDO"))
                    ' The year part ignores month and day, so any NENDO within one calendar year
                    ' gives the same key prefix.
                    Dim w_年 As String = Date.Parse(jr3("tb1_NENDO")).ToString("yyyy")
                    Dim w_都道府県 As String = Val(jr3("tb1_TCD")).ToString("00")
                    Dim w_帳票Ｉ項目分類コード As String = "9"
                    Dim w_明細連番 As String = "18"

                    w = ""
                    w &= w_年 & w_都道府県 & w_帳票Ｉ項目分類コード & w_明細連番
                    w &= "," & Val(jr3("tb1_J0171")) '再任用短時間勤務職員２(65～69 歳) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0172")) '再任用短時間勤務職員２(65～69 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0173")) '再任用短時間勤務職員２(65～69 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0175")) '再任用短時間勤務職員２(70～74 歳) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0176")) '再任用短時間勤務職員２(70～74 歳) 公務 都道府県機関(女)●
                    w &= "," & Val(jr3("tb1_J0177")) '再任用短時間勤務職員２(70～74 歳) 公務 都道府県機関--計--●
                    w &= "," & Val(jr3("tb1_J0178")) '再任用短時間勤務職員２(75 歳以上) 公務 都道府県機関(男)●
                    w &= "," & Val(jr3("tb1_J0179")) '再任用短時間勤務職員２(75 歳以上) 公務 都道府県機関(女)●

                    objWriter.WriteLine(CNM_CUT(w))
                    ' Lines for one prefecture and year keep the order in which the reader returns
                    ' the rows, because the query has no ORDER BY.
                    OUTCNT += 1

                Loop
            End If


            objWriter.Close()
            openFlg = False

        Catch ex As Exception
            Throw New Exception("J07045公FD18 " & ex.Message, ex)
        Finally
            If openFlg = True Then objWriter.Close()
            If writeFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '値のないファイルは削除 ☆☆☆H27.10.09
                System.IO.File.Delete(pPATH)
            Else
                ' The total is updated even after an exception, with the lines counted before the
                ' failure, because this runs in the Finally.
                JISCNT += OUTCNT
            End If
            If jr3 IsNot Nothing Then jr3.Dispose()
        End Try
        J07045公FD18 = True
    End Function

    ''' <summary>
    ''' Serial-19 export of two values, J0181 and J0182. Like the others, it appends, so the order
    ''' in which a caller runs FD14 to FD19 sets the line order in a shared file.
    ''' </summary>
    Public Function J07045公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jr3 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim stsql As String = ""
        Dim w As String = ""

        Dim writeFlg As Boolean = False
        Dim openFlg As Boolean = False

'選択------------------------------------------------------------
'---データ取得
        stsql = "select "
        stsql &= " tb1.NENDO As tb1_NENDO" '年度 
        stsql &= ",tb1.TCD As tb1_TCD" '統計コード（2）
        stsql &= ",tb1.J0181 As tb1_J0181" '再任用短時間勤務職員３ 公務 都道府県機関（月給制）
        stsql &= ",tb1.J0182 As tb1_J0182" '再任用短時間勤務職員３ 公務 都道府県機関（非月給制）
        stsql &= " from JISY0824公 As tb1 "
        stsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stsql &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        stsql &= "   and   tb1.HCD=999 "

        J07045公FD19 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        '同一ファイル内にデータを追加する
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, enc)   '☆☆☆H27.10.09
        openFlg = True
        writeFlg = True

        Try
'-- 読込
            OUTCNT = 0
            jr3 = dbj.ExecuteSql2(stsql)

            If jr3.HasRows Then
                Do Until Not jr3.Read
                    Dim w_年度 As Date = CDate(jr3("tb1_NENDO"))
                    Dim w_年 As String = Date.Parse(jr3("tb1_NENDO")).ToString("yyyy")
                    Dim w_都道府県 As String = Val(jr3("tb1_TCD")).ToString("00")
                    Dim w_帳票Ｉ項目分類コード As String = "9"
                    ' Serial 19 is fixed in this method. Changing it alters the key of every line
                    ' this method writes, while the other five methods are unaffected.
                    Dim w_明細連番 As String = "19"

                    w = ""
                    w &= w_年 & w_都道府県 & w_帳票Ｉ項目分類コード & w_明細連番
                    w &= "," & Val(jr3("tb1_J0181")) '再任用短時間勤務職員３ 公務 都道府県機関（月給制）
                    ' The line ends after the non-monthly count with no trailing comma, as in the
                    ' other two-value export, FD16.
                    w &= "," & Val(jr3("tb1_J0182")) '再任用短時間勤務職員３ 公務 都道府県機関（非月給制）

                    objWriter.WriteLine(CNM_CUT(w))
                    OUTCNT += 1

                Loop
            End If


            objWriter.Close()
            openFlg = False

        Catch ex As Exception
            Throw New Exception("J07045公FD19 " & ex.Message, ex)
        Finally
            If openFlg = True Then objWriter.Close()
            If writeFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '値のないファイルは削除 ☆☆☆H27.10.09
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is disposed last, after the writer is closed and the counts are updated,
            ' so the order of cleanup does not depend on how the Try ended.
            If jr3 IsNot Nothing Then jr3.Dispose()
        End Try
        J07045公FD19 = True
    End Function


'公務関連データ----------------------------------------------------------------------- end
End Class
