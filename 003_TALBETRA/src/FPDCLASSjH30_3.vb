' Answers lookups against two kinds of data: database tables queried over ODBC through dbj, and
' in-memory work tables, which are two-dimensional arrays from OBJ_SET indexed as (field position,
' record). Field positions come from FDWFLD: the row whose column 0 equals the table name holds a
' comma-separated, quoted field list in column 1 and a parallel count list in column 3. Condition
' strings such as "TCD='01' AND SEL=1" are split into name/value pairs, mapped to field positions
' through that list, and compared against each record. SORT_TBL reorders a work table's records in
' place, and 保険者マスタ_READ fills the 保険者マスタ array from the database, keyed by HCD.
Partial Public Class FPDCLASSjH30

    'FDWFLD(,)
    '      0    ,1  ,  2      ,  3
    '      ﾃｰﾌﾞﾙ ,ﾌｨｰﾙﾄﾞ項目,ﾌｨｰﾙﾄﾞ数,束の時フィールド数

    Private Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        ' Builds "SELECT pItem FROM pTable Where pItem= pData", optionally ANDed with pCond; pKbn
        ' = 1 returns True when a row exists, and any other pKbn inverts the answer, so pKbn = 0
        ' with no rows gives True.
        Dim EXIST_FLAG As Boolean = False
        Dim fcmdw As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        ' pData is appended unquoted, so pItem must be numeric; pItem "HCD", pData 12 and pCond
        ' "SEL = 1" give "SELECT HCD FROM T Where HCD= 12 AND SEL = 1;".
        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData
        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql + ";"

        Try

            fcmdw = dbj.ExecuteSql2(sql)
            ' Only HasRows decides the result; Read advances to the first row but its value is
            ' never used.
            If fcmdw.HasRows Then
                fcmdw.Read()
                If pKbn = 1 Then
                    EXIST_FLAG = True
                Else
                    EXIST_FLAG = False
                End If
            Else
                If pKbn = 1 Then
                    EXIST_FLAG = False
                Else
                    EXIST_FLAG = True
                End If
            End If

        Catch ex As Exception
            ' The "Exist2" tag tells this overload apart from the Decimal one in messages, and the
            ' original error is kept as the inner exception.
            Throw New Exception("Exist2 " & ex.Message, ex)
        Finally
            ' fcmdw stays Nothing when ExecuteSql2 throws, so this check lets the Finally run
            ' safely on both paths.
            If Not fcmdw Is Nothing Then
                fcmdw.Dispose()
            End If
        End Try

        Return EXIST_FLAG

    End Function

    ''' <summary>
    ''' Same query and pKbn logic as the Long overload, for Decimal keys; errors are tagged
    ''' "Exist3".
    ''' </summary>
    Private Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim EXIST_FLAG As Boolean = False

        Dim fcmdw As Odbc.OdbcDataReader = Nothing

        Dim sql As String = ""

        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData
        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql + ";"

        Try

            fcmdw = dbj.ExecuteSql2(sql)
            If fcmdw.HasRows Then
                fcmdw.Read()
                If pKbn = 1 Then
                    EXIST_FLAG = True
                Else
                    EXIST_FLAG = False
                End If
            Else
                If pKbn = 1 Then
                    EXIST_FLAG = False
                Else
                    EXIST_FLAG = True
                End If
            End If

        Catch ex As Exception
            Throw New Exception("Exist3 " & ex.Message, ex)
        Finally
            If Not fcmdw Is Nothing Then
                fcmdw.Dispose()
            End If
        End Try

        Return EXIST_FLAG

    End Function


    ''' <summary>
    ''' Returns True when some record of the work table has field 項目 equal to 値 and also matches
    ''' every name=value pair in 条件; any parse or index error is rethrown tagged "ワーク有".
    ''' </summary>
    Public Function ワーク有(ByVal 値 As String, ByVal テーブル As String, ByVal 項目 As String, Optional ByVal 条件 As String = "") As Boolean

        ワーク有 = False

        Dim x As Integer = 0
        Dim Y As Integer = 0
        Dim z As Integer = 0

        Dim COND_BUF() As String = Nothing
        Dim buffer() As String = Nothing
        Dim cnt As Integer = 0
        Dim W_ROW As Integer = 0
        Dim COND_DATA(10, 3) As String

        Dim WK_TBL As Object
        Dim FLD_BUF() As String = Nothing
        Dim CMM_CNT As Integer = 0

        Dim CHK_OK As Boolean = False
        Dim WK_Str As String = 条件

        ' Only the spellings "and" and "And" are raised to "AND", so that Split on "AND" separates
        ' the pairs.
        WK_Str = WK_Str.Replace("and", "AND")
        WK_Str = WK_Str.Replace("And", "AND")

        Try

            ' Row 0 holds the main key pair, condition pairs fill rows 1 onward, and cnt counts
            ' the filled rows; 項目 "HCD", 値 "5", 条件 "TCD='01' and SEL=1" give ("HCD","5"),
            ' ("TCD","01"), ("SEL","1") and cnt = 3, with at most ten condition pairs fitting.
            COND_DATA(0, 0) = 項目
            COND_DATA(0, 1) = 値
            cnt = 1
            If 条件 <> "" Then
                COND_BUF = Split(WK_Str, "AND")

                For x = 0 To COND_BUF.Length - 1
                    buffer = Split(COND_BUF(x), "=")
                    ' Double and single quotes are stripped and spaces trimmed, so a quoted
                    ' SQL-style value compares equal to the raw string stored in the array; a part
                    ' without "=" makes buffer(1) throw.
                    COND_DATA(x + 1, 0) = buffer(0).Replace("""", "").Replace("'", "").Trim
                    COND_DATA(x + 1, 1) = buffer(1).Replace("""", "").Replace("'", "").Trim
                    If COND_DATA(x + 1, 0) = "HCD" Then
                        Dim hokensya As Integer = Val(COND_DATA(x + 1, 1))
                    End If

                    cnt = cnt + 1

                Next x
            End If

            'まずは指定されたテーブルのフィールドかどうか？
            For x = 0 To FDWFLD.GetLength(0) - 1 Step 1
                ' If no FDWFLD row names the table, W_ROW stays 0 and row 0's field list is used.
                If FDWFLD(x, 0) = テーブル Then
                    W_ROW = x
                    Exit For
                End If
            Next x

            ' The index of each name in FLD_BUF is the first subscript of the work array.
            FLD_BUF = Split(FDWFLD(W_ROW, 1), ",")
            ' COND_BUFのコード数分ぶん回す
            For y = 0 To COND_DATA.GetLength(0) - 1 Step 1

                ' The first empty name marks the end of the filled condition rows.
                If COND_DATA(y, 0) = "" Then Exit For

                '次はフィールドのコード数分ぶん回す
                For x = 0 To FLD_BUF.Length - 1 Step 1
                    FLD_BUF(x) = FLD_BUF(x).Replace("""", "")
                    If COND_DATA(y, 0) = FLD_BUF(x) Then
                        ' Column 2 keeps the field position as a string and is used as the first
                        ' array subscript below.
                        COND_DATA(y, 2) = CStr(x)
                        Exit For
                    End If
                Next x

            Next y
            ' OBJ_SET returns the work array for the table name, and it is accessed late-bound
            ' through Object.
            WK_TBL = OBJ_SET(テーブル)
            'COND_DATA(0, 0) 個数分チェックを行う
            '（そうしないと項目名が'HCD','HCDD'の場合'HCDD'=1でもDATA=1になってしまう）

            For x = 0 To WK_TBL.GetLength(1) - 1 Step 1

                ' Other pairs are tested only on records whose main key matches; with cnt = 3, a
                ' record matching HCD and TCD but not SEL reaches CMM_CNT = 2 and is skipped.
                If WK_TBL(COND_DATA(0, 2), x) = COND_DATA(0, 1) Then
                    CMM_CNT = 1
                    For y = 1 To cnt - 1 Step 1
                        If WK_TBL(COND_DATA(y, 2), x) = COND_DATA(y, 1) Then
                            CMM_CNT = CMM_CNT + 1
                        End If
                    Next y
                    ' The first record matching all pairs ends the search.
                    If CMM_CNT = cnt Then
                        CHK_OK = True
                        Exit For
                    End If
                End If

            Next x
            ワーク有 = CHK_OK
        Catch ex As Exception
            Throw New Exception("ワーク有 " & ex.Message, ex)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns FLD_CNT consecutive values, starting at field 項目, from the first record at or after
    ''' ST_POS that matches every pair in 条件; here the pairs start at row 0, and 条件 is not
    ''' case-normalized, so only uppercase "AND" separates them.
    ''' </summary>
    Private Function ワーク参照1(ByVal テーブル As String, ByVal 項目 As String, ByVal 条件 As String, ByVal ST_POS As Integer) As String()

        Dim x As Integer = 0
        Dim Y As Integer = 0
        Dim z As Integer = 0

        Dim COND_BUF() As String = Nothing
        Dim buffer() As String = Nothing
        Dim cnt As Integer = 0
        Dim W_ROW As Integer = 0
        Dim COND_DATA(10, 3) As String

        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim WK_TBL As Object
        Dim FLD_STR As String = ""      ' 参照するデータ項目（フィールド）名
        Dim FLD_BUF() As String = Nothing

        Dim CMM_CNT As Integer = 0
        Dim FLD_CNT As Integer = 0
        Dim ST As Integer = 0

        Dim ARY_CNT As Integer = 0

        Dim FLD_ARY() As String = Nothing
        ARY_CNT = -1

        ReDim FLD_ARY(0)

        Try

            cnt = 0
            ' Each part must contain "=", otherwise COND_BUF(1) throws and the error is rethrown
            ' tagged "ワーク参照1".
            buffer = Split(条件, "AND")
            For x = 0 To buffer.Length - 1 Step 1
                COND_BUF = Split(buffer(x), "=")
                COND_DATA(x, 0) = COND_BUF(0).Replace("""", "").Replace("'", "").Trim
                COND_DATA(x, 1) = COND_BUF(1).Replace("""", "").Replace("'", "").Trim
                cnt = cnt + 1
            Next x

            'まずは指定されたテーブルのフィールドかどうか？
            For x = 0 To FDWFLD.GetLength(0) - 1 Step 1
                If FDWFLD(x, 0) = テーブル Then
                    W_ROW = x
                    Exit For
                End If
            Next x

            FLD_BUF = Split(FDWFLD(W_ROW, 1), ",")

            ' COND_BUFのコード数分ぶん回す
            For y = 0 To COND_DATA.GetLength(0) - 1 Step 1

                FLD_BUF(x) = FLD_BUF(x).Replace("""", "")
                If COND_DATA(y, 0) = "" Then Exit For

                '次はフィールドのコード数分ぶん回す
                For x = 0 To FLD_BUF.Length - 1 Step 1
                    If COND_DATA(y, 0) = FLD_BUF(x) Then
                        COND_DATA(y, 2) = CStr(x)
                        Exit For
                    End If
                Next x

            Next y

            ' A "[]" placeholder names the first field of a group, so "AMT[]" is looked up as
            ' "AMT01".
            FLD_STR = 項目.Replace("[]", "01")
            For y = 0 To FLD_BUF.Length - 1 Step 1
                If FLD_STR = FLD_BUF(y) Then
                    ST = y
                    buffer = Nothing
                    ' Column 3 of FDWFLD is parallel to the field list, so the entry at the same
                    ' index gives the group length, for example "12" gives FLD_CNT = 12.
                    buffer = Split(FDWFLD(W_ROW, 3), ",")
                    buffer(y) = buffer(y).Replace("""", "")
                    FLD_CNT = Integer.Parse(buffer(y))
                    Exit For
                End If
            Next y

            ' When 項目 is not in the field list, FLD_CNT stays 0 and the result is a zero-length
            ' array.
            ReDim FLD_ARY(FLD_CNT - 1)

            WK_TBL = OBJ_SET(テーブル)

            ' ST_POS lets a caller resume the search from a given record index instead of record
            ' 0.
            For x = ST_POS To WK_TBL.GetLength(1) - 1 Step 1

                CMM_CNT = 0
                For y = 0 To cnt - 1 Step 1
                    If WK_TBL(COND_DATA(y, 2), x) = COND_DATA(y, 1) Then
                        CMM_CNT = CMM_CNT + 1
                    End If
                Next y

                If CMM_CNT = cnt Then
                    ARY_CNT = -1
                    ' With ST = 4 and FLD_CNT = 3, fields 4, 5 and 6 of the record are copied to
                    ' elements 0, 1 and 2.
                    For z = ST To ST + FLD_CNT - 1 Step 1
                        ARY_CNT = ARY_CNT + 1
                        FLD_ARY(ARY_CNT) = WK_TBL(z, x)
                    Next z

                    Return FLD_ARY
                End If
            Next x

            ' Reached when no record matches, so the array keeps FLD_CNT unset elements.
            Return FLD_ARY

        Catch ex As Exception
            Throw New Exception("ワーク参照1 " & ex.Message, ex)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same search as ワーク参照1, but returns the single value of field 項目 from the first matching
    ''' record at or after ST_POS, with no "[]" substitution, and an empty string when none matches.
    ''' </summary>
    Private Function ワーク参照2(ByVal テーブル As String, ByVal 項目 As String, ByVal 条件 As String, ByVal ST_POS As Integer) As String

        Dim x As Integer = 0
        Dim Y As Integer = 0
        Dim z As Integer = 0

        Dim COND_BUF() As String = Nothing
        Dim buffer() As String = Nothing
        Dim cnt As Integer = 0
        Dim W_ROW As Integer = 0
        Dim COND_DATA(10, 3) As String

        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim WK_TBL As Object
        Dim FLD_STR As String = ""

        Dim FLD_BUF() As String = Nothing
        Dim CMM_CNT As Integer = 0

        Dim ST As Integer = 0
        Dim TRG As String = ""

        Try

            cnt = 0
            buffer = Split(条件, "AND")
            For x = 0 To buffer.Length - 1 Step 1
                COND_BUF = Split(buffer(x), "=")
                COND_DATA(x, 0) = COND_BUF(0).Replace("""", "").Replace("'", "").Trim
                COND_DATA(x, 1) = COND_BUF(1).Replace("""", "").Replace("'", "").Trim
                cnt = cnt + 1
            Next x

            'まずは指定されたテーブルのフィールドかどうか？
            For x = 0 To FDWFLD.GetLength(0) - 1 Step 1
                If FDWFLD(x, 0) = テーブル Then
                    W_ROW = x
                    Exit For
                End If
            Next x

            FLD_BUF = Split(FDWFLD(W_ROW, 1), ",")

            ' COND_BUFのコード数分ぶん回す
            For y = 0 To COND_DATA.GetLength(0) - 1 Step 1

                FLD_BUF(x) = FLD_BUF(x).Replace("""", "")
                If COND_DATA(y, 0) = "" Then Exit For

                '次はフィールドのコード数分ぶん回す
                For x = 0 To FLD_BUF.Length - 1 Step 1
                    If COND_DATA(y, 0) = FLD_BUF(x) Then
                        COND_DATA(y, 2) = CStr(x)
                        Exit For
                    End If
                Next x

            Next y

            '次に返す項目がフィールド項目かどうか？
            FLD_STR = 項目
            For y = 0 To FLD_BUF.Length - 1 Step 1
                'フィールドにあった‼
                If FLD_STR = FLD_BUF(y) Then
                    ' If 項目 is not found, ST stays 0 and field 0 of the matching record is
                    ' returned.
                    ST = y
                    Exit For
                End If
            Next y

            WK_TBL = OBJ_SET(テーブル)

            For x = ST_POS To WK_TBL.GetLength(1) - 1 Step 1

                CMM_CNT = 0
                For y = 0 To cnt - 1 Step 1
                    If WK_TBL(COND_DATA(y, 2), x) = COND_DATA(y, 1) Then
                        CMM_CNT = CMM_CNT + 1
                    End If
                Next y

                If CMM_CNT = cnt Then
                    TRG = WK_TBL(ST, x)
                    Return TRG
                End If
            Next x

            Return TRG

        Catch ex As Exception
            Throw New Exception("ワーク参照2 " & ex.Message, ex)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Copies the work array into a DataTable whose columns are the FDWFLD field names, sorts it
    ''' through a DataView ascending by up to six keys, and writes the rows back into the same array
    ''' in sorted order; it returns True on success and rethrows errors tagged "SORT_TBL".
    ''' </summary>
    Function SORT_TBL(ByVal テーブル As String, ByVal KEY1 As String, ByVal KEY2 As String, ByVal KEY3 As String, ByVal KEY4 As String, ByVal KEY5 As String, ByVal KEY6 As String) As Boolean

        Dim i As Integer = 0
        Dim WK_OBJ As Object
        Dim WK_INT As Integer = 0
        Dim Items() As String = Nothing
        Dim WK_TBL As New DataTable("wTable")
        Dim rowIndx As Integer = 0
        Dim row As DataRow
        Dim REC_CNT As Integer = 0

        SORT_TBL = False

        Try

            WK_OBJ = OBJ_SET(テーブル)

            'ARRAYからデータテーブルにセット
            '①テーブルのフィールドの名を取得
            'まずはテーブルのフィールドの名を取得

            For x As Integer = 0 To FDWFLD.GetLength(0) - 1 Step 1
                If FDWFLD(x, 0) = テーブル Then
                    WK_INT = x
                    Exit For
                End If
            Next x

            ' When the table is not in FDWFLD, WK_INT stays 0 and row 0's field list is used.
            Items = Split(FDWFLD(WK_INT, 1), ",")

            For y As Integer = 0 To Items.GetLength(0) - 1
                Items(y) = Items(y).Replace("""", "")
                ' 項目名を取得し、カラムに追加
                WK_TBL.Columns.Add(Items(y))
            Next y

            ''②レコード数分Loop
            For i = 0 To WK_OBJ.getlength(1) - 1
                ' 新しい行を定義
                row = WK_TBL.NewRow()

                '列数分をデータセット
                For rowIndx = 0 To Items.Length - 1
                    ' Columns added by name alone are String columns, so the sort is textual: "10"
                    ' comes before "9".
                    row(Items(rowIndx)) = WK_OBJ(rowIndx, i)
                Next rowIndx

                ' 行をテーブルに追加
                WK_TBL.Rows.Add(row)

                '次のレコードへ
            Next i

            WK_TBL.AcceptChanges()

            Dim dv As New DataView(WK_TBL)

            Dim sortExpressinon As String = ""

            '順にデータをセット
            If KEY1 <> "" Then
                ' Each later key is prefixed with a comma, so the expression is well formed only
                ' when keys are filled from KEY1 without gaps.
                sortExpressinon = sortExpressinon + KEY1 + " ASC "
            End If

            If KEY2 <> "" Then
                sortExpressinon = sortExpressinon + "," + KEY2 + " ASC "
            End If

            If KEY3 <> "" Then
                sortExpressinon = sortExpressinon + "," + KEY3 + " ASC "
            End If

            If KEY4 <> "" Then
                sortExpressinon = sortExpressinon + "," + KEY4 + " ASC "
            End If

            If KEY5 <> "" Then
                sortExpressinon = sortExpressinon + "," + KEY5 + " ASC "
            End If

            If KEY6 <> "" Then
                sortExpressinon = sortExpressinon + "," + KEY6 + " ASC "
            End If

            ' An empty expression leaves the view in insertion order, so records are written back
            ' in their original order.
            dv.Sort = sortExpressinon

            REC_CNT = 0
            For Each rowView As DataRowView In dv

                For rowIndx = 0 To Items.Length - 1

                    If Not IsDBNull(rowView(Items(rowIndx))) Then

                        ' REC_CNT walks records 0 to n-1 in view order, overwriting the source
                        ' array; the row count never changes, so every slot is rewritten.
                        WK_OBJ(rowIndx, REC_CNT) = rowView(Items(rowIndx))

                    Else

                        ' DBNull values come back as empty strings rather than as their original
                        ' contents.
                        WK_OBJ(rowIndx, REC_CNT) = ""

                    End If

                Next rowIndx

                REC_CNT = REC_CNT + 1

            Next
            '' Free resources(dataView) held by viewing the data source.
            dv = Nothing

            SORT_TBL = True

        Catch ex As Exception
            Throw New Exception("SORT_TBL " & ex.Message, ex)
        Finally

        End Try

    End Function


    ''' <summary>
    ''' Drops the references to the listed work arrays by setting them to Nothing, and always
    ''' returns True.
    ''' </summary>
    Public Function ワーク削除() As Boolean

        JISK04W1 = Nothing
        JISK04BW1 = Nothing
        JISK042W1 = Nothing
        JISK042BW1 = Nothing
        JISY01W1 = Nothing
        JISY05W1 = Nothing
        JISY05W2 = Nothing
        JISY05W3 = Nothing
        JISY05W4 = Nothing
        JISYFDW2 = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Sets SEL to 0 on every row of 保険者マスタ; it returns True only when ExecuteSql5 reports at least
    ''' one affected row, so an empty table gives False.
    ''' </summary>
    Public Function 選択解除() As Boolean

        Dim cmdSQL As String = ""
        Dim ROtest As Long = 0

        選択解除 = False

        Try

            cmdSQL = ""
            cmdSQL = cmdSQL + "UPDATE 保険者マスタ"
            cmdSQL = cmdSQL + " SET SEL = 0"
            ROtest = dbj.ExecuteSql5(cmdSQL)
            'ROtest ：ステートメントにより影響を受ける行の数
            If ROtest > 0 Then
                選択解除 = True
            End If

        Catch ex As Exception
            Throw New Exception("選択解除エラー " & ex.Message, ex)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Reloads the whole 保険者マスタ table into the array indexed (field, HCD); the ReDim discards
    ''' earlier contents, and HCD values above 1000 throw and are rethrown tagged "保険者マスタ取得エラー".
    ''' </summary>
    Public Function 保険者マスタ_READ() As Boolean

        Dim tbl_name As String = ""
        Dim sqldr As Odbc.OdbcDataReader = Nothing
        Dim HCD As Integer = 0
        Dim RSLT As Boolean = False
        Dim i As Integer = 0

        ReDim 保険者マスタ(20, 1000)

        保険者マスタ_READ = False

        Try

            tbl_name = "SELECT * FROM 保険者マスタ"
            sqldr = dbj.ExecuteSql2(tbl_name)

            If sqldr.HasRows Then

                While (sqldr.Read())

                    ' HCD is both the key and the record slot, so a duplicate HCD overwrites the
                    ' earlier row, and HCD values never read leave their slot as Nothing.
                    HCD = CInt(sqldr("HCD"))

                    保険者マスタ(0, HCD) = Decimal.Parse(sqldr("TCD")).ToString("00")
                    保険者マスタ(1, HCD) = Decimal.Parse(sqldr("HCD")).ToString("000")
                    保険者マスタ(2, HCD) = 0
                    保険者マスタ(3, HCD) = 0
                    保険者マスタ(4, HCD) = sqldr("DIV")
                    保険者マスタ(5, HCD) = 0
                    保険者マスタ(6, HCD) = sqldr("TNM")
                    保険者マスタ(7, HCD) = sqldr("HNM")

                    保険者マスタ(8, HCD) = ""
                    保険者マスタ(9, HCD) = ""
                    保険者マスタ(10, HCD) = ""

                    保険者マスタ(11, HCD) = sqldr("SEL")

                    保険者マスタ(12, HCD) = 0
                    保険者マスタ(13, HCD) = 0
                    保険者マスタ(14, HCD) = 0

                    ' A null OLDHCD or NEWHCD leaves slots 15 and 16 as Nothing, while the other
                    ' fields are set on every row; for example TCD 3 becomes "03" and HCD 7
                    ' becomes "007".
                    If Not (IsDBNull(sqldr("OLDHCD"))) Then
                        保険者マスタ(15, HCD) = sqldr("OLDHCD")
                    End If

                    If Not (IsDBNull(sqldr("NEWHCD"))) Then
                        保険者マスタ(16, HCD) = sqldr("NEWHCD")
                    End If


                End While

            End If

            保険者マスタ_READ = True

        Catch ex As Exception
            Throw New Exception("保険者マスタ取得エラー " & ex.Message, ex)
        Finally
            ' The reader is disposed whether or not the read succeeded.
            If Not sqldr Is Nothing Then
                sqldr.Dispose()
            End If

        End Try

    End Function

End Class
