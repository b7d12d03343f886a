' Collects rows for one NENDO, TCD and DIV from tables JB05001 and JB050012 into the shared
' two-dimensional array JBNWK and writes them out as a sorted, comma-separated text file. JB52FD21
' opens a batch by setting OUTCNT to -1 and clearing JBNWK. JB52FD16, JB52FD17 and JB52FD18 then
' append rows, and OUTCNT holds the index of the last filled row. Every row uses the same slot
' layout, with a built sort key in slot 3 and data fields in slots 4 to 11, and JB52FD19 joins
' those slots, sorts the lines by key and writes them to pPATH. Each query method builds its SQL
' text by concatenation, runs it through dbj.ExecuteSql2 and rethrows any failure with its own
' name in front of the message.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    'General JBﾃﾞｰﾀ複数個取得
    Public Function JB52FD16(ByVal pDIV As Integer,
                            ByVal pﾈﾝﾄﾞ As String,
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                            ) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SqlSTRM As String = ""

        ' Each column gets a tb1_ alias, and the reader loop reads values back only by those alias
        ' names, so a column renamed here must also be renamed in the loop.
        SqlSTRM = "Select "
        SqlSTRM &= " tb1.NENDO As tb1_NENDO"
        SqlSTRM &= ", tb1.TCD As tb1_TCD"
        SqlSTRM &= ", tb1.HCD As tb1_HCD"
        SqlSTRM &= ", tb1.JB1161 As tb1_JB1161"
        SqlSTRM &= ", tb1.JB1162 As tb1_JB1162"
        SqlSTRM &= ", tb1.JB1163 As tb1_JB1163"
        SqlSTRM &= ", tb1.JB1165 As tb1_JB1165"
        SqlSTRM &= ", tb1.JB1166 As tb1_JB1166"
        SqlSTRM &= ", tb1.DIV As tb1_DIV"
        SqlSTRM &= ", tb1.JB1167 As tb1_JB1167"
        SqlSTRM &= ", tb1.JB1168 As tb1_JB1168"
        SqlSTRM &= ", tb1.JB1169 As tb1_JB1169"

        ' JB52FD16, JB52FD17 and JB52FD18 all read this table and differ only in the column group
        ' they select and the FCD code they write.
        SqlSTRM &= " from JB050012 As tb1 "

        ' Doubling single quotes keeps a quote in pﾈﾝﾄﾞ inside the string literal.
        SqlSTRM &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''")
        ' Val gives 0 for text with no leading number, so such input matches TCD = 0.
        SqlSTRM &= "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' pDIV is an Integer, so its text here is always a plain number.
        SqlSTRM &= "   and   tb1.DIV=" & pDIV

        JB52FD16 = False

        Try

            'SQL実行
            rs = dbj.ExecuteSql2(SqlSTRM)

            With rs
                ' When no rows match, nothing is appended, and OUTCNT and JBNWK keep what earlier
                ' calls left.
                If .HasRows = True Then
                    ' Read returns True while a row is available, so the body runs once per row.
                    Do Until .Read <> True
                        ' NENDO must convert to a Date. If it doesn't, the exception is rethrown
                        ' below with the method name prefixed.
                        Dim wNENDO As Date = .Item("tb1_NENDO")
                        ' The nested If yields the Integer 0, 9 or 8, which is stored as the
                        ' one-character text "0", "9" or "8".
                        Dim wHCD3 As String = If(.Item("tb1_HCD") = 0, 0,
                            If(.Item("tb1_HCD") = 999, 9,
                            If(.Item("tb1_HCD") = 888, 8, 0)))
                        ' Integer.Parse(16).ToString("00") gives "16". A JB52FD21 row with the
                        ' same year, TCD and HCD digit ends in "01", so "201805901" sorts before
                        ' "201805916" in the text sort.
                        Dim FCD As String = Integer.Parse(16).ToString("00")

                        ' Once JB52FD21 has run, the first row appended here lands right after the
                        ' rows already present, or at index 0 if there are none.
                        OUTCNT = OUTCNT + 1
                        ' Grows the row dimension by one for each record read. The field dimension
                        ' must stay 200 on every ReDim.
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = .Item("tb1_NENDO")
                        ' The TCD value is parsed back to an Integer and padded to two digits, so
                        ' 5 becomes "05". A value that is not a whole number makes Parse throw.
                        JBNWK(1, OUTCNT) = Integer.Parse(.Item("tb1_TCD")).ToString("00")
                        ' HCD is padded to three digits, so 7 becomes "007" and 999 stays "999".
                        JBNWK(2, OUTCNT) = Integer.Parse(.Item("tb1_HCD")).ToString("000")
                        ' The key is built the same way as in JB52FD21, and only the last two
                        ' characters, "16", differ.
                        JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(.Item("tb1_TCD")).ToString("00") & wHCD3 & FCD
                        JBNWK(4, OUTCNT) = .Item("tb1_JB1161")
                        JBNWK(5, OUTCNT) = .Item("tb1_JB1162")
                        JBNWK(6, OUTCNT) = .Item("tb1_JB1163")
                        JBNWK(7, OUTCNT) = .Item("tb1_JB1165")
                        JBNWK(8, OUTCNT) = .Item("tb1_JB1166")
                        ' The query filters on DIV = pDIV, so every row here has the same DIV.
                        ' This value is kept only for DIV 1, 4, 5 and 6; otherwise 0 is written.
                        JBNWK(9, OUTCNT) = If(.Item("tb1_DIV") = 1 Or
                                              .Item("tb1_DIV") = 4 Or
                                              .Item("tb1_DIV") = 5 Or
                                              .Item("tb1_DIV") = 6, .Item("tb1_JB1167"), 0)
                        ' Kept only for DIV 1 and 4; otherwise 0.
                        JBNWK(10, OUTCNT) = If(.Item("tb1_DIV") = 1 Or
                                              .Item("tb1_DIV") = 4, .Item("tb1_JB1168"), 0)
                        JBNWK(11, OUTCNT) = .Item("tb1_JB1169")
                    Loop
                End If
            End With
        Catch ex As Exception
            ' Every failure is rethrown, so the function never returns False. Callers must catch
            ' the exception instead.
            Throw New Exception("JB52FD16 " & ex.Message, ex)
        Finally
            ' rs is still Nothing when ExecuteSql2 throws before it returns a reader.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try


        ' This line is reached only when no exception was raised, including when no rows matched.
        JB52FD16 = True

    End Function

    ''' <summary>
    ''' Works like JB52FD16, but selects the JB1171 to JB1179 column group and ends each key with
    ''' "17". Rows are appended after those already in JBNWK.
    ''' </summary>
    Public Function JB52FD17(ByVal pDIV As Integer,
                            ByVal pﾈﾝﾄﾞ As String,
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                            ) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SqlSTRM As String = ""

        SqlSTRM = "Select "
        SqlSTRM &= " tb1.NENDO As tb1_NENDO"
        SqlSTRM &= ", tb1.TCD As tb1_TCD"
        SqlSTRM &= ", tb1.HCD As tb1_HCD"
        SqlSTRM &= ", tb1.JB1171 As tb1_JB1171"
        SqlSTRM &= ", tb1.JB1172 As tb1_JB1172"
        SqlSTRM &= ", tb1.JB1173 As tb1_JB1173"
        SqlSTRM &= ", tb1.JB1175 As tb1_JB1175"
        SqlSTRM &= ", tb1.JB1176 As tb1_JB1176"
        SqlSTRM &= ", tb1.DIV As tb1_DIV"
        SqlSTRM &= ", tb1.JB1177 As tb1_JB1177"
        SqlSTRM &= ", tb1.JB1178 As tb1_JB1178"
        SqlSTRM &= ", tb1.JB1179 As tb1_JB1179"

        SqlSTRM &= " from JB050012 As tb1 "

        SqlSTRM &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''")
        SqlSTRM &= "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlSTRM &= "   and   tb1.DIV=" & pDIV

        JB52FD17 = False

        Try

            'SQL実行
            rs = dbj.ExecuteSql2(SqlSTRM)

            With rs
                If .HasRows = True Then
                    Do Until .Read <> True
                        Dim wNENDO As Date = .Item("tb1_NENDO")
                        Dim wHCD3 As String = If(.Item("tb1_HCD") = 0, 0,
                            If(.Item("tb1_HCD") = 999, 9,
                            If(.Item("tb1_HCD") = 888, 8, 0)))
                        ' "17" places these rows after JB52FD16 rows ("16") that share the first
                        ' seven key characters.
                        Dim FCD As String = Integer.Parse(17).ToString("00")

                        OUTCNT = OUTCNT + 1
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = .Item("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(.Item("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(.Item("tb1_HCD")).ToString("000")
                        JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(.Item("tb1_TCD")).ToString("00") & wHCD3 & FCD
                        JBNWK(4, OUTCNT) = .Item("tb1_JB1171")
                        JBNWK(5, OUTCNT) = .Item("tb1_JB1172")
                        JBNWK(6, OUTCNT) = .Item("tb1_JB1173")
                        JBNWK(7, OUTCNT) = .Item("tb1_JB1175")
                        JBNWK(8, OUTCNT) = .Item("tb1_JB1176")
                        ' As in JB52FD16, JB1177 is kept only for DIV 1, 4, 5 and 6, and JB1178
                        ' only for DIV 1 and 4. Otherwise 0 is written.
                        JBNWK(9, OUTCNT) = If(.Item("tb1_DIV") = 1 Or
                                              .Item("tb1_DIV") = 4 Or
                                              .Item("tb1_DIV") = 5 Or
                                              .Item("tb1_DIV") = 6, .Item("tb1_JB1177"), 0)
                        JBNWK(10, OUTCNT) = If(.Item("tb1_DIV") = 1 Or
                                              .Item("tb1_DIV") = 4, .Item("tb1_JB1178"), 0)
                        JBNWK(11, OUTCNT) = .Item("tb1_JB1179")
                    Loop
                End If
            End With
        Catch ex As Exception
            Throw New Exception("JB52FD17 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try


        JB52FD17 = True

    End Function

    ''' <summary>
    ''' Works like JB52FD16, but selects the JB1281 to JB1289 column group and ends each key with
    ''' "18".
    ''' </summary>
    Public Function JB52FD18(ByVal pDIV As Integer,
                            ByVal pﾈﾝﾄﾞ As String,
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                            ) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SqlSTRM As String = ""

        SqlSTRM = "Select "
        SqlSTRM &= " tb1.NENDO As tb1_NENDO"
        SqlSTRM &= ", tb1.TCD As tb1_TCD"
        SqlSTRM &= ", tb1.HCD As tb1_HCD"
        SqlSTRM &= ", tb1.JB1281 As tb1_JB1281"
        SqlSTRM &= ", tb1.JB1282 As tb1_JB1282"
        SqlSTRM &= ", tb1.JB1283 As tb1_JB1283"
        SqlSTRM &= ", tb1.JB1285 As tb1_JB1285"
        SqlSTRM &= ", tb1.JB1286 As tb1_JB1286"
        SqlSTRM &= ", tb1.DIV As tb1_DIV"
        SqlSTRM &= ", tb1.JB1287 As tb1_JB1287"
        SqlSTRM &= ", tb1.JB1288 As tb1_JB1288"
        SqlSTRM &= ", tb1.JB1289 As tb1_JB1289"

        SqlSTRM &= " from JB050012 As tb1 "

        SqlSTRM &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''")
        SqlSTRM &= "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlSTRM &= "   and   tb1.DIV=" & pDIV

        JB52FD18 = False

        Try

            'SQL実行
            rs = dbj.ExecuteSql2(SqlSTRM)

            With rs
                If .HasRows = True Then
                    Do Until .Read <> True
                        Dim wNENDO As Date = .Item("tb1_NENDO")
                        Dim wHCD3 As String = If(.Item("tb1_HCD") = 0, 0,
                            If(.Item("tb1_HCD") = 999, 9,
                            If(.Item("tb1_HCD") = 888, 8, 0)))
                        ' "18" places these rows after JB52FD17 rows ("17") that share the first
                        ' seven key characters.
                        Dim FCD As String = Integer.Parse(18).ToString("00")

                        OUTCNT = OUTCNT + 1
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = .Item("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(.Item("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(.Item("tb1_HCD")).ToString("000")
                        JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(.Item("tb1_TCD")).ToString("00") & wHCD3 & FCD
                        JBNWK(4, OUTCNT) = .Item("tb1_JB1281")
                        JBNWK(5, OUTCNT) = .Item("tb1_JB1282")
                        JBNWK(6, OUTCNT) = .Item("tb1_JB1283")
                        JBNWK(7, OUTCNT) = .Item("tb1_JB1285")
                        JBNWK(8, OUTCNT) = .Item("tb1_JB1286")
                        JBNWK(9, OUTCNT) = If(.Item("tb1_DIV") = 1 Or
                                              .Item("tb1_DIV") = 4 Or
                                              .Item("tb1_DIV") = 5 Or
                                              .Item("tb1_DIV") = 6, .Item("tb1_JB1287"), 0)
                        JBNWK(10, OUTCNT) = If(.Item("tb1_DIV") = 1 Or
                                              .Item("tb1_DIV") = 4, .Item("tb1_JB1288"), 0)
                        JBNWK(11, OUTCNT) = .Item("tb1_JB1289")
                    Loop
                End If
            End With
        Catch ex As Exception
            Throw New Exception("JB52FD18 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try


        JB52FD18 = True

    End Function

    ''' <summary>
    ''' Turns the JBNWK rows at indexes 0 to OUTCNT into text lines, sorts them by the slot 3 key
    ''' and writes them to pPATH.
    ''' </summary>
    Public Function JB52FD19(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                             ) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SqlSTRM As String = ""

        ' ReDim without Preserve drops the previous call's contents. This matters when OUTCNT is
        ' -1: the loop below then does not run, so ary holds exactly the one empty entry set here.
        ReDim keys0(0), keys1(0), keys2(0), keys3(0), keys4(0), keys5(0)
        ReDim ary(0)

        Dim blnWriteStreamOpen As Boolean = False

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""

        ary(0) = ""


        JB52FD19 = False

        ' Opened before the Try and with append False, so an existing file is truncated even if
        ' the export later fails.
        Dim stw As StreamWriter = New StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        blnWriteStreamOpen = True

        Try
            'KEYを取得
            For ix As Integer = 0 To OUTCNT

                ' Builds one line per row: the key from slot 3, then slots 4 to 11, each after a
                ' comma. A row with key "201805901" and eight values a to h gives
                ' "201805901,a,b,c,d,e,f,g,h".
                SqlSTRM = ""

                '------------ｶﾝﾏを付ける 2014/02/15

                SqlSTRM &= JBNWK(3, ix)
                SqlSTRM &= "," & JBNWK(4, ix)
                SqlSTRM &= "," & JBNWK(5, ix)
                SqlSTRM &= "," & JBNWK(6, ix)
                SqlSTRM &= "," & JBNWK(7, ix)
                SqlSTRM &= "," & JBNWK(8, ix)
                SqlSTRM &= "," & JBNWK(9, ix)
                SqlSTRM &= "," & JBNWK(10, ix)
                SqlSTRM &= "," & JBNWK(11, ix)

                '--------------------------------

                'ｱﾚｲｻｲｽﾞを再設定
                ReDim Preserve keys0(ix)
                ' Growing each array to ix on every pass leaves it with OUTCNT + 1 elements,
                ' indexed like the JBNWK rows.
                ReDim Preserve keys1(ix)
                ReDim Preserve keys2(ix)
                ReDim Preserve keys3(ix)
                ReDim Preserve keys4(ix)
                ReDim Preserve keys5(ix)
                ReDim Preserve ary(ix)

                ' Only KEY1 takes part in sorting. The other key arrays keep only the index 0
                ' value set above.
                keys1(ix) = JBNWK(3, ix)
                ' ary(ix) and keys1(ix) share an index, which keeps each line paired with its key
                ' when both are added to the table.
                ary(ix) = SqlSTRM
            Next

            ' The DataTable exists only to sort the lines through a DataView.
            Dim dt As DataTable = New DataTable("wTable")

            'テーブルにカラムを作成
            dt.Columns.Add("DATA")
            ' Columns added without a type hold String, so the sort below compares keys as text.
            ' Keys of equal length sort like numbers, but a TCD over 99 gives a longer key,
            ' because "00" pads without cutting.
            dt.Columns.Add("KEY1")
            dt.Columns.Add("KEY2")
            dt.Columns.Add("KEY3")
            dt.Columns.Add("KEY4")

            '値を作成（今回はデータを保持しておくためだけのカラム）
            For iy As Integer = 0 To ary.Length - 1

                ' keys2 to keys4 hold an empty string at index 0 and Nothing at every later index.
                dt.Rows.Add(New Object() {ary(iy),
                                          keys1(iy),
                                          keys2(iy),
                                          keys3(iy),
                                          keys4(iy)})
            Next

            dt.AcceptChanges()

            'テーブルにデータビューを作成
            Dim view1 As DataView = New DataView(dt)

            'データビューをソート
            view1.Sort = "KEY1 ASC"

            ' Rows whose KEY1 is the same get no order from this sort.
            For Each rowView As DataRowView In view1

                ' Lines are written in ascending key order, so rows that share a year, TCD and HCD
                ' digit end up next to each other.
                stw.WriteLine(CNM_CUT(rowView("DATA")))

            Next

            ' Closing here flushes the buffered text to disk before the Finally block checks for
            ' the file and may delete it.
            stw.Close()

        Catch ex As Exception
            Throw New Exception("JB52FD19 " & ex.Message, ex)
        Finally
            ' Also closes the writer when an exception was thrown. Closing a StreamWriter a second
            ' time after the Close above has no further effect.
            If blnWriteStreamOpen = True Then
                stw.Close()
            End If

            ' With no rows, the seeded empty row still produced one line, so the file is deleted
            ' instead of being left behind.
            If OUTCNT = -1 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is never reset here, so it adds up over calls.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try

        JB52FD19 = True

    End Function

    '【JB05001】
    Public Function JB52FD21(ByVal pDIV As Integer,
                            ByVal pﾈﾝﾄﾞ As String,
                            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                            ) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SqlSTRM As String = ""

        ' Starts a fresh batch. JB52FD16, 17 and 18 append to JBNWK without resetting, so they
        ' must run after this method, and JB52FD19 writes whatever has built up.
        OUTCNT = -1
        ' ReDim without Preserve discards every earlier row and leaves one empty row at index 0
        ' with 201 slots.
        ReDim JBNWK(200, 0)

        SqlSTRM = "Select "
        SqlSTRM &= " tb1.NENDO As tb1_NENDO"
        SqlSTRM &= ", tb1.TCD As tb1_TCD"
        SqlSTRM &= ", tb1.HCD As tb1_HCD"
        SqlSTRM &= ", tb1.JB1011 As tb1_JB1011"
        SqlSTRM &= ", tb1.JB1012 As tb1_JB1012"
        SqlSTRM &= ", tb1.JB1013 As tb1_JB1013"
        SqlSTRM &= ", tb1.JB1015 As tb1_JB1015"
        SqlSTRM &= ", tb1.JB1016 As tb1_JB1016"
        SqlSTRM &= ", tb1.JB1017 As tb1_JB1017"
        SqlSTRM &= ", tb1.JB1018 As tb1_JB1018"
        SqlSTRM &= ", tb1.JB1020 As tb1_JB1020"
        SqlSTRM &= ", tb1.JB1019 As tb1_JB1019"

        ' Unlike the appending methods, this one reads table JB05001 and its JB101x column group.
        SqlSTRM &= " from JB05001 As tb1 "

        SqlSTRM &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''")
        SqlSTRM &= "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlSTRM &= "   and   tb1.DIV=" & pDIV

        JB52FD21 = False

        Try

            'SQL実行
            rs = dbj.ExecuteSql2(SqlSTRM)

            With rs
                If .HasRows = True Then
                    Do Until .Read <> True
                        Dim wNENDO As Date = .Item("tb1_NENDO")
                        Dim wHCD3 As String = If(.Item("tb1_HCD") = 0, 0,
                            If(.Item("tb1_HCD") = 999, 9,
                            If(.Item("tb1_HCD") = 888, 8, 0)))
                        ' Gives the two-digit FCD part of the key; 1 becomes "01". The appending
                        ' methods use 16, 17 and 18 in the same place.
                        Dim FCD As String = Integer.Parse(1).ToString("00")

                        ' Because OUTCNT was reset to -1 above, the first row read lands at index
                        ' 0.
                        OUTCNT = OUTCNT + 1
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = .Item("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(.Item("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(.Item("tb1_HCD")).ToString("000")
                        ' Sort key: 4-digit year, 2-digit TCD, 1 digit for HCD, 2-digit FCD. With
                        ' NENDO in 2018, TCD 5, HCD 999 and FCD 01 the key is "201805901". Any HCD
                        ' other than 999 or 888 gives 0, the same as HCD 0, so keys can repeat.
                        JBNWK(3, OUTCNT) = wNENDO.ToString("yyyy") & Val(.Item("tb1_TCD")).ToString("00") & wHCD3 & FCD
                        JBNWK(4, OUTCNT) = .Item("tb1_JB1011")
                        JBNWK(5, OUTCNT) = .Item("tb1_JB1012")
                        JBNWK(6, OUTCNT) = .Item("tb1_JB1013")
                        JBNWK(7, OUTCNT) = .Item("tb1_JB1015")
                        JBNWK(8, OUTCNT) = .Item("tb1_JB1016")
                        ' Unlike JB52FD16 to JB52FD18, slots 9 and 10 are copied for every DIV,
                        ' not only for certain DIV values.
                        JBNWK(9, OUTCNT) = .Item("tb1_JB1017")
                        JBNWK(10, OUTCNT) = .Item("tb1_JB1018")
                        ' JB1020 goes into slot 11 and JB1019 into slot 12. JB52FD19 writes slots
                        ' 3 to 11 in order, so this order fixes the output columns.
                        JBNWK(11, OUTCNT) = .Item("tb1_JB1020")
                        JBNWK(12, OUTCNT) = .Item("tb1_JB1019")
                    Loop
                End If
            End With
        Catch ex As Exception
            ' The method name is put in front of the message, as in the other methods, so the
            ' caller can tell which query failed. The original exception is kept as
            ' InnerException.
            Throw New Exception("JB52FD21 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try


        JB52FD21 = True

    End Function

End Class
