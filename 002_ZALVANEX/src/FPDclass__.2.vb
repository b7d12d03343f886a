' Keeps work tables in memory as two-dimensional arrays indexed (column, row), each described by a
' row of the layout array FDWFLD. A layout row holds the table name, the comma-separated column
' names, and per-column type codes, counts and widths. WORK_SET fills the layout for FILENAME and
' 保険者マスタ, loads FILENAME from the database and, by default, loads 保険者マスタ through 保険者マスタ_READ.
' ワーク参照2 reads one value from the array OBJ_SET returns for a table, and SORT_TBL reorders that
' array in place. Both find column positions through FDWFLD, so WORK_SET must run first.
Imports System.Data.Odbc

Partial Public Class FPDCLASS別添

    ''' <summary>
    ''' Returns column 項目 from the first row at or after ST_POS where every "name = value" condition
    ''' in 条件 holds, or "" when no row matches. For example, 条件 "TCD='01' AND HCD='123'" yields the
    ''' keys (TCD, 01) and (HCD, 123).
    ''' </summary>
    Private Function ワーク参照2(ByVal テーブル As String, ByVal 項目 As String, ByVal 条件 As String, ByVal ST_POS As Integer) As String
        Dim SCNT As Integer = 0
        Dim CNT As Integer = 0
        Dim wkJ() As String = Nothing
        Dim wkK() As String = Nothing
        Dim wkSCNT As Integer = 0
        '====2013/12/24
        Dim wkIPOS As Integer = 0
        ' Per condition, slot 0 is the column name, slot 1 the value and slot 2 the column's
        ' position in the layout; the first dimension allows at most 11 conditions.
        Dim wkKEY(10, 3) As String
        Dim wkTable As Object
        Dim wkITEM As String = ""
        Dim wkFPOS As Integer = 0
        Dim wkSPOS As Integer
        Dim wkCHK As Integer = 0
        Dim wkSTR As String() = Nothing
        Dim wkSTR2 As String = ""
        Dim wkFUNC As String

        Try
            '***************追加 2015/06/02
            If 項目.IndexOf("&") >= 0 Then
                ' "&" joins lookups: "TNM&HNM" looks up TNM and HNM separately with the same
                ' conditions and returns the two values joined.
                wkSTR = Split(項目, "&")
                For ix = 0 To wkSTR.Length - 1
                    wkSTR2 &= ワーク参照2(テーブル, wkSTR(ix), 条件, ST_POS)
                Next
                Return wkSTR2
            End If
            '***************************************************
            wkK = Split(条件, "AND")
            For SCNT = 0 To wkK.Length - 1
                ' The split is on the literal text "AND". Each part must contain "=", or wkJ(1)
                ' fails; double quotes and apostrophes are stripped so 'TCD = "01"' becomes TCD
                ' and 01.
                wkJ = Split(wkK(SCNT), "=")
                wkKEY(SCNT, 0) = wkJ(0).Replace(Chr(34), "").Replace("'", "").Trim
                wkKEY(SCNT, 1) = wkJ(1).Replace(Chr(34), "").Replace("'", "").Trim
                wkSCNT += 1
            Next
            '***テーブル名の位置を特定
            For SCNT = 0 To FDWFLD.GetLength(0) - 1
                ' If the table name is not in the layout, wkIPOS stays 0 and the first layout
                ' row's columns are used.
                If FDWFLD(SCNT, 0) = テーブル Then
                    wkIPOS = SCNT
                    Exit For
                End If
            Next
            wkSTR = Split(FDWFLD(wkIPOS, 1).Replace(Chr(34), ""), ",")
            '配列にチェックフラグを用意
            For CNT = 0 To wkKEY.GetLength(0) - 1
                ' Stops at the first unused key slot, so only the parsed conditions get a column
                ' position.
                If wkKEY(CNT, 0) = "" Then
                    Exit For
                End If
                For SCNT = 0 To wkSTR.Length - 1
                    If wkKEY(CNT, 0) = wkSTR(SCNT) Then
                        wkKEY(CNT, 2) = SCNT
                        Exit For
                    End If
                Next
            Next
            wkITEM = 項目
            wkFUNC = ""
            ' An item such as "TNM.SubString(0,2)" carries a function: GetFunction returns
            ' "SubString(0,2)", and removing it and the dot leaves "TNM".
            wkSPOS = wkITEM.IndexOf("SubString")
            If wkSPOS >= 0 Then
                wkFUNC = GetFunction(wkSPOS, 項目)
                wkITEM = wkITEM.Replace(wkFUNC, "").Replace(".", "").Trim
            End If
            ' An item name not found in the layout leaves wkFPOS at 0, so the first column is
            ' returned.
            For CNT = 0 To wkSTR.Length - 1
                If wkITEM = wkSTR(CNT) Then
                    wkFPOS = CNT
                    Exit For
                End If
            Next
            wkTable = OBJ_SET(テーブル)
            ' A row matches only when the count of equal conditions reaches wkSCNT, meaning all of
            ' them. Comparison is by plain value equality on the stored cell.
            For SCNT = ST_POS To wkTable.GetLength(1) - 1
                wkCHK = 0
                For CNT = 0 To wkSCNT - 1
                    If wkTable(wkKEY(CNT, 2), SCNT) = wkKEY(CNT, 1) Then
                        wkCHK += 1
                    End If
                Next
                If wkCHK = wkSCNT Then
                    wkSTR2 = wkTable(wkFPOS, SCNT)
                    If wkFUNC <> "" Then
                        ' "SubString(0,2)" becomes "0,2", giving start 0 and length 2, so "ABCD"
                        ' returns "AB".
                        wkFUNC = wkFUNC.Replace("SubString(", "").Replace(")", "")
                        Dim wkPRM As String() = Split(wkFUNC, ",")
                        wkSTR2 = wkSTR2.Substring(wkPRM(0), wkPRM(1))
                    End If
                    Return wkSTR2
                End If
            Next
            Return wkSTR2
        Catch ex As Exception
            ' Rethrows with the method name prepended, keeping the original as the inner
            ' exception.
            Throw New Exception("ワーク参照2 " & ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Copies every row of the table's array into a DataTable with one column per layout name. It
    ''' then sorts by the non-blank keys, each ascending, and writes the rows back into the same
    ''' array in sorted order. It returns True, and any error is rethrown rather than returned as
    ''' False.
    ''' </summary>
    Public Function SORT_TBL(ByVal テーブル As String, ByVal KEY1 As String, ByVal KEY2 As String,
                             ByVal KEY3 As String, ByVal KEY4 As String, ByVal KEY5 As String,
                             ByVal KEY6 As String) As Boolean
        Dim CNT As Integer = 0
        Dim wkTable As Object
        Dim wkFPOS As Integer = 0
        Dim wkSTR() As String = Nothing
        Dim dt As New DataTable("wTable")
        Dim row As DataRow
        SORT_TBL = False

        Try
            wkTable = OBJ_SET(テーブル)
            '項目数だけカラムを作成
            For CNT = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(CNT, 0) = テーブル Then
                    wkFPOS = CNT
                    Exit For
                End If
            Next
            ' Unlike ワーク参照2, quotes are stripped from each name after the split, and the names
            ' become the DataTable column names used by the sort keys.
            wkSTR = Split(FDWFLD(wkFPOS, 1), ",")
            For K = 0 To wkSTR.GetLength(0) - 1
                wkSTR(K) = wkSTR(K).Replace(Chr(34), "")
                dt.Columns.Add(wkSTR(K))
            Next
            ' Every slot in the array's second dimension becomes a row, including unused ones.
            For CNT = 0 To wkTable.getlength(1) - 1
                row = dt.NewRow()
                For CNT2 = 0 To wkSTR.Length - 1
                    row(wkSTR(CNT2)) = wkTable(CNT2, CNT)
                Next
                dt.Rows.Add(row)
            Next
            dt.AcceptChanges()
            Dim dv As New DataView(dt)
            Dim wkSORT As String
            wkSORT = ""
            If KEY1 <> "" Then
                wkSORT = wkSORT & KEY1 & " ASC "
            End If
            If KEY2 <> "" Then
                wkSORT = wkSORT & "," & KEY2 & " ASC "
            End If
            If KEY3 <> "" Then
                wkSORT = wkSORT & "," & KEY3 & " ASC "
            End If
            If KEY4 <> "" Then
                wkSORT = wkSORT & "," & KEY4 & " ASC "
            End If
            If KEY5 <> "" Then
                wkSORT = wkSORT & "," & KEY5 & " ASC "
            End If
            If KEY6 <> "" Then
                wkSORT = wkSORT & "," & KEY6 & " ASC "
            End If
            dv.Sort = wkSORT
            Dim ICNT As Integer = 0
            ' Sorted rows overwrite positions 0 upward; the row count equals the array width, so
            ' every slot is rewritten.
            For Each RDV As DataRowView In dv
                For K = 0 To wkSTR.Length - 1
                    ' Null cells come back as "" rather than DBNull.
                    If Not IsDBNull(RDV(wkSTR(K))) Then
                        wkTable(K, ICNT) = RDV(wkSTR(K))
                    Else
                        wkTable(K, ICNT) = ""
                    End If
                Next
                ICNT += 1
            Next
            dv = Nothing
            Return True
        Catch ex As Exception
            Throw New Exception("SORT_TBL " & ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Drops the FILENAME array; WORK_SET allocates it again.
    ''' </summary>
    Public Function ワーク削除() As Boolean
        FILENAME = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Sets SEL to 0 on every 保険者マスタ row and returns True only when ExecuteSql5 returns a count
    ''' above zero.
    ''' </summary>
    Public Function 選択解除() As Boolean
        Dim Cmd As String = ""
        選択解除 = False
        Try
            Cmd = ""
            Cmd &= "UPDATE 保険者マスタ"
            Cmd &= " SET SEL = 0"
            If dbj.ExecuteSql5(Cmd, -1) > 0 Then
                選択解除 = True
            End If

        Catch ex As Exception
            Throw New Exception("選択解除エラー " & ex.Message, ex)
        Finally
        End Try
    End Function

    '転送用データテーブルの定義
    Public Function 保険者マスタ_READ() As Boolean
        ' Row index is HCD itself, so HCD must lie in 0 to 1000. A larger value fails with an
        ' index error, and a duplicate HCD overwrites the earlier row.
        ReDim 保険者マスタ(20, 1000)
        Dim Cmd As String = ""
        Dim READ_DataReader As OdbcDataReader = Nothing
        Dim KEY As Integer = 0

        保険者マスタ_READ = False
        Try
            Cmd = "SELECT * FROM 保険者マスタ"
            READ_DataReader = dbj.ExecuteSql2(Cmd, -1)
            If READ_DataReader.HasRows Then
                While READ_DataReader.Read
                    ' Column positions follow FDWFLD(1, 1): TCD 1 and HCD 23 are stored as "01"
                    ' and "023" in columns 0 and 1.
                    KEY = READ_DataReader("HCD")
                    保険者マスタ(0, KEY) = Decimal.Parse(READ_DataReader("TCD")).ToString("00")
                    保険者マスタ(1, KEY) = Decimal.Parse(READ_DataReader("HCD")).ToString("000")
                    保険者マスタ(2, KEY) = 0
                    保険者マスタ(3, KEY) = 0
                    保険者マスタ(4, KEY) = READ_DataReader("DIV")
                    保険者マスタ(5, KEY) = 0
                    保険者マスタ(6, KEY) = READ_DataReader("TNM")
                    保険者マスタ(7, KEY) = READ_DataReader("HNM")
                    保険者マスタ(8, KEY) = ""
                    保険者マスタ(9, KEY) = ""
                    保険者マスタ(10, KEY) = ""
                    保険者マスタ(11, KEY) = READ_DataReader("SEL")
                    保険者マスタ(12, KEY) = 0
                    保険者マスタ(13, KEY) = 0
                    保険者マスタ(14, KEY) = 0
                    ' Column 14 is preset to 0, so a null OLDKBN reads as 0, while null OLDHCD and
                    ' NEWHCD leave columns 15 and 16 unset.
                    If Not IsDBNull(READ_DataReader("OLDKBN")) Then
                        保険者マスタ(14, KEY) = READ_DataReader("OLDKBN")
                    End If
                    If Not IsDBNull(READ_DataReader("OLDHCD")) Then
                        保険者マスタ(15, KEY) = READ_DataReader("OLDHCD")
                    End If
                    If Not IsDBNull(READ_DataReader("NEWHCD")) Then
                        保険者マスタ(16, KEY) = READ_DataReader("NEWHCD")
                    End If
                End While
            End If
            保険者マスタ_READ = True
        Catch ex As Exception
            Throw New Exception("保険者マスタ取得エラー " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released before any rethrown error
            ' leaves the method.
            If READ_DataReader IsNot Nothing Then
                READ_DataReader.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Scans from pPos counting parentheses and returns the text up to the matching close. For
    ''' "TNM.SubString(0,2)" with pPos 4, "(" at 13 raises the count to 1 and ")" at 17 drops it to
    ''' 0, giving "SubString(0,2)". With no matching close, the text runs to the end of the string.
    ''' </summary>
    Private Function GetFunction(ByVal pPos As Integer, ByVal pStr As String) As String
        Dim wkChar As String = ""
        Dim CNT As Integer = 0
        Dim ST_POS As Integer = 0
        Dim ED_POS As Integer = 0
        ST_POS = pPos
        wkChar = pStr
        For ix = ST_POS To wkChar.Length - 1
            If wkChar.Substring(ix, 1) = "(" Then
                CNT += 1
            End If
            If wkChar.Substring(ix, 1) = ")" Then
                CNT -= 1
                If CNT = 0 Then
                    ED_POS = ix
                    Exit For
                End If
            End If
        Next
        If ED_POS = 0 Then
            ED_POS = wkChar.Length - 1
        End If
        GetFunction = wkChar.Substring(ST_POS, ED_POS - ST_POS + 1)
    End Function

    ''' <summary>
    ''' Layout row 0 of FDWFLD holds the table name, row 1 the column names, rows 2 to 4 the
    ''' per-column codes and widths. ワーク参照2 and SORT_TBL read rows 0 and 1. The function returns
    ''' True unless an exception is raised.
    ''' </summary>
    Public Function WORK_SET(Optional ByVal FLG As String = "0") As Boolean
        WORK_SET = True

        'タイトルレイアウト
        FDWFLD(0, 0) = "FILENAME"
        FDWFLD(0, 1) = "ファイル名,NENDO,TCD,HCD,読込F,SEQ"
        FDWFLD(0, 2) = "X,D,N,N,N,N"
        FDWFLD(0, 3) = "1,1,1,1,1,1"
        FDWFLD(0, 4) = "30,8,3,4,2,4"
        FDWFLD(1, 0) = "保険者マスタ"
        FDWFLD(1, 1) = "TCD,HCD,HCD8,PARENTCD,DIV,DIVX,TNM,HNM,ZIP,ADD1,ADD2,SEL," &
                        "SEL2,ZKM,OLDKBN,OLDHCD,NEWHCD,KOUKBN"
        FDWFLD(1, 2) = "N,N,N,N,N,N,X,X,X,X,X,N,N,N,N,N,N,N"
        FDWFLD(1, 3) = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
        FDWFLD(1, 4) = "3,4,9,4,2,2,8,20,8,30,30,2,2,2,2,4,4,2"

        ' Any FLG other than "0" skips reloading 保険者マスタ.
        If FLG = "0" Then
            保険者マスタ_READ()
        End If

        Dim Cmd As String = ""
        Dim READ_DataReader As OdbcDataReader = Nothing
        Dim KEY As Integer = 0

        ' With no rows, FILENAME keeps one empty row; column 6 is never filled.
        ReDim FILENAME(6, 0)
        KEY = -1
        Try
            Cmd = "SELECT * FROM FILENAME"
            READ_DataReader = dbj.ExecuteSql2(Cmd, -1)
            If READ_DataReader.HasRows Then
                While READ_DataReader.Read
                    KEY += 1
                    ' ReDim Preserve can only change the last dimension, which is why rows are the
                    ' second index.
                    ReDim Preserve FILENAME(6, KEY)
                    If Not IsDBNull(READ_DataReader("ファイル名")) Then
                        FILENAME(0, KEY) = READ_DataReader("ファイル名")
                    End If
                    If Not IsDBNull(READ_DataReader("NENDO")) Then
                        FILENAME(1, KEY) = READ_DataReader("NENDO")
                    End If
                    If Not IsDBNull(READ_DataReader("TCD")) Then
                        FILENAME(2, KEY) = READ_DataReader("TCD")
                    End If
                    If Not IsDBNull(READ_DataReader("HCD")) Then
                        FILENAME(3, KEY) = READ_DataReader("HCD")
                    End If
                    If Not IsDBNull(READ_DataReader("読込F")) Then
                        FILENAME(4, KEY) = READ_DataReader("読込F")
                    End If
                    If Not IsDBNull(READ_DataReader("SEQ")) Then
                        FILENAME(5, KEY) = READ_DataReader("SEQ")
                    End If
                End While
            End If
        Catch ex As Exception
            Throw New Exception("FILENAME " & ex.Message, ex)
        Finally
            If READ_DataReader IsNot Nothing Then
                READ_DataReader.Dispose()
            End If
        End Try

    End Function

End Class
