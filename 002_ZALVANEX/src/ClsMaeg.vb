' Creates key-only rows in monthly-report tables before their input screens open, so the screens
' can later update a row that already exists. BET前 takes every value as an argument and loops over
' the chosen insurers, while GA0前 reads the public fields, which must be set first. Both methods
' look for an existing row for the month and insert only when none is found, building CHKKEY
' through ChkKey. Any failure is rethrown with the method name put in front of the original
' message, and the original exception is kept as the inner one.
Imports System.Data.Odbc
Imports System.Reflection

''' <summary>
''' 事業月報・別添１の入力前処理：入力画面を開く前に、その月・保険者のデータ行（キーだけの行）を用意する。
''' 呼び出し側は Open / Close をしないので、各メソッドが自分で接続して切断する。
''' </summary>
Public Class ClsMaeg


#Region " 公開変数（GA0前 の前に設定する） "
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Compared with TUKI when checking for an existing row, and stored in TUKI on insert.
    ''' </summary>
    Public gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Stored in NENDO and used as the year part of CHKKEY.
    ''' </summary>
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
#End Region

#Region " メソッド定義 "

    ''' <summary>
    ''' 別添１（HENKT01, HENKT12…125）の入力前処理：選んだ保険者ごとに、その年月の行がなければキー行を追加する。
    ''' gSEL = 0 は gHCD だけ、それ以外は保険者マスタの SEL = 1 の保険者（どちらも gSHCD～gEHCD の範囲）。
    ''' </summary>
    Public Function BET前(ByVal gTBL As String, ByVal gNENDO As Date, ByVal gNENGETU As Date, _
                          ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gDIV As Integer, _
                          ByVal gSEL As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Dim db As New OdbcDbIf
        Dim SQL As String

        '保険者マスタ取得
        Dim prm As New List(Of Object) From {gTCD}
        ' Placeholders are added to prm in the same order they appear in the SQL (TCD, optional
        ' HCD, then the range bounds), so the two must stay in step.
        SQL = "Select TCD, HCD From 保険者マスタ Where TCD = ?"
        If gSEL = 0 Then
            SQL &= " And HCD = ?"
            prm.Add(gHCD)
        Else
            SQL &= " And SEL = 1"
        End If
        ' The range applies in both modes, so with gSEL = 0 a gHCD outside gSHCD..gEHCD finds no
        ' insurer and nothing is inserted.
        SQL &= " And HCD Between ? And ? Order By HCD"
        prm.Add(gSHCD)
        prm.Add(gEHCD)
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            Dim hoken As DataTable = db.ExecuteParam(SQL, prm.ToArray)
            For Each r As DataRow In hoken.Rows
                Dim tcd As Integer = CInt(r("TCD"))
                Dim hcd As Integer = CInt(r("HCD"))
                ' The existence check keys on TUKI, TCD, HCD and DIV, so the same insurer and
                ' month with a different DIV gets its own row.
                If db.ExecuteParam("Select HCD From " & gTBL & " Where TUKI = ? And TCD = ? And HCD = ? And DIV = ?",
                                   gNENGETU, tcd, hcd, gDIV).Rows.Count = 0 Then
                    ' The new row gets SEL 0 and the current time as CDATE; every data column is
                    ' left to its table default.
                    db.ExecuteParam("Insert Into " & gTBL & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) Values (?, ?, ?, ?, ?, ?, 0, now())",
                                    gNENDO, gNENGETU, tcd, hcd, gDIV, ChkKey(gNENDO, gNENGETU, tcd, hcd, gDIV))
                End If
            Next
            db.Disconnect()
            Return True
        Catch ex As Exception
            ' The message reads like "BET前 original message". The original exception stays as
            ' InnerException.
            Throw New Exception($"{MethodBase.GetCurrentMethod.Name} {ex.Message}", ex)
        Finally
            ' On an exception Disconnect is skipped, and Dispose is then the only cleanup.
            db.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' 月報Ａ表の入力前処理：公開変数の年月・保険者の GETUA0 行がなければキー行を追加する。
    ''' </summary>
    Public Function GA0前(ByVal mode As Integer) As Boolean
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Unlike BET前, this check does not include DIV. An existing GETUA0 row for the month
            ' with any DIV stops the insert.
            If db.ExecuteParam("Select HCD From GETUA0 Where TUKI = ? And TCD = ? And HCD = ?",
                               gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).Rows.Count = 0 Then
                db.ExecuteParam("Insert Into GETUA0 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) Values (?, ?, ?, ?, ?, ?, 0, now())",
                                gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv,
                                ChkKey(gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv))
            End If
            db.Disconnect()
            Return True
        Catch ex As Exception
            Throw New Exception($"{MethodBase.GetCurrentMethod.Name} {ex.Message}", ex)
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>チェックキー：年度yyyy＋年月yyyyMM＋都道府県2桁＋保険者3桁＋区分2桁</summary>
    Private Function ChkKey(ByVal nendo As Date, ByVal tuki As Date, ByVal tcd As Integer, ByVal hcd As Integer, ByVal div As Integer) As String
        ' Worked example: NENDO 2023-04-01, TUKI 2023-05-01, TCD 13, HCD 5, DIV 1 gives
        ' "2023"+"202305"+"13"+"005"+"01" = "20232023051300501", 17 characters.
        Return nendo.ToString("yyyy") & tuki.ToString("yyyyMM") & tcd.ToString("d2") & hcd.ToString("d3") & div.ToString("d2")
    End Function

#End Region

End Class
