' Reads and reorders in-memory work tables. Each table is a two-dimensional array with fields
' along the first index and records along the second, and its column names are listed in FDWFLD.
' WORK_SET fills FDWFLD and then loads the insurer master and FILENAME tables from the database
' through dbj, so it must run before ワーク参照2 or SORT_TBL map any name to a column. ワーク参照2 returns a
' field from the first record that meets an AND-joined equality condition, optionally cut by a
' SubString(start,length) call that GetFunction isolates. SORT_TBL sorts a table on up to six keys
' and writes it back in place.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsCsvB2

    ''' <summary>
    ''' ワーク参照2
    ''' </summary>
    ''' <param name="テーブル">参照テーブル</param>
    ''' <param name="項目">項目名(%%複数の場合は&で繋ぐ)</param>
    ''' <param name="条件">条件（Field2=１ AND Field3=2 みたいな感じ）</param>
    ''' <param name="ST_POS">ワークの中で一致してなくても大丈夫なら1を入れる</param>
    ''' <returns>項目のデータ</returns>
    ''' <remarks></remarks>
    Private Function ワーク参照2(ByVal テーブル As String,
                            ByVal 項目 As String,
                            ByVal 条件 As String,
                            ByVal ST_POS As Integer) As String
        Dim WORKA() As String = Nothing
        Dim WORKB() As String = Nothing
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim J_CNT As Integer = 0
        Dim TBL_CNT As Integer = 0
        ' Holds up to 11 conditions (indices 0 to 10): column 0 is the field name, 1 the expected
        ' value and 2 the field's column index in the table; column 3 is not written here.
        Dim 条件テーブル(10, 3) As String
        Dim 対象テーブル As Object
        Dim ワーク As String = ""
        Dim 項目位置 As Integer = 0
        Dim WFELD() As String = Nothing
        Dim 条件合致 As Integer = 0
        Dim 戻り値 As String = ""
        Try

            'UPGRADE_WARNING: オブジェクト FDWFLD() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            If 項目.IndexOf("&") >= 0 Then
                ' Each part joined by "&" is looked up on its own, starting at the same record,
                ' and the results are concatenated. A part with no match adds an empty string.
                Dim br項目() As String = Split(項目, "&")
                For i1 As Integer = 0 To br項目.Length - 1
                    戻り値 &= ワーク参照2(テーブル, br項目(i1), 条件, ST_POS)
                Next
                Return 戻り値
            End If

            ' The condition is split on the literal, case-sensitive text "AND", then each piece on
            ' "=", with quotes stripped and spaces trimmed; e.g. "TCD='05' AND HCD=12" gives (TCD,
            ' 05) and (HCD, 12). A piece without "=" makes WORKB(1) raise an error, which is
            ' wrapped below.
            WORKA = Split(条件, "AND")

            For I = 0 To WORKA.Length - 1
                WORKB = Split(WORKA(I), "=")
                条件テーブル(I, 0) = WORKB(0).Replace(Chr(34), "").Replace("'", "").Trim
                条件テーブル(I, 1) = WORKB(1).Replace(Chr(34), "").Replace("'", "").Trim
                J_CNT += 1
            Next

            'UPGRADE_WARNING: オブジェクト FDWFLD() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            For I = 0 To FDWFLD.GetLength(0) - 1
                'UPGRADE_WARNING: オブジェクト FDWFLD(I, ) の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
                If FDWFLD(I, 0) = テーブル Then
                    ' If no FDWFLD entry carries this table name, TBL_CNT stays 0 and the FILENAME
                    ' layout in entry 0 is used.
                    TBL_CNT = I
                    Exit For
                End If
            Next

            'UPGRADE_WARNING: オブジェクト FDWFLD() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            WFELD = Split(CStr(FDWFLD(TBL_CNT, 1)), ",")
            ' Column names come from slot 1 of the table's FDWFLD entry, comma-split with double
            ' quotes removed; their order gives the first index into the table array.
            For I = 0 To WFELD.Length - 1
                WFELD(I) = WFELD(I).Replace(Chr(34), "")
            Next

            ' Maps each condition's field name to its column position, stopping at the first empty
            ' slot; a name not in the list leaves column 2 unset.
            For J = 0 To 条件テーブル.GetLength(0) - 1
                If 条件テーブル(J, 0) = "" Then Exit For
                For I = 0 To WFELD.Length - 1
                    If 条件テーブル(J, 0) = WFELD(I) Then
                        条件テーブル(J, 2) = I
                        Exit For
                    End If
                Next
            Next

            'UPGRADE_WARNING: オブジェクト OBJ_SET() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            ワーク = 項目
            Dim KANSU As String = ""
            ' An item such as "HNM.SubString(0,3)" has its call text cut out by GetFunction, and
            ' its dots removed, so that the bare name "HNM" can be matched against the column
            ' names.
            Dim POSI As Integer = ワーク.IndexOf("SubString")
            If POSI >= 0 Then
                KANSU = GetFunction(POSI, 項目)
                ワーク = ワーク.Replace(KANSU, "").Replace(".", "").Trim
            End If

            ' If the item name is not found, 項目位置 stays 0 and the first column is returned.
            For J = 0 To WFELD.Length - 1
                If ワーク = WFELD(J) Then
                    項目位置 = J
                    Exit For
                End If
            Next

            対象テーブル = OBJ_SET(テーブル)

            'UPGRADE_WARNING: オブジェクト 対象テーブル.GetLength の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            For I = ST_POS To 対象テーブル.GetLength(1) - 1
                条件合致 = 0
                ' The scan starts at record ST_POS, and a record counts as a match only when every
                ' one of the J_CNT conditions equals its value.
                For J = 0 To J_CNT - 1
                    'UPGRADE_WARNING: オブジェクト 対象テーブル(条件テーブル(J, 2), ) の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
                    If 対象テーブル(条件テーブル(J, 2), I) = 条件テーブル(J, 1) Then
                        条件合致 += 1
                    End If
                Next

                ' The first matching record wins: its field is read, sliced if a SubString call
                ' was given, and returned at once; e.g. SubString(0,3) on "ABCDEF" gives "ABC". If
                ' no record matches, the empty string set at the start is returned.
                If 条件合致 = J_CNT Then
                    'UPGRADE_WARNING: オブジェクト 対象テーブル() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
                    戻り値 = 対象テーブル(項目位置, I)

                    ' The two arguments go straight to String.Substring as start index and length,
                    ' so a value shorter than start plus length raises an error.
                    If KANSU <> "" Then
                        KANSU = KANSU.Replace("SubString(", "").Replace(")", "")
                        Dim br関数() As String = Split(KANSU, ",")
                        戻り値 = 戻り値.Substring(CInt(br関数(0)), CInt(br関数(1)))

                    End If
                    Return 戻り値
                End If
            Next I

            Return 戻り値

        Catch ex As Exception
            ' The error is rethrown with the method name prefixed and the original kept as the
            ' inner exception; the other methods here follow the same pattern.
            Throw New Exception("ワーク参照2 " & ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' テーブルをソートする
    ''' </summary>
    ''' <param name="テーブル">対象テーブル名</param>
    ''' <param name="KEY1">KEY１</param>
    ''' <param name="KEY2">KEY２</param>
    ''' <param name="KEY3">KEY３</param>
    ''' <param name="KEY4">KEY４</param>
    ''' <param name="KEY5">KEY５</param>
    ''' <param name="KEY6">KEY６</param>
    ''' <returns>True ソートOK False ソートNG</returns>
    ''' <remarks></remarks>
    Public Function SORT_TBL(ByVal テーブル As String,
                             ByVal KEY1 As String,
                             ByVal KEY2 As String,
                             ByVal KEY3 As String,
                             ByVal KEY4 As String,
                             ByVal KEY5 As String,
                             ByVal KEY6 As String) As Boolean
        Dim I As Integer = 0
        Dim TBL_CNT As Integer = 0
        Dim 対象テーブル As Object
        Dim 項目() As String = Nothing
        Dim WTBL As New DataTable("wTable")
        Dim WTROW As DataRow
        Dim WVIEW As DataView
        Dim SORT As String
        Dim W_CNT As Integer
        SORT_TBL = False

        Try

            'UPGRADE_WARNING: オブジェクト OBJ_SET() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            対象テーブル = OBJ_SET(テーブル)

            'UPGRADE_WARNING: オブジェクト FDWFLD() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            For I = 0 To FDWFLD.GetLength(0) - 1
                'UPGRADE_WARNING: オブジェクト FDWFLD(I, ) の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
                If FDWFLD(I, 0) = テーブル Then
                    ' This is the same name lookup as in ワーク参照2, and it also falls back to entry
                    ' 0.
                    TBL_CNT = I
                    Exit For
                End If
            Next

            'UPGRADE_WARNING: オブジェクト FDWFLD() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            項目 = Split(CStr(FDWFLD(TBL_CNT, 1)), ",")

            ' Columns added by name alone get the String type, so the view sorts keys as text:
            ' "10" comes before "9".
            For I = 0 To 項目.GetLength(0) - 1
                項目(I) = 項目(I).Replace(Chr(34), "")
                WTBL.Columns.Add(項目(I))
            Next

            'UPGRADE_WARNING: オブジェクト 対象テーブル.getlength の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
            For I = 0 To 対象テーブル.getlength(1) - 1
                ' Copies every record into a row, putting field W_CNT into the column at the same
                ' position.
                WTROW = WTBL.NewRow
                For W_CNT = 0 To 項目.Length - 1
                    'UPGRADE_WARNING: オブジェクト 対象テーブル() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
                    WTROW.Item(項目(W_CNT)) = 対象テーブル(W_CNT, I)
                Next W_CNT
                WTBL.Rows.Add(WTROW)
            Next

            WTBL.AcceptChanges()

            WVIEW = New DataView(WTBL)

            SORT = ""

            ' Builds the sort clause from the non-empty keys, each ascending; e.g. KEY1="TCD",
            ' KEY2="HCD" gives "TCD ASC ,HCD ASC ". Keys must be column names from FDWFLD or the
            ' DataView raises an error. With every key empty the clause is empty and the rows keep
            ' their order.
            If KEY1 <> "" Then
                SORT = SORT & KEY1 & " ASC "
            End If

            If KEY2 <> "" Then
                SORT = SORT & "," & KEY2 & " ASC "
            End If

            If KEY3 <> "" Then
                SORT = SORT & "," & KEY3 & " ASC "
            End If

            If KEY4 <> "" Then
                SORT = SORT & "," & KEY4 & " ASC "
            End If

            If KEY5 <> "" Then
                SORT = SORT & "," & KEY5 & " ASC "
            End If

            If KEY6 <> "" Then
                SORT = SORT & "," & KEY6 & " ASC "
            End If

            WVIEW.Sort = SORT
            W_CNT = 0

            ' Writes the sorted rows back into array positions 0, 1, 2 and so on, so the array
            ' keeps its size; DBNull values become empty strings.
            For Each w As DataRowView In WVIEW
                For I = 0 To 項目.Length - 1
                    If Not IsDBNull(w(項目(I))) Then
                        'UPGRADE_WARNING: オブジェクト 対象テーブル() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
                        対象テーブル(I, W_CNT) = w(項目(I))
                    Else
                        'UPGRADE_WARNING: オブジェクト 対象テーブル() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
                        対象テーブル(I, W_CNT) = ""
                    End If
                Next I
                W_CNT += 1
            Next

            WVIEW = Nothing

            ' The method either reaches this True or throws, so the False set at the start never
            ' reaches a caller.
            SORT_TBL = True
            Exit Function

        Catch ex As Exception
            Throw New Exception("SORT_TBL " & ex.Message, ex)
        Finally
        End Try
    End Function


    Public Function ワーク削除() As Boolean
        ' Erase sets FILENAME to Nothing; WORK_SET builds it again.
        Erase FILENAME

        ワーク削除 = True
    End Function

    Public Function 選択解除() As Boolean
        Dim sSQL As String = ""
        選択解除 = False
        Try
            sSQL = ""
            ' Clears SEL on every row of 保険者マスタ in the database, since there is no WHERE clause;
            ' the method returns True only when ExecuteSql5 returns a value above zero.
            sSQL &= "UPDATE 保険者マスタ"
            sSQL &= " SET SEL = 0"
            If dbj.ExecuteSql5(sSQL, -1) > 0 Then
                選択解除 = True
            End If

        Catch ex As Exception
            Throw New Exception("選択解除エラー " & ex.Message, ex)
        End Try
    End Function

    Public Function 保険者マスタ_READ() As Boolean
        ' ReDim discards the earlier contents and sizes the array at 21 fields by 1001 slots. Each
        ' record goes to the slot equal to its HCD, so HCD must lie in 0 to 1000 and a repeated
        ' HCD overwrites the earlier record. Slots with no record stay Nothing.
        ReDim 保険者マスタ(20, 1000)
        Dim sSQL As String = ""
        Dim DR As OdbcDataReader = Nothing
        Dim Index As Integer = 0

        保険者マスタ_READ = False

        Try
            sSQL = "SELECT * FROM 保険者マスタ"

            DR = dbj.ExecuteSql2(sSQL, -1)
            If DR.HasRows Then
                While DR.Read

                    ' Fields follow the column order of FDWFLD entry 1, and TCD and HCD are
                    ' zero-padded: TCD 5 becomes "05" and HCD 12 becomes "012". Positions with no
                    ' source column here get "0" or "".
                    Index = CType(DR("HCD"), Integer)
                    保険者マスタ(0, Index) = Decimal.Parse(DR("TCD")).ToString("00")
                    保険者マスタ(1, Index) = Decimal.Parse(DR("HCD")).ToString("000")
                    保険者マスタ(2, Index) = CStr(0)
                    保険者マスタ(3, Index) = CStr(0)
                    保険者マスタ(4, Index) = DR("DIV")
                    保険者マスタ(5, Index) = CStr(0)
                    保険者マスタ(6, Index) = CStr(DR("TNM"))
                    保険者マスタ(7, Index) = CStr(DR("HNM"))
                    保険者マスタ(8, Index) = "" '# 郵便番号
                    保険者マスタ(9, Index) = "" '# 住所1
                    保険者マスタ(10, Index) = "" '# 住所2
                    保険者マスタ(11, Index) = CStr(DR("SEL"))

                    保険者マスタ(12, Index) = CStr(0)
                    保険者マスタ(13, Index) = CStr(0)
                    保険者マスタ(14, Index) = CStr(0)

                    ' Field 14 stays "0" when OLDKBN is null, while fields 15 and 16 stay Nothing
                    ' in that case.
                    If Not IsDBNull(DR("OLDKBN")) Then 保険者マスタ(14, Index) = CStr(DR("OLDKBN"))
                    If Not IsDBNull(DR("OLDHCD")) Then 保険者マスタ(15, Index) = CStr(DR("OLDHCD"))
                    If Not IsDBNull(DR("NEWHCD")) Then 保険者マスタ(16, Index) = CStr(DR("NEWHCD"))

                End While
            End If

            保険者マスタ_READ = True

        Catch ex As Exception
            Throw New Exception("保険者マスタ取得エラー " & ex.Message, ex)
        Finally
            ' Runs on both success and error, so the reader is disposed even when a row fails to
            ' convert.
            If DR IsNot Nothing Then DR.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' 関数　開始位置～(ヒットした括弧が閉じるところまで
    ''' </summary>
    ''' <param name="pPos"></param>
    ''' <param name="pStr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFunction(ByVal pPos As Integer, ByVal pStr As String) As String
        ' Scans from pPos, tracking the depth of parentheses, and returns the text from pPos up to
        ' the ")" that brings the depth back to 0. E.g. "HNM.SubString(0,3)" with pPos 4 returns
        ' "SubString(0,3)".
        Dim sAns As String = ""
        Dim iCnt As Integer = 0
        Dim tmp As Integer = 0
        Dim pwork As Integer = 0
        tmp = pPos
        sAns = pStr

        For ix As Integer = tmp To sAns.Length - 1
            If sAns.Substring(ix, 1) = "(" Then iCnt += 1
            If sAns.Substring(ix, 1) = ")" Then
                iCnt -= 1
                If iCnt = 0 Then
                    pwork = ix
                    Exit For
                End If

            End If
        Next

        ' If no closing parenthesis is found, pwork stays 0, so the rest of the string from pPos
        ' is returned.
        If pwork = 0 Then pwork = sAns.Length - 1

        Return sAns.Substring(tmp, pwork - tmp + 1)
    End Function

    ''' <summary>
    ''' 変数セット
    ''' </summary>
    ''' <returns>True:OK</returns>
    ''' <remarks></remarks>
    Public Function WORK_SET(Optional ByVal FLG As String = "0") As Boolean
        '# 処理が成功したかどうかのフラグ
        WORK_SET = True
        'ファイル管理テーブル

        'UPGRADE_WARNING: オブジェクト FDWFLD() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
        '外部ファイル取込
        FDWFLD(0, 0) = "FILENAME"
        ' Each FDWFLD entry describes one work table: slot 0 holds its name, slot 1 its
        ' comma-separated column names in array order, and slots 2 to 4 lists with one item per
        ' column.
        FDWFLD(0, 1) = "ファイル名,NENDO,TCD,HCD,読込F,SEQ"
        FDWFLD(0, 2) = "X,D,N,N,N,N"
        FDWFLD(0, 3) = "1,1,1,1,1,1"
        FDWFLD(0, 4) = "30,8,3,4,2,4"

        'UPGRADE_WARNING: オブジェクト FDWFLD() の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
        '保険者マスタ
        FDWFLD(1, 0) = "保険者マスタ"
        ' These 18 names set the field positions that 保険者マスタ_READ writes, e.g. DIV at 4 and OLDKBN
        ' at 14.
        FDWFLD(1, 1) = "TCD,HCD,HCD8,PARENTCD,DIV,DIVX,TNM,HNM,ZIP,ADD1,ADD2,SEL,SEL2,ZKM,OLDKBN,OLDHCD,NEWHCD,KOUKBN"
        FDWFLD(1, 2) = "N,N,N,N,N,N,X,X,X,X,X,N,N,N,N,N,N,N"
        FDWFLD(1, 3) = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
        FDWFLD(1, 4) = "3,4,9,4,2,2,8,20,8,30,30,2,2,2,2,4,4,2"

        ' Any FLG other than "0" skips reloading the insurer master; the result of that call does
        ' not change what WORK_SET returns.
        If FLG = "0" Then
            保険者マスタ_READ()
        End If


        Dim sSQL As String = ""
        Dim DR As OdbcDataReader = Nothing
        Dim Index As Integer = 0
        ' FILENAME starts as one empty record and grows one record per database row. ReDim
        ' Preserve can only enlarge the last dimension, which is why records run along the second
        ' index. With no rows it keeps that single empty record.
        ReDim FILENAME(6, 0)

        Index = -1
        Try
            sSQL = "SELECT * FROM FILENAME"

            DR = dbj.ExecuteSql2(sSQL, -1)
            If DR.HasRows Then
                While DR.Read
                    Index += 1
                    'UPGRADE_WARNING: 配列 FILENAME の下限を 1 に変更しました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AABC-475A-9623-3F803CEBA9FA"' をクリックしてください。
                    ReDim Preserve FILENAME(6, Index)
                    ' The six fields follow the column order of FDWFLD entry 0; a null column
                    ' leaves its field Nothing, and field 6 is not filled.
                    If Not IsDBNull(DR("ファイル名")) Then FILENAME(0, Index) = CStr(DR("ファイル名"))
                    If Not IsDBNull(DR("NENDO")) Then FILENAME(1, Index) = CStr(DR("NENDO"))
                    If Not IsDBNull(DR("TCD")) Then FILENAME(2, Index) = CStr(DR("TCD"))
                    If Not IsDBNull(DR("HCD")) Then FILENAME(3, Index) = CStr(DR("HCD"))
                    If Not IsDBNull(DR("読込F")) Then FILENAME(4, Index) = CStr(DR("読込F"))
                    If Not IsDBNull(DR("SEQ")) Then FILENAME(5, Index) = CStr(DR("SEQ"))
                End While
            End If

        Catch ex As Exception

            Throw New Exception("FILENAME " & ex.Message, ex)
        Finally
            If DR IsNot Nothing Then DR.Dispose()
        End Try

    End Function

    Public Function FPD_OUT(ByVal g開始年月 As String,
                            ByVal g終了年月 As String,
                            ByVal gPATH As String,
                            ByVal TCD As String,
                            ByVal HCD As String
                           ) As Boolean
        Try

            ' The only effect is resetting BETCNT to 0; the method then returns True without
            ' reading its arguments.
            BETCNT = 0

            Return True
        Catch ex As Exception
            Throw New Exception("FPD_OUT " & ex.Message, ex)
        Finally
        End Try
    End Function


    Public Function FPD_IN(ByVal g開始年度 As String,
                           ByVal g終了年度 As String,
                           ByVal gPATH As String,
                           ByVal gTCD As String
                          ) As Boolean

        ' RtnCode is not changed anywhere in this method, so the caller always gets False unless
        ' an error is thrown.
        Dim RtnCode As Boolean = False
        Try


        Catch ex As Exception
            Throw New Exception("FPD_IN " & ex.Message, ex)
        End Try
        Return RtnCode
    End Function
End Class
