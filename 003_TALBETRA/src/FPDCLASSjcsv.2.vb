' Holds the 保険者マスタ table in memory and lets callers look up or sort it by field name. WORK_SET
' records the table's field list in row 0 of FDWFLD and then loads 保険者マスタ from the database, so it
' must run before the lookup and sort methods. Those methods find the field order by matching the
' table name against FDWFLD column 0, and they fetch the data array through OBJ_SET. Arrays are
' indexed by field first and row second. 選択解除 clears the SEL flag on every database row.
Imports Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjcsv

    '2020.04.13

    Private Function ワーク参照2(ByVal テーブル As String, ByVal 項目 As String, ByVal 条件 As String, ByVal ST_POS As Integer) As String

        'テーブル,項目,KEY1=データ AND KEY2=データ AND Keyn=データ
        'KEY1=データ等は複数条件指定可。複数条件の場合はANDで区切る。項目とデータは=の前後に入れる

        Dim CKN As Integer = 0
        Dim INKCNT As Integer = 0
        Dim UAR() As String = Nothing
        Dim INKEY() As String = Nothing
        Dim KEY_CNT As Integer = 0
        Dim TBLCNT As Integer = 0
        Dim TBLNO As Integer = 0
        Dim KEY_TABLE(10, 3) As String
        Dim WTBL As Object
        Dim MOJI As String = ""
        Dim SETCNT As Integer = 0
        Dim ITMNO As Integer = 0
        Dim SET_DATA As String = ""
        Try
            ' The condition is split on the case-sensitive text "AND". For example, "HCD=12 AND
            ' TCD='01'" gives the pairs HCD/12 and TCD/01 once quotes and spaces are stripped. A
            ' part without "=", or more than eleven parts, makes the indexing fail, and the error
            ' is rethrown with the method name.
            UAR = Split(条件, "AND", , CompareMethod.Binary)
            For CKN = 0 To UAR.Length - 1
                INKEY = Split(UAR(CKN), "=", , CompareMethod.Binary)
                KEY_TABLE(CKN, 0) = INKEY(0).Replace("""", "").Replace("'", "").Trim
                KEY_TABLE(CKN, 1) = INKEY(1).Replace("""", "").Replace("'", "").Trim
                KEY_CNT = KEY_CNT + 1
            Next
            ' If no definition row has this table name, TBLNO stays 0 and the first definition's
            ' field list is used.
            For CKN = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(CKN, 0) = テーブル Then
                    TBLNO = CKN
                    Exit For
                End If
            Next
            INKEY = Split(FDWFLD(TBLNO, 1), ",", , CompareMethod.Binary)
            ' Each key name is turned into its position in the field list and stored in column 2,
            ' which the row scan below uses to pick the cell it compares.
            For TBLCNT = 0 To KEY_TABLE.GetLength(0) - 1
                INKEY(CKN) = INKEY(CKN).Replace("""", "")
                If KEY_TABLE(TBLCNT, 0) = "" Then Exit For
                For CKN = 0 To INKEY.Length - 1
                    If KEY_TABLE(TBLCNT, 0) = INKEY(CKN) Then
                        KEY_TABLE(TBLCNT, 2) = CKN
                        Exit For
                    End If
                Next
            Next
            MOJI = 項目
            ' When the requested field name is absent, SETCNT stays 0, so the first field's value
            ' is returned.
            For ITMNO = 0 To INKEY.Length - 1
                If MOJI = INKEY(ITMNO) Then
                    SETCNT = ITMNO
                    Exit For
                End If
            Next
            WTBL = OBJ_SET(テーブル)
            ' Scanning starts at row ST_POS, so a caller can resume after an earlier hit. A row
            ' matches only when every key compares equal. The first matching row's value is
            ' returned, or "" when no row matches.
            For CKN = ST_POS To WTBL.GetLength(1) - 1
                TBLCNT = 0
                For INKCNT = 0 To KEY_CNT - 1
                    If WTBL(KEY_TABLE(INKCNT, 2), CKN) = KEY_TABLE(INKCNT, 1) Then
                        TBLCNT = TBLCNT + 1
                    End If
                Next
                If TBLCNT = KEY_CNT Then
                    SET_DATA = WTBL(SETCNT, CKN)
                    Return SET_DATA
                End If
            Next
            Return SET_DATA
        Catch ex As Exception
            Throw New Exception("ワーク参照2 " & ex.Message, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Reorders the table's rows in ascending order of up to six named fields and writes them back
    ''' into the array from OBJ_SET, starting at row 0. Blank keys are skipped.
    ''' </summary>
    Public Function SORT_TBL(ByVal テーブル As String, ByVal KEY1 As String, ByVal KEY2 As String, ByVal KEY3 As String, ByVal KEY4 As String, ByVal KEY5 As String, ByVal KEY6 As String) As Boolean

        Dim TBLNO As Integer = 0
        Dim WTBL As Object
        Dim TBLNM As String()
        Dim LOOP1 As Integer = 0
        Dim ROWNO As Integer = 0
        Dim MOVEX As Integer = 0
        Dim WORKTBL As DataTable = New DataTable("wTable")
        Dim rows As DataRow
        Dim SORTTBL As DataView
        Dim WSORT As String
        Dim MOVEROW As Integer

        SORT_TBL = False

        Try

            WTBL = OBJ_SET(テーブル)

            For TBLNO = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(TBLNO, 0) = テーブル Then
                    MOVEX = TBLNO
                    Exit For
                End If
            Next

            TBLNM = Split(FDWFLD(MOVEX, 1), ",", , CompareMethod.Binary)

            ' Columns.Add with only a name creates String columns, so the sort is textual. The
            ' values 9 and 10, for instance, come out as "10" before "9".
            For LOOP1 = 0 To TBLNM.GetLength(0) - 1
                TBLNM(LOOP1) = TBLNM(LOOP1).Replace("""", "")
                WORKTBL.Columns.Add(TBLNM(LOOP1))
            Next

            ' Every slot along dimension 1 is copied and sorted, including any that the reader
            ' never filled.
            For ROWNO = 0 To WTBL.getlength(1) - 1
                rows = WORKTBL.NewRow()
                For COLNO = 0 To TBLNM.Length - 1
                    rows(TBLNM(COLNO)) = WTBL(COLNO, ROWNO)
                Next
                WORKTBL.Rows.Add(rows)
            Next

            WORKTBL.AcceptChanges()

            SORTTBL = New DataView(WORKTBL)
            WSORT = ""
            If KEY1 <> "" Then
                WSORT = WSORT & KEY1 & " ASC "
            End If
            If KEY2 <> "" Then
                WSORT = WSORT & "," & KEY2 & " ASC "
            End If
            If KEY3 <> "" Then
                WSORT = WSORT & "," & KEY3 & " ASC "
            End If
            If KEY4 <> "" Then
                WSORT = WSORT & "," & KEY4 & " ASC "
            End If
            If KEY5 <> "" Then
                WSORT = WSORT & "," & KEY5 & " ASC "
            End If
            If KEY6 <> "" Then
                WSORT = WSORT & "," & KEY6 & " ASC "
            End If
            SORTTBL.Sort = WSORT

            MOVEROW = 0
            For Each Row As DataRowView In SORTTBL
                For COLNO = 0 To TBLNM.Length - 1
                    ' Null cells are written back as "" rather than DBNull.
                    If Not IsDBNull(Row(TBLNM(COLNO))) Then
                        WTBL(COLNO, MOVEROW) = Row(TBLNM(COLNO))
                    Else
                        WTBL(COLNO, MOVEROW) = ""
                    End If

                Next
                MOVEROW = MOVEROW + 1
            Next

            SORTTBL = Nothing

            Return True

        Catch ex As Exception
            Throw New Exception("SORT_TBL " & ex.Message, ex)
        Finally
        End Try

    End Function


    ''' <summary>
    ''' Sets SEL to 0 on every database row. Returns True only when ExecuteSql5 gives a positive
    ''' result, otherwise False.
    ''' </summary>
    Public Function 選択解除() As Boolean

        Dim WW_SQL As String = ""

        選択解除 = False

        Try

            WW_SQL = ""
            WW_SQL = WW_SQL + "UPDATE 保険者マスタ"
            WW_SQL = WW_SQL + " SET SEL = 0"

            If DBJ.ExecuteSql5(WW_SQL, -1) > 0 Then
                選択解除 = True
            End If


        Catch ex As Exception
            Throw New Exception("選択解除エラー " & ex.Message, ex)
        Finally
        End Try

    End Function

    '2020.04.13
    Public Function 保険者マスタ_READ() As Boolean

        ' ReDim without Preserve discards the earlier contents. Slots run from 0 to 1000 along
        ' dimension 2.
        ReDim 保険者マスタ(20, 1000)
        Dim WW_SQL As String = ""
        Dim DR As OdbcDataReader = Nothing
        Dim MOVE_NO As Integer = 0

        保険者マスタ_READ = True
        Try
            WW_SQL = "SELECT * FROM 保険者マスタ"
            DR = DBJ.ExecuteSql2(WW_SQL, -1)
            If DR.HasRows = True Then
                Do Until DR.Read = False

                    ' The HCD value itself is the slot index, so codes must fall within 0 to 1000
                    ' or the assignment fails, and a repeated code overwrites the earlier row. The
                    ' codes are stored zero-padded: TCD 1 becomes "01" and HCD 7 becomes "007".
                    MOVE_NO = DR("HCD")
                    保険者マスタ(0, MOVE_NO) = Decimal.Parse(DR("TCD")).ToString("00")
                    保険者マスタ(1, MOVE_NO) = Decimal.Parse(DR("HCD")).ToString("000")
                    保険者マスタ(2, MOVE_NO) = 0
                    保険者マスタ(3, MOVE_NO) = 0
                    保険者マスタ(4, MOVE_NO) = DR("DIV")
                    保険者マスタ(5, MOVE_NO) = 0
                    保険者マスタ(6, MOVE_NO) = DR("TNM")
                    保険者マスタ(7, MOVE_NO) = DR("HNM")
                    保険者マスタ(8, MOVE_NO) = ""
                    保険者マスタ(9, MOVE_NO) = ""
                    保険者マスタ(10, MOVE_NO) = ""
                    保険者マスタ(11, MOVE_NO) = DR("SEL")
                    保険者マスタ(12, MOVE_NO) = 0
                    保険者マスタ(13, MOVE_NO) = 0
                    保険者マスタ(14, MOVE_NO) = 0
                    ' Null OLDHCD or NEWHCD values leave their slots untouched.
                    If Not IsDBNull(DR("OLDHCD")) Then
                        保険者マスタ(15, MOVE_NO) = DR("OLDHCD")
                    End If
                    If Not IsDBNull(DR("NEWHCD")) Then
                        保険者マスタ(16, MOVE_NO) = DR("NEWHCD")
                    End If

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("保険者マスタ取得エラー " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws.
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Always returns True. Errors from the read propagate to the caller.
    ''' </summary>
    Public Function WORK_SET() As Boolean

        WORK_SET = True

        ' The field positions listed here match the slots the reader fills: 0 TCD, 1 HCD, 4 DIV, 6
        ' TNM, 7 HNM, 11 SEL, 15 OLDHCD, 16 NEWHCD. Columns 1 to 4 each hold eighteen
        ' comma-separated entries, one per field, and the type list uses the codes N and X.
        FDWFLD(0, 0) = "保険者マスタ"
        FDWFLD(0, 1) = "TCD,HCD,HCD8,PARENTCD,DIV,DIVX,TNM,HNM,ZIP,ADD1,ADD2,SEL,SEL2,ZKM,OLDKBN,OLDHCD,NEWHCD,KOUKBN"
        FDWFLD(0, 2) = "N,N,N,N,N,N,X,X,X,X,X,N,N,N,N,N,N,N"
        FDWFLD(0, 3) = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
        FDWFLD(0, 4) = "3,4,9,4,2,2,8,20,8,30,30,2,2,2,2,4,4,2"

        '2020.04.13
        保険者マスタ_READ()

    End Function


End Class
