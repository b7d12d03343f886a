' Gives condition-based lookup, sorting and clearing for in-memory two-dimensional work arrays,
' plus the ODBC connection and SQL on the 保険者マスタ, HJERR and HJERRMST tables. Work arrays are laid
' out as (field, record), and FDWFLD maps a table name to its comma-separated field list, so
' ワーク参照2 and SORT_TBL both turn field names into first-dimension indexes through it. Open must run
' first because every SQL method goes through dbj, which Open creates. HJERRW holds pending error
' records until HJERR作 turns them into HJERR rows, and HJERRW削, HJERRW削2 and ワーク削除 clear it.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' Returns field 項目 from the first record at or after ST_POS whose fields equal every
    ''' "name=value" pair in 条件, or "" when none does. For example, 条件 "TCD='01' AND HCD='002'"
    ''' gives col_Inf rows (TCD, 01) and (HCD, 002). Their field indexes come from the FDWFLD list,
    ''' and records of OBJ_SET(テーブル) are scanned along the second dimension.
    ''' </summary>
    Private Function ワーク参照2(テーブル As String, 項目 As String, 条件 As String, ST_POS As Integer) As String
        Dim i As Integer = 0
        Dim ii As Integer = 0
        Dim vSplit() As String = Nothing
        Dim vSplit2() As String = Nothing
        Dim 条件数 As Integer = 0
        Dim テーブル配列位置 As Integer = 0
        Dim col_Inf(10, 3) As String
        Dim getValue As Object
        Dim 項目名 As String = ""
        Dim 項目位置 As Integer = 0
        Dim vItemName() As String = Nothing
        Dim col_cnt As Integer = 0
        Dim Retsu As String = ""

        Try

            '項目名の項目位置を求める
            vSplit = Split(条件, "AND")
            ' Each AND piece is split on "=", and double and single quotes are stripped from both
            ' sides so names and values compare as bare text.
            For i = 0 To vSplit.Length - 1
                '条件部の "'" を削除
                vSplit2 = Split(vSplit(i), "=")
                col_Inf(i, 0) = vSplit2(0).Replace("""", "").Replace("'", "").Trim()
                col_Inf(i, 1) = vSplit2(1).Replace("""", "").Replace("'", "").Trim()
                条件数 += 1
            Next

            'ワークのテーブル位置を求める
            For i = 0 To FDWFLD.GetLength(0) - 1
                ' If no FDWFLD entry has this name, テーブル配列位置 stays 0 and the first entry's field
                ' list is used.
                If FDWFLD(i, 0) = テーブル Then
                    テーブル配列位置 = i
                    Exit For
                End If
            Next

            'テーブルの項目名を分解
            vItemName = Split(FDWFLD(テーブル配列位置, 1), ",")
            For i = 0 To vItemName.Length - 1
                vItemName(i) = vItemName(i).Replace("""", "")
            Next

            '項目の列位置をcol_Inf()にセットする
            For ii = 0 To col_Inf.GetLength(0) - 1
                If col_Inf(ii, 0) = "" Then
                    Exit For
                End If
                For i = 0 To vItemName.Length - 1
                    If col_Inf(ii, 0) = vItemName(i) Then
                        ' The field index is stored as a string and converted back when it is used
                        ' as an array index in the match loop.
                        col_Inf(ii, 2) = i
                        Exit For
                    End If
                Next
            Next

            '項目位置を求める
            項目名 = 項目

            ' If 項目 is not in the field list, 項目位置 stays 0 and the first field is returned.
            For ii = 0 To vItemName.Length - 1
                If 項目名 = vItemName(ii) Then
                    項目位置 = ii
                    Exit For
                End If
            Next

            getValue = OBJ_SET(テーブル)

            '条件部にあった行を探す
            For i = ST_POS To getValue.GetLength(1) - 1
                col_cnt = 0
                For ii = 0 To 条件数 - 1
                    If getValue(col_Inf(ii, 2), i) = col_Inf(ii, 1) Then
                        col_cnt += 1
                    End If
                Next

                '条件部に一致する行の値を返す
                If col_cnt = 条件数 Then
                    Retsu = getValue(項目位置, i)
                    Return Retsu
                End If
            Next

            Return Retsu

        Catch ex As Exception
            Throw New Exception("ワーク参照2 " & ex.Message, ex)
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Copies the work array into a DataTable whose columns are the FDWFLD field names, sorts it
    ''' ascending by the non-empty keys through a DataView, and writes the rows back into the same
    ''' array in sorted order. For example, KEY1 "TCD" and KEY3 "HCD" give "TCD ASC ,HCD ASC ".
    ''' Columns added by name are String columns, so the sort is textual and "10" comes before "9".
    ''' </summary>
    Public Function SORT_TBL(テーブル As String, KEY1 As String, KEY2 As String, KEY3 As String, KEY4 As String, KEY5 As String, KEY6 As String) As Boolean

        Dim tCtl As Integer = 0
        Dim getValue As Object
        Dim i As Integer = 0
        Dim ii As Integer = 0
        Dim vSplit() As String = Nothing
        Dim RET_TABLE As New System.Data.DataTable("wTable")    '保険者選択のコピー用テーブルを作成
        Dim RET_ROW As System.Data.DataRow
        Dim vw As System.Data.DataView
        Dim keys As String
        Dim cnt As Integer

        SORT_TBL = False
        Try
            getValue = OBJ_SET(テーブル)

            'ワークのテーブル位置を求める
            For i = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(i, 0) = テーブル Then
                    tCtl = i
                    Exit For
                End If
            Next


            'テーブルの項目名を分解
            vSplit = Split(FDWFLD(tCtl, 1), ",")
            For i = 0 To vSplit.GetLength(0) - 1
                vSplit(i) = vSplit(i).Replace("""", "")
                RET_TABLE.Columns.Add(vSplit(i))
            Next

            'temp を作る
            For i = 0 To getValue.GetLength(1) - 1
                RET_ROW = RET_TABLE.NewRow
                For ii = 0 To vSplit.Length - 1
                    ' Field ii of record i goes into the column named by the ii-th list entry, so
                    ' list order must match the array's first dimension.
                    RET_ROW(vSplit(ii)) = getValue(ii, i)
                Next
                RET_TABLE.Rows.Add(RET_ROW)
            Next

            RET_TABLE.AcceptChanges()

            vw = New DataView(RET_TABLE)

            keys = ""
            If KEY1 <> "" Then keys = keys & KEY1 & " ASC "
            If KEY2 <> "" Then keys = keys & "," & KEY2 & " ASC "
            If KEY3 <> "" Then keys = keys & "," & KEY3 & " ASC "
            If KEY4 <> "" Then keys = keys & "," & KEY4 & " ASC "
            If KEY5 <> "" Then keys = keys & "," & KEY5 & " ASC "
            If KEY6 <> "" Then keys = keys & "," & KEY6 & " ASC "

            vw.Sort = keys

            cnt = 0
            ' Record cnt of the array is overwritten with the cnt-th sorted row, and DBNull
            ' becomes "".
            For Each drv As DataRowView In vw
                For ii = 0 To vSplit.Length - 1
                    If Not IsDBNull(drv(vSplit(ii))) Then
                        getValue(ii, cnt) = drv(vSplit(ii))
                    Else
                        getValue(ii, cnt) = ""
                    End If
                Next
                cnt += 1
            Next

            vw = Nothing

            SORT_TBL = True
            Exit Function

        Catch ex As Exception
            Throw New Exception("SORT_TBL " & ex.Message, ex)
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Clears only the in-memory HJERRW; no table is touched, and the result is always True.
    ''' </summary>
    Public Function ワーク削除() As Boolean
        'テーブル削除
        HJERRW = Nothing
        ワーク削除 = True
    End Function

    ''' <summary>
    ''' Clears SEL on every row of 保険者マスタ and returns True only when ExecuteSql5 returns a positive
    ''' value.
    ''' </summary>
    Public Function 選択解除() As Boolean
        Dim SQLtxt As String = ""
        Dim RTN_INT As Long

        選択解除 = False

        Try

            '20211102 保険者選択をマスタにした ------------------------------------ST
            SQLtxt = ""
            SQLtxt += "UPDATE 保険者マスタ"
            SQLtxt += " SET SEL = 0"
            RTN_INT = dbj.ExecuteSql5(SQLtxt)
            If RTN_INT > 0 Then
                選択解除 = True
            End If
            '20211102 保険者選択をマスタにした ------------------------------------ED
            Exit Function


        Catch ex As Exception
            Throw New Exception("選択解除エラー " & ex.Message, ex)
        End Try


    End Function

    ''' <summary>
    ''' Reallocates 保険者マスタ on every call, so earlier contents are dropped, and uses each row's HCD
    ''' as the second index, so HCD must lie in 0 to 1000. TCD is padded to two digits and HCD to
    ''' three (5 becomes "05", 7 becomes "007"). Slots 2, 3, 5 and 12 to 14 are 0, slots 8 to 10 are
    ''' "", and slots 15 and 16 stay Nothing when OLDHCD or NEWHCD is null.
    ''' </summary>
    Public Function 保険者マスタ_READ() As Boolean
        Dim SQLtxt As String = ""
        Dim HAFR As OdbcDataReader = Nothing
        ReDim 保険者マスタ(20, 1000)
        Dim wHCD As Integer = 0

        保険者マスタ_READ = False

        Try
            SQLtxt = "SELECT * FROM 保険者マスタ"
            HAFR = dbj.ExecuteSql2(SQLtxt)

            If HAFR.HasRows = True Then
                Do Until HAFR.Read = False
                    wHCD = HAFR("HCD")
                    保険者マスタ(0, wHCD) = Decimal.Parse(HAFR("TCD")).ToString("00")
                    保険者マスタ(1, wHCD) = Decimal.Parse(HAFR("HCD")).ToString("000")
                    保険者マスタ(2, wHCD) = 0
                    保険者マスタ(3, wHCD) = 0
                    保険者マスタ(4, wHCD) = HAFR("DIV")
                    保険者マスタ(5, wHCD) = 0
                    保険者マスタ(6, wHCD) = HAFR("TNM")
                    保険者マスタ(7, wHCD) = HAFR("HNM")
                    保険者マスタ(8, wHCD) = ""
                    保険者マスタ(9, wHCD) = ""
                    保険者マスタ(10, wHCD) = ""
                    保険者マスタ(11, wHCD) = HAFR("SEL")
                    保険者マスタ(12, wHCD) = 0
                    保険者マスタ(13, wHCD) = 0
                    保険者マスタ(14, wHCD) = 0
                    If Not IsDBNull(HAFR("OLDHCD")) Then 保険者マスタ(15, wHCD) = HAFR("OLDHCD")
                    If Not IsDBNull(HAFR("NEWHCD")) Then 保険者マスタ(16, wHCD) = HAFR("NEWHCD")
                Loop
            End If

            保険者マスタ_READ = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("保険者マスタ取得エラー " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and error paths.
            If HAFR IsNot Nothing Then HAFR.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' gBack selects which connection class dbj gets; ConFlg is set only after Connect succeeds.
    ''' </summary>
    Public Function Open() As Boolean

        If gBack Then
            dbj = New OdbcDbIf2()    'OdbcDbIf2クラスのインスタンス化
        Else
            dbj = New OdbcDbIf()    'OdbcDbIfクラスのインスタンス化
        End If


        Open = False
        Try
            dbj.Connect()
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same as Open() but connects to the given DSN.
    ''' </summary>
    Public Function Open(ByVal pDsn As String) As Boolean

        If gBack Then
            dbj = New OdbcDbIf2()    'OdbcDbIf2クラスのインスタンス化
        Else
            dbj = New OdbcDbIf()    'OdbcDbIfクラスのインスタンス化
        End If

        Open = False
        Try
            dbj.Connect(pDsn)
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
    End Function

    Public Function Close() As Boolean

        Close = False

        Try
            dbj.Disconnect()

            ' dbj is disposed only when gBack is False; with gBack True it is only disconnected.
            If gBack = False Then
                dbj.Dispose()
            End If

            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Deletes HJERR rows whose TCD and HCD match a row of 保険者選択 with SEL = 0, using the DELETE ...
    ''' USING join form.
    ''' </summary>
    Public Function HJERR削() As Boolean
        Dim flg As Boolean = False
        Dim SQLtxt As String = " Delete From HJERR as tb1 "
        SQLtxt &= "  Using 保険者選択 as tb2 "
        SQLtxt &= " Where tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        SQLtxt &= "  and  tb2.SEL = 0"


        Try

            dbj.ExecuteSql(SQLtxt)

            flg = True
            Return flg
        Catch ex As Exception
            Throw New Exception("HJERR削 " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Empties HJERR entirely, resets OUTCNT to -1 and clears HJERRW; HJERRW削2 does only the
    ''' in-memory part.
    ''' </summary>
    Public Function HJERRW削() As Boolean
        Dim flg As Boolean = False
        Try
            OUTCNT = -1
            Dim SQLtxt As String = " Delete From HJERR "
            dbj.ExecuteSql(SQLtxt)
            HJERRW = Nothing
            flg = True
            Return flg
        Catch ex As Exception
            Throw New Exception("HJERRW削 " & ex.Message, ex)
        Finally

        End Try

    End Function

    Public Function HJERRW削2() As Boolean
        Dim flg As Boolean = False
        Try
            OUTCNT = -1
            HJERRW = Nothing
            flg = True
            Return flg
        Catch ex As Exception
            Throw New Exception("HJERRW削2 " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Removes HJERR rows with an empty ERRCD, which HJERR作 writes when a code is not found in
    ''' errmast.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        Dim flg As Boolean
        Dim SQLtxt As String
        flg = False
        Try
            SQLtxt = " Delete From HJERR as tb1 "
            SQLtxt &= " where tb1.ERRCD = ''  "
            dbj.ExecuteSql(SQLtxt)

            flg = True
            Return flg
        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Each record i of HJERRW is expected to hold NENDO, TUKI, TCD, HCD, KBN and 様式 in slots 0 to
    ''' 5 and up to 80 error codes in slots 6 to 85. 左辺, 右辺 and 正誤 for code j are at 85+j, 165+j and
    ''' 245+j, so for j = 3 the code is at 8 and its values at 88, 168 and 248. Each non-empty code
    ''' becomes one HJERR row.
    ''' </summary>
    Public Function HJERR作(CNT As Integer) As Boolean
        Dim HAFR As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        HJERR作 = False
        Try
            ' The error master is loaded only on the first successful call for this instance, so
            ' a later change to gﾈﾝﾄﾞ does not reload it.
            If INIT_FLG = False Then
                ' errmast outlives the call, so columns are added once and only its rows are
                ' cleared before reloading.
                If errmast.Columns.Count = 0 Then
                    errmast.Columns.Add("年度", GetType(System.DateTime))
                    errmast.Columns.Add("errcd", GetType(String))
                    errmast.Columns.Add("level", GetType(Integer))
                    errmast.Columns.Add("対象項目", GetType(String))
                    errmast.Columns.Add("ﾁｪｯｸ内容", GetType(String))
                End If
                errmast.Rows.Clear()
                Dim dr As System.Data.DataRow
                SQLtxt = ""
                SQLtxt &= "SELECT * FROM HJERRMST"
                ' NENDO is matched as yyyy/MM/dd text, and only codes beginning with EJ are
                ' loaded.
                SQLtxt &= " WHERE NENDO = '" & gﾈﾝﾄﾞ.ToString("yyyy/MM/dd") & "'"
                SQLtxt &= "   AND ERRCD LIKE 'EJ%'"
                HAFR = dbj.ExecuteSql2(SQLtxt)

                If HAFR.HasRows = True Then
                    Do Until HAFR.Read = False
                        dr = errmast.NewRow()
                        dr("年度") = HAFR("nendo")
                        dr("errcd") = HAFR("errcd")
                        dr("level") = HAFR("level")
                        dr("対象項目") = HAFR("対象項目")
                        dr("ﾁｪｯｸ内容") = HAFR("ﾁｪｯｸ内容")
                        errmast.Rows.Add(dr)
                    Loop
                End If
                errmast.AcceptChanges()
                HAFR.Dispose()
                HAFR = Nothing
                INIT_FLG = True
            End If

            If HJERRW Is Nothing Then
                Return False
            End If

            ' An empty first cell means there are no records to write, and the result is False.
            If HJERRW(0, 0) Is Nothing Then
                Return False
            End If

            For i As Integer = 0 To HJERRW.GetLength(1) - 1
                For j As Integer = 1 To 80

                    '中味があるか
                    If HJERRW(5 + j, i) IsNot Nothing AndAlso HJERRW(5 + j, i) <> "" Then

                        ' Single quotes are doubled because the code is embedded in a DataTable
                        ' filter expression.
                        Dim ar = errmast.Select("errcd='" & Replace(HJERRW(5 + j, i), "'", "''") & "'")
                        Dim 年度 As String
                        Dim errcd As String
                        Dim level As String
                        Dim 対象項目 As String
                        Dim ﾁｪｯｸ内容 As String
                        年度 = ""
                        errcd = ""
                        level = ""
                        対象項目 = ""
                        ﾁｪｯｸ内容 = ""
                        ' When the code is not in errmast, errcd, 対象項目 and ﾁｪｯｸ内容 stay "", so the
                        ' row is inserted with an empty ERRCD.
                        If ar IsNot Nothing Then
                            If ar.Length > 0 Then
                                年度 = ar(0)("年度")
                                errcd = ar(0)("errcd")
                                level = ar(0)("level")
                                対象項目 = ar(0)("対象項目")
                                ﾁｪｯｸ内容 = ar(0)("ﾁｪｯｸ内容")
                            End If
                        End If
                        SQLtxt = ""
                        SQLtxt &= "INSERT INTO HJERR("
                        SQLtxt &= "NENDO"
                        SQLtxt &= ",TUKI"
                        SQLtxt &= ",TCD"
                        SQLtxt &= ",HCD"
                        SQLtxt &= ",KBN"
                        SQLtxt &= ",様式"
                        SQLtxt &= ",ERRCD"
                        SQLtxt &= ",対象項目"
                        SQLtxt &= ",ﾁｪｯｸ内容"
                        SQLtxt &= ",左辺"
                        SQLtxt &= ",右辺"
                        SQLtxt &= ",正誤"
                        SQLtxt &= ") VALUES ("
                        SQLtxt &= "'" & Replace(HJERRW(0, i), "'", "''") & "'"
                        ' An empty TUKI is written as NULL instead of an empty string.
                        If HJERRW(1, i) <> "" Then SQLtxt &= ",'" & Replace(HJERRW(1, i), "'", "''") & "'" Else SQLtxt &= ",NULL"

                        ' TCD, HCD and KBN are written unquoted as numbers; an empty or
                        ' non-numeric value throws and ends the whole call with "HJERR作".
                        SQLtxt &= "," & ToSqlNumber(HJERRW(2, i))
                        SQLtxt &= "," & ToSqlNumber(HJERRW(3, i))
                        SQLtxt &= "," & ToSqlNumber(HJERRW(4, i))
                        SQLtxt &= ",'" & Replace(HJERRW(5, i), "'", "''") & "'"
                        SQLtxt &= ",'" & Replace(errcd, "'", "''") & "'"
                        SQLtxt &= ",'" & Replace(対象項目, "'", "''") & "'"
                        SQLtxt &= ",'" & Replace(ﾁｪｯｸ内容, "'", "''") & "'"
                        SQLtxt &= ",'" & Replace(HJERRW(5 + 80 + j, i), "'", "''") & "'"
                        SQLtxt &= ",'" & Replace(HJERRW(5 + 80 + 80 + j, i), "'", "''") & "'"
                        SQLtxt &= ",'" & Replace(HJERRW(5 + 80 + 80 + 80 + j, i), "'", "''") & "'"
                        SQLtxt &= ")"
                        ' The INSERT runs through ExecuteSql2, and the returned reader is disposed
                        ' at once.
                        Using insRd As OdbcDataReader = dbj.ExecuteSql2(SQLtxt)
                        End Using

                    End If


                Next

            Next


            HJERR作 = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("HJERR作 " & ex.Message, ex)
        Finally
            If HAFR IsNot Nothing Then HAFR.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Parses with Float style in the invariant culture and writes back without culture separators,
    ''' so "007" becomes "7" and "1e3" becomes "1000".
    ''' </summary>
    Private Function ToSqlNumber(値 As String) As String
        Return Decimal.Parse(値, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
