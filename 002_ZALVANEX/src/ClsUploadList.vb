' Reads back rows of UPLOAD一覧, and fills in their prefecture, insurer and month columns by parsing
' each stored file name. Both methods work on an OdbcDbIf the caller has already connected, so
' nothing here opens, commits or closes. UserId and SessionId are written onto each row that is
' updated.
Imports System.Data.Odbc
Imports System.IO

''' <summary>
''' アップロード一覧クラス：UPLOAD一覧 テーブルに入ったアップロードファイルに、
''' ファイル名（dg＋都道府県2桁＋保険者3桁＋開始年月[＋終了年月].lzh/.zip）から読んだ
''' 都道府県・保険者・年月を書き込む。名前の読めないファイルは年月を空にする（呼び出し元が削除する）。
''' </summary>
Public Class ClsUploadList

    ''' <summary>ファイルタイプテーブルへ入力するＴＹＰＥ値</summary>
    Public Class FileTypeValTbl
        Public TypeVal As String = ""       'ファイルタイプ
        Public Prefix As String = ""        'ファイル名の先頭文字
    End Class

    ''' <summary>UPLOAD一覧 の１ファイル</summary>
    Public Class FileInfoTable
        Public FileName As String = ""      'ファイル名
        Public TUKI As String = ""          '年月（yyyy/MM または yyyy/MM-yyyy/MM）
    End Class

    Private _request As HttpRequest

    ''' <summary>ログインユーザーID</summary>
    Public Property UserId As String = ""

    ''' <summary>セッションキー</summary>
    Public Property SessionId As String = ""

    Public Sub New(ByVal request As HttpRequest)
        _request = request
    End Sub

    ''' <summary>
    ''' UPLOAD一覧 のファイル情報を取得する（接続は呼び出し元）
    ''' </summary>
    Public Function GetFileInfoFromUploadTbl(ByVal db As OdbcDbIf) As List(Of FileInfoTable)
        Dim list As New List(Of FileInfoTable)
        ' Rows come back ordered by file name. DBNull columns become "" below, so callers never
        ' see DBNull.
        Dim dt As DataTable = db.ExecuteSql("Select FILENAME, TUKI From UPLOAD一覧 Order By FILENAME;", -1)
        For Each r As DataRow In dt.Rows
            Dim f As New FileInfoTable
            f.FileName = If(IsDBNull(r("FILENAME")), "", CStr(r("FILENAME")))
            f.TUKI = If(IsDBNull(r("TUKI")), "", CStr(r("TUKI")))
            list.Add(f)
        Next
        Return list
    End Function

    ''' <summary>
    ''' ファイル名から都道府県・保険者・年月を読んで UPLOAD一覧 を更新する（接続・トランザクションは呼び出し元）
    ''' </summary>
    Public Sub UpdateUploadListTable(ByVal db As OdbcDbIf, ByVal fileName As String)
        Dim tcd As Integer = 0
        Dim hcd As Integer = 0
        Dim tuki As String = ""
        Dim nm As String = Path.GetFileNameWithoutExtension(fileName)
        Dim ext As String = Path.GetExtension(fileName).ToLower
        ' Accepted names: "dg" in any case, then only digits, length 13 (dg+2+3+6) or 19 (with a
        ' second six-digit month), and extension .lzh or .zip, also in any case.
        If nm.ToLower.StartsWith("dg") AndAlso (ext = ".lzh" OrElse ext = ".zip") AndAlso
           (nm.Length = 13 OrElse nm.Length = 19) AndAlso IsNumeric(nm.Substring(2)) Then
            tcd = CInt(nm.Substring(2, 2))
            hcd = CInt(nm.Substring(4, 3))
            ' Example "dg13005202305.zip": TCD 13, HCD 5, TUKI "2023/05";
            ' "dg13005202305202403.zip" adds "-2024/03".
            tuki = nm.Substring(7, 4) & "/" & nm.Substring(11, 2)
            If nm.Length = 19 Then
                tuki &= "-" & nm.Substring(13, 4) & "/" & nm.Substring(17, 2)
            End If
        End If
        ' The update runs even when the name did not match, writing TCD 0, HCD 0 and an empty
        ' TUKI. The row is matched on the full name passed in, extension included.
        db.ExecuteParam("Update UPLOAD一覧 Set TCD = ?, HCD = ?, TUKI = ?, USERID = ?, SESSIONID = ? Where FILENAME = ?",
                        tcd, hcd, tuki, If(UserId, ""), If(SessionId, ""), fileName)
    End Sub

End Class
