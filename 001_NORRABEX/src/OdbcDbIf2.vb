' Wraps one ODBC connection and an optional transaction behind methods that run SQL and return a
' DataTable, a DataSet, an open reader or an affected-row count. Connect must run first.
' BeginTransaction then stores a transaction that every later command is built with, until
' CommitTransaction or RollbackTransaction clears it. Most methods turn an OdbcException into a
' plain Exception whose message joins the driver's error messages, and any other exception into
' one prefixed with the method's name. GetSchema reads column metadata and falls back to the
' columns of a zero-row query when the schema call throws ArgumentNullException.
Imports System.Data.Odbc

Public Class OdbcDbIf2
    Implements IDisposable
#Region " メンバ変数定義 "

    ''' <summary>
    ''' Created on the first Connect and reused by later calls. Every command is built on it, so it
    ''' must be open before any Execute, schema or transaction method runs.
    ''' </summary>
    Private _con As OdbcConnection
    ''' <summary>
    ''' Nothing outside a transaction. Each command is given this value, so while BeginTransaction's
    ''' transaction is held, every statement runs inside it.
    ''' </summary>
    Private _trn As OdbcTransaction

#End Region

#Region " コンストラクタ処理 "

    ''' <summary>
    ''' Nothing is opened here, so Connect must be called before any other method.
    ''' </summary>
    Public Sub New()
        ' インスタンス時処理
        _con = Nothing
        _trn = Nothing
    End Sub

#End Region

#Region " データベース接続・切断 "

    ''' <summary>
    ''' データベースの接続処理を行う
    ''' </summary>
    Public Sub Connect(Optional ByVal dsn As String = "kokuho", _
                       Optional ByVal uid As String = "kokuho", _
                       Optional ByVal pas As String = "YOUR_PASSWORD", _
                       Optional ByVal ctm As Integer = -1)
        Dim clm As New ClsCommon
        Dim str As String = ""

        Try
            ' A second Connect keeps the same connection object and only replaces its connection
            ' string before opening it.
            If _con Is Nothing Then
                _con = New OdbcConnection()
            End If

            '接続情報
            str = ""
            ' Pairs are appended with a leading ";", so the string begins with ";DSN=".
            str &= ";DSN=" & dsn
            str &= ";UID=" & uid
            str &= ";PWD=" & pas
            ' A ctm of -1 leaves the driver's timeout unchanged. A ctm of 30 appends ";Connect
            ' Timeout=30".
            If ctm > -1 Then
                str &= ";Connect Timeout=" & ctm.ToString
            End If
            _con.ConnectionString = str

            'データベースオープン
            _con.Open()

        Catch oex As OdbcException
            str = ""
            ' The messages of all ODBC errors are joined, and the original is kept as the inner
            ' exception. The other methods repeat this pattern.
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("Connect Error " & mex.Message, mex)
        End Try
    End Sub


    ''' <summary>
    ''' データベースの切断処理を行う
    ''' </summary>
    Public Sub Disconnect()
        Try
            'データベースクローズ
            _con.Close()

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("Disconnect Error " & mex.Message, mex)
        End Try
    End Sub


#End Region

#Region " データ処理 "

    ''' <summary>
    ''' テーブルからのデーター取得を行う
    ''' </summary>
    Public Function ExecuteSql(ByVal sql As String, Optional ByVal ctm As Integer = -1) As DataTable
        Dim dt As New DataTable

        Try
            ' Passing _trn enlists the query in the current transaction when one is held.
            ' Otherwise it is Nothing and the query runs on its own.
            Dim cmd As New OdbcCommand(sql, _con, _trn)         'SQL生成

            ' The default -1 keeps the command's own timeout. In ADO.NET a CommandTimeout of 0
            ' means no limit.
            If ctm > -1 Then
                cmd.CommandTimeout = ctm
            End If
            Dim da As New OdbcDataAdapter(cmd)                  'DBアダプタ生成
            da.Fill(dt)                                         'データテーブル取得
            da.Dispose()
            cmd.Dispose()

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("ExecuteSql Error " & mex.Message, mex)
        End Try

        Return dt

    End Function
    ''' <summary>
    ''' Returns the reader still open. The caller must read it and dispose it, and the connection
    ''' stays in use until then.
    ''' </summary>
    Public Function ExecuteSql2(ByVal sql As String, Optional ByVal ctm As Integer = -1) As OdbcDataReader
        Dim dre As OdbcDataReader

        dre = Nothing
        Try
            Dim cmd As New OdbcCommand(sql, _con, _trn)         'SQL生成

            If ctm > -1 Then
                cmd.CommandTimeout = ctm
            End If

            dre = cmd.ExecuteReader

            cmd.Dispose()

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("ExecuteSql2 Error " & mex.Message, mex)
        End Try

        Return dre

    End Function

    ''' <summary>
    ''' Fill adds one table to the DataSet for each result set the SQL returns, named "Table",
    ''' "Table1" and so on.
    ''' </summary>
    Public Function ExecuteSql3(ByVal sql As String, Optional ByVal ctm As Integer = -1) As DataSet
        Dim dt As New DataSet("DataSet1")

        Try
            Dim cmd As New OdbcCommand(sql, _con, _trn)         'SQL生成

            If ctm > -1 Then
                cmd.CommandTimeout = ctm
            End If
            Dim da As New OdbcDataAdapter(cmd)                  'DBアダプタ生成
            da.Fill(dt)                                         'データセット取得
            da.Dispose()
            cmd.Dispose()

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("ExecuteSql3 Error " & mex.Message, mex)
        End Try

        Return dt

    End Function

    Public Function ExecuteSql5(ByVal sql As String, Optional ByVal ctm As Integer = -1) As Integer
        Dim ret As Integer = 0

        Try
            Dim cmd As New OdbcCommand(sql, _con, _trn)         'SQL生成

            If ctm > -1 Then
                cmd.CommandTimeout = ctm
            End If
            Dim da As New OdbcDataAdapter(cmd)                  'DBアダプタ生成
            Dim cb As New OdbcCommandBuilder(da)
            cmd.CommandText = sql
            ' ret is the count of rows the driver reports as affected. ADO.NET gives -1 for
            ' statements such as SELECT.
            ret = cmd.ExecuteNonQuery
            da.Dispose()
            cb.Dispose()
            cmd.Dispose()

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("ExecuteSql5 Error " & mex.Message, mex)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' 値を ? のパラメタで渡して SQL を実行し、結果の表を返す（更新系は空の表）
    ''' </summary>
    Public Function ExecuteParam(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable

        Try
            Dim cmd As New OdbcCommand(sql, _con, _trn)         'SQL生成
            ' ODBC binds parameters by position, not by the "?" name, so the values must follow
            ' the order of the ? markers. Nothing is sent as DBNull.Value. For example, "SELECT *
            ' FROM t WHERE a = ? AND b = ?" with (1, Nothing) binds 1 and NULL.
            For Each v As Object In values
                cmd.Parameters.AddWithValue("?", If(v, DBNull.Value))
            Next
            Dim da As New OdbcDataAdapter(cmd)                  'DBアダプタ生成
            da.Fill(dt)                                         'データテーブル取得
            da.Dispose()
            cmd.Dispose()

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
                Throw New Exception(str)
            Next

        Catch mex As Exception
            Throw New Exception("ExecuteParam Error " & mex.Message, mex)
        End Try

        Return dt

    End Function

#End Region

#Region " 解放 "

    ''' <summary>
    ''' 接続を閉じて解放する。このあとの Disconnect は何もしない
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The transaction is released before the connection it belongs to.
        If Not _trn Is Nothing Then
            _trn.Dispose()
            _trn = Nothing
        End If
        If Not _con Is Nothing Then
            _con.Dispose()
        End If
    End Sub

#End Region

#Region " トランザクション制御 "

    ''' <summary>
    ''' トランザクションの開始処理を行う
    ''' </summary>
    Public Sub BeginTransaction()
        Try
            ' The connection must already be open. Each command created after this call is given
            ' _trn and so runs inside the transaction.
            _trn = _con.BeginTransaction

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("BeginTransaction Error " & mex.Message, mex)
        End Try

    End Sub

    ''' <summary>
    ''' トランザクションのコミット処理を行う
    ''' </summary>
    Public Sub CommitTransaction()
        Try
            ' Without a transaction, Commit is a no-op rather than an error.
            If Not _trn Is Nothing Then
                _trn.Commit()
            End If

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("CommitTransaction Error " & mex.Message, mex)

        Finally
            ' Cleared even when Commit fails, so later commands run outside any transaction and
            ' this object cannot retry the commit.
            _trn = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' トランザクションのロールバック処理を行う
    ''' </summary>
    Public Sub RollbackTransaction()
        Try
            ' Without a transaction, Rollback does nothing.
            If Not _trn Is Nothing Then
                _trn.Rollback()
            End If

        Catch oex As OdbcException
            Dim str As String = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("RollbackTransaction Error " & mex.Message, mex)

        Finally
            ' Cleared in every case, as in CommitTransaction.
            _trn = Nothing

        End Try

    End Sub

#End Region

#Region " スキーマ情報取得 "

    ''' <summary>
    ''' スキーマ情報の取得を行う
    ''' </summary>
    ''' <param name="table">対象テーブル名</param>
    Public Function GetSchema(ByVal table As String) As DataTable
        Dim dt As New DataTable
        Dim str As String = ""

        Try
            Try
                ' The restrictions are catalog, schema and table. Nothing leaves the first two
                ' unfiltered, and the result has one row per column of the named table.
                dt = _con.GetSchema("Columns", New String() {Nothing, Nothing, table})
            Catch nex As ArgumentNullException
                ' Mono の ODBC は GetSchema の定義を持たない（xmlStream）ので、0 行の SELECT の列から作る
                dt = ColumnsOf(table)
            End Try

        Catch oex As OdbcException
            ' This also covers failures from ColumnsOf, because the inner Try catches only
            ' ArgumentNullException.
            str = ""
            For i As Integer = 0 To oex.Errors.Count - 1
                str &= oex.Errors.Item(i).Message & " "
            Next
            Throw New Exception(str, oex)

        Catch mex As Exception
            Throw New Exception("GetSchema Error " & mex.Message, mex)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' GetSchema("Columns") の COLUMN_NAME と TYPE_NAME だけを、表の 0 行の SELECT から作る
    ''' </summary>
    Private Function ColumnsOf(ByVal table As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("COLUMN_NAME")
        dt.Columns.Add("TYPE_NAME")
        ' The condition 1 = 0 returns no rows, but the reader still describes every column. Using
        ' disposes the reader and then the command.
        Using cmd As New OdbcCommand("SELECT * FROM " & table & " WHERE 1 = 0", _con, _trn), rd As OdbcDataReader = cmd.ExecuteReader()
            For i As Integer = 0 To rd.FieldCount - 1
                ' Names are lower-cased, so a column "HCD" is stored as "hcd". TYPE_NAME is the
                ' type name the driver reports.
                dt.Rows.Add(rd.GetName(i).ToLower, rd.GetDataTypeName(i))
            Next
        End Using
        Return dt
    End Function

#End Region

End Class
