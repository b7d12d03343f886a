' Keeps the monthly-report status rows in 状況F (DIV G or B) and 状況県F (the prefecture row, HCD 0),
' and the per-form data-presence table 月年有無表, in step as processing moves through input, check,
' print and report stages. Each public method hands a lambda to Run, which opens its own
' connection, runs the steps and disconnects, so callers get True or a wrapped exception. Most
' methods turn the month argument into the first of the month with Tuki, and fiscal-year keys come
' from Nendo. Insert helpers add a row only when none exists, so they can be called repeatedly.
' The FD-load methods take their list of months and insurers from SRTWKDSP through Torikomi.
Imports System.Data.Odbc
Imports System.Reflection

''' <summary>
''' 事業月報の状況クラス：状況F（DIV 'G' 月報 / 'B' 別添１）、状況県F（都道府県の行、HCD 0）と
''' 月年有無表（様式ごとのデータ有無）を保守する。引数の順は 都道府県番号, 保険者番号, 年月 …。
''' 呼び出し側は Open しないので、各メソッドが自分で接続して切断する。
''' </summary>
Public Class GanClass

#Region " 内部処理 "

    ''' <summary>状況F・状況県F の段階フラグと日時（画面入力で最初からやり直す）</summary>
    Private Const RESET_FLG As String = ",ﾁｪｯｸ未F = 0, 印刷F = 0, 集計F = 0, ﾌﾛｯﾋﾟｨF = 0, 完了F = 0" &
                                        ",ﾁｪｯｸ日付 = Null, ﾁｪｯｸ時間 = Null, 印刷日付 = Null, 印刷時間 = Null"

    ''' <summary>メソッドごとに接続して、処理を実行して切断する</summary>
    Private Function Run(ByVal name As String, ByVal job As Action(Of OdbcDbIf)) As Boolean
        ' The job runs on this single connection. Disconnect is skipped on failure, but Dispose in
        ' Finally always runs, so a normal return always yields True.
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            job(db)
            db.Disconnect()
            Return True
        Catch ex As Exception
            ' The message starts with the public method name, for example "GS画 " followed by the
            ' inner message, and the original exception is kept as InnerException.
            Throw New Exception(name & " " & ex.Message, ex)
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>年月の年度（4月始まり、１月１日で持つ）</summary>
    Private Function Nendo(ByVal pTuki As Date) As Date
        ' Only the year matters; month and day are fixed at 1. A March month in year Y gives
        ' January 1 of Y-1, and an April month gives January 1 of Y.
        Return New Date(If(pTuki.Month >= 4, pTuki.Year, pTuki.Year - 1), 1, 1)
    End Function

    ''' <summary>月初めの日付にする</summary>
    Private Function Tuki(ByVal pTuki As Object) As Date
        ' The day is dropped, so any day in a month maps to the 1st, matching the TUKI keys; a
        ' value CDate cannot convert throws inside Run.
        Dim d As Date = CDate(pTuki)
        Return New Date(d.Year, d.Month, 1)
    End Function

    ''' <summary>
    ''' 対象の保険者番号。gSEL = 0 は gHCD だけ、それ以外は保険者マスタの SEL = 1 の保険者（どちらも gSHCD～gEHCD の範囲）
    ''' </summary>
    Private Function Hokensya(ByVal db As OdbcDbIf, ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gSEL As Integer,
                              ByVal gSHCD As Integer, ByVal gEHCD As Integer) As List(Of Integer)
        Dim list As New List(Of Integer)
        If gSEL = 0 Then
            ' A single insurer is returned only if it lies within the range, so a number outside
            ' it gives an empty list and the caller's loop does nothing.
            If gHCD >= gSHCD AndAlso gHCD <= gEHCD Then list.Add(gHCD)
            Return list
        End If
        ' Any gSEL other than 0 reads the selection flags from the master, returned in HCD order.
        Dim dt As DataTable = db.ExecuteParam("Select HCD From 保険者マスタ Where TCD = ? And SEL = 1 And HCD Between ? And ? Order By HCD", gTCD, gSHCD, gEHCD)
        For Each r As DataRow In dt.Rows
            list.Add(CInt(r("HCD")))
        Next
        Return list
    End Function

    ''' <summary>状況F の行がなければ追加する</summary>
    Private Sub JyoukyouSaku(ByVal db As OdbcDbIf, ByVal pDiv As String, ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date)
        ' Existence is checked on the full key TUKI, TCD, HCD, DIV, so repeat calls leave an
        ' existing row untouched. A new row starts with every stage flag at 0 and NENDO from
        ' Nendo.
        If db.ExecuteParam("Select HCD From 状況F Where TUKI = ? And TCD = ? And HCD = ? And DIV = ?", gTUKI, gTCD, gHCD, pDiv).Rows.Count = 0 Then
            db.ExecuteParam("Insert Into 状況F (NENDO, TUKI, TCD, HCD, DIV, 前処理F, 画面F, 更新F, 集計F, ﾁｪｯｸF, ﾁｪｯｸ未F, 印刷F, ﾌﾛｯﾋﾟｨF, 完了F)" &
                            " Values (?, ?, ?, ?, ?, 0, 0, 0, 0, 0, 0, 0, 0, 0)", Nendo(gTUKI), gTUKI, gTCD, gHCD, pDiv)
        End If
    End Sub

    ''' <summary>画面入力済：前処理F・画面F を 1、更新F・ﾁｪｯｸF は 1 なら 1 のまま、ほかは gFLG。後の段階は戻す</summary>
    Private Sub JyoukyouGamen(ByVal db As OdbcDbIf, ByVal pDiv As String, ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gFLG As Integer)
        ' The Case expressions keep 更新F and ﾁｪｯｸF at 1 once set; otherwise they take gFLG. For
        ' example, 更新F 0 with gFLG 1 becomes 1, and 更新F 1 with gFLG 0 stays 1. RESET_FLG then
        ' clears every later stage flag and the check and print timestamps. If no row exists,
        ' nothing changes.
        db.ExecuteParam("Update 状況F Set 前処理F = 1, 画面F = 1" &
                        ",更新F = Case When 更新F = 1 Then 1 Else ? End" &
                        ",ﾁｪｯｸF = Case When ﾁｪｯｸF = 1 Then 1 Else ? End" & RESET_FLG &
                        " Where TUKI = ? And TCD = ? And HCD = ? And DIV = ?", gFLG, gFLG, gTUKI, gTCD, gHCD, pDiv)
    End Sub

    ''' <summary>印刷の日時を入れる</summary>
    Private Sub JyoukyouInsatu(ByVal db As OdbcDbIf, ByVal pDiv As String, ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date)
        ' Only the timestamps are set, and 印刷F is left unchanged; the time is stored as HH:mm:ss
        ' text.
        db.ExecuteParam("Update 状況F Set 印刷日付 = ?, 印刷時間 = ? Where TUKI = ? And TCD = ? And HCD = ? And DIV = ?",
                        Date.Today, Now.ToString("HH:mm:ss"), gTUKI, gTCD, gHCD, pDiv)
    End Sub

    ''' <summary>状況県F（都道府県の行 HCD 0, DIV 'G'）の項目を更新する</summary>
    Private Sub KenUpdate(ByVal db As OdbcDbIf, ByVal gTCD As Integer, ByVal gTUKI As Date, ByVal pSet As String, ByVal ParamArray values() As Object)
        ' The values for pSet's placeholders come first and the key is appended after them,
        ' matching the SQL, where the Set placeholders precede the Where ones. For example, GSK印
        ' produces the parameters date, time, month, TCD.
        Dim prm As New List(Of Object)(values)
        prm.Add(gTUKI)
        prm.Add(gTCD)
        db.ExecuteParam("Update 状況県F Set " & pSet & " Where TUKI = ? And TCD = ? And HCD = 0 And DIV = 'G'", prm.ToArray)
    End Sub

    ''' <summary>FD 読込みで取り込んだ 年月・都道府県・保険者・様式（FPDCLASSg.SRTWKDSP_CRT が作る）</summary>
    Private Function Torikomi(ByVal db As OdbcDbIf) As DataTable
        ' Distinct covers month, TCD, HCD and KIND, so an insurer-month appears once per KIND
        ' value; GSKCLF removes repeated months itself.
        Return db.ExecuteParam("Select Distinct TUKI, NENDO, TCD, HCD, KIND From SRTWKDSP Order By TUKI, TCD, HCD")
    End Function

#End Region

#Region " 状況F（月報 DIV 'G'） "

    ''' <summary>状況F作成（gSEL = 0 はその保険者、それ以外は選択した保険者）</summary>
    Public Function GS作(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer) As Boolean
        Return Run("GS作", Sub(db)
                               ' The range 0 to 999 lets any single insurer number through the
                               ' filter.
                               For Each h In Hokensya(db, gTCD, gHCD, gSEL, 0, 999)
                                   JyoukyouSaku(db, "G", gTCD, h, Tuki(gTUKI))
                               Next
                           End Sub)
    End Function

    ''' <summary>全保険者の状況F作成</summary>
    Public Function GS作ALL(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer) As Boolean
        Return Run("GS作ALL", Sub(db)
                                  ' Ignores gHCD and gSEL and takes every master insurer numbered
                                  ' 1 to 887 in the prefecture.
                                  For Each r As DataRow In db.ExecuteParam("Select HCD From 保険者マスタ Where TCD = ? And HCD Between 1 And 887 Order By HCD", gTCD).Rows
                                      JyoukyouSaku(db, "G", gTCD, CInt(r("HCD")), Tuki(gTUKI))
                                  Next
                              End Sub)
    End Function

    ''' <summary>前処理済（前処理F = 1）</summary>
    Public Function GS前(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer) As Boolean
        Return Run("GS前", Sub(db)
                               For Each h In Hokensya(db, gTCD, gHCD, gSEL, 0, 999)
                                   ' Marks only rows that already exist; no row is created here.
                                   db.ExecuteParam("Update 状況F Set 前処理F = 1 Where TUKI = ? And TCD = ? And HCD = ? And DIV = 'G'", Tuki(gTUKI), gTCD, h)
                               Next
                           End Sub)
    End Function

    ''' <summary>画面入力済（入力画面の戻る）。gFLG は更新F・ﾁｪｯｸF に入れる値</summary>
    Public Function GS画(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gFLG As Integer) As Boolean
        Return Run("GS画", Sub(db) JyoukyouGamen(db, "G", gTCD, gHCD, Tuki(gTUKI), gFLG))
    End Function

    ''' <summary>印刷日時（保険者メニュー）</summary>
    Public Function GS印1(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer,
                          ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Return Run("GS印1", Sub(db)
                                For Each h In Hokensya(db, gTCD, gHCD, gSEL, gSHCD, gEHCD)
                                    JyoukyouInsatu(db, "G", gTCD, h, Tuki(gTUKI))
                                Next
                            End Sub)
    End Function

    ''' <summary>印刷日時（都道府県→保険者メニュー）</summary>
    Public Function GS印2(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer,
                          ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        ' Does the same work as GS印1; only the name in error messages differs.
        Return Run("GS印2", Sub(db)
                                For Each h In Hokensya(db, gTCD, gHCD, gSEL, gSHCD, gEHCD)
                                    JyoukyouInsatu(db, "G", gTCD, h, Tuki(gTUKI))
                                Next
                            End Sub)
    End Function

    ''' <summary>特殊チェック実行済：集計F = 1（データ入出力が 特ﾁｪｯｸF として読む）。g複数F = 1 は選択した保険者</summary>
    Public Function GS特(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal g複数F As Integer) As Boolean
        Return Run("GS特", Sub(db)
                               ' The range 1 to 887 keeps HCD 0 and the total codes out, even when
                               ' a single insurer is given.
                               For Each h In Hokensya(db, gTCD, gHCD, g複数F, 1, 887)
                                   db.ExecuteParam("Update 状況F Set 集計F = 1 Where TUKI = ? And TCD = ? And HCD = ? And DIV = 'G'", Tuki(gTUKI), gTCD, h)
                               Next
                           End Sub)
    End Function

    ''' <summary>都道府県への報告済（開始年月～終了年月の各月）：ﾌﾛｯﾋﾟｨF・完了F を 1、報告日付</summary>
    Public Function GS完(ByVal gTCD As Object, ByVal gHCD As Object, ByVal gSTUKI As Object, ByVal gETUKI As Object) As Boolean
        Return Run("GS完", Sub(db)
                               ' Both ends are turned into month starts and the end is inclusive:
                               ' a January start and a March end process three months. A start
                               ' after the end processes nothing. Each month's row is created
                               ' first, so the update always has a row to change.
                               Dim t As Date = Tuki(gSTUKI)
                               Do While t <= Tuki(gETUKI)
                                   JyoukyouSaku(db, "G", CInt(gTCD), CInt(gHCD), t)
                                   db.ExecuteParam("Update 状況F Set ﾌﾛｯﾋﾟｨF = 1, 完了F = 1, 報告日付 = ? Where TUKI = ? And TCD = ? And HCD = ? And DIV = 'G'",
                                                   Date.Today, t, CInt(gTCD), CInt(gHCD))
                                   t = t.AddMonths(1)
                               Loop
                           End Sub)
    End Function

    ''' <summary>
    ''' FD 読込みした保険者・月の状況F：画面入力済と同じ段階にする（gTYPE 1:固定長 2:CSV）
    ''' </summary>
    Public Function GSF作(ByVal gTYPE As Integer) As Boolean
        Return Run("GSF作", Sub(db)
                                For Each r As DataRow In Torikomi(db).Rows
                                    Dim h As Integer = CInt(r("HCD"))
                                    ' Insurer numbers outside 1 to 887, such as the 0, 888 and 999
                                    ' total codes, are skipped, so only single-insurer rows are
                                    ' touched.
                                    If h < 1 OrElse h > 887 Then Continue For
                                    JyoukyouSaku(db, "G", CInt(r("TCD")), h, CDate(r("TUKI")))
                                    ' gFLG 1 sets 更新F and ﾁｪｯｸF to 1 for each loaded month and
                                    ' clears the later stages.
                                    JyoukyouGamen(db, "G", CInt(r("TCD")), h, CDate(r("TUKI")), 1)
                                Next
                            End Sub)
    End Function

#End Region

#Region " 状況F（別添１ DIV 'B'） "

    ''' <summary>
    ''' The DIV B methods match their DIV G counterparts, with the same ranges and helpers.
    ''' </summary>
    Public Function HT作(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer) As Boolean
        Return Run("HT作", Sub(db)
                               For Each h In Hokensya(db, gTCD, gHCD, gSEL, 0, 999)
                                   JyoukyouSaku(db, "B", gTCD, h, Tuki(gTUKI))
                               Next
                           End Sub)
    End Function

    Public Function HT前(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer) As Boolean
        Return Run("HT前", Sub(db)
                               For Each h In Hokensya(db, gTCD, gHCD, gSEL, 0, 999)
                                   db.ExecuteParam("Update 状況F Set 前処理F = 1 Where TUKI = ? And TCD = ? And HCD = ? And DIV = 'B'", Tuki(gTUKI), gTCD, h)
                               Next
                           End Sub)
    End Function

    Public Function HT画(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gFLG As Integer) As Boolean
        Return Run("HT画", Sub(db) JyoukyouGamen(db, "B", gTCD, gHCD, Tuki(gTUKI), gFLG))
    End Function

    Public Function HT印(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date, ByVal gSEL As Integer,
                         ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Return Run("HT印", Sub(db)
                               For Each h In Hokensya(db, gTCD, gHCD, gSEL, gSHCD, gEHCD)
                                   JyoukyouInsatu(db, "B", gTCD, h, Tuki(gTUKI))
                               Next
                           End Sub)
    End Function

#End Region

#Region " 状況県F（都道府県の行） "

    ''' <summary>状況県F作成</summary>
    Public Function GSK作(ByVal gTCD As Integer, ByVal gTUKI As Date) As Boolean
        Return Run("GSK作", Sub(db)
                                ' The check and the insert use month, prefecture, HCD 0 and DIV G,
                                ' the same key that KenUpdate updates.
                                If db.ExecuteParam("Select TCD From 状況県F Where TUKI = ? And TCD = ? And HCD = 0 And DIV = 'G'", Tuki(gTUKI), gTCD).Rows.Count = 0 Then
                                    db.ExecuteParam("Insert Into 状況県F (NENDO, TUKI, TCD, HCD, DIV, 保険者F, 集計F, ﾁｪｯｸF, 印刷F, ﾌﾛｯﾋﾟｨF, 完了F)" &
                                                    " Values (?, ?, ?, 0, 'G', 0, 0, 0, 0, 0, 0)", Nendo(Tuki(gTUKI)), Tuki(gTUKI), gTCD)
                                End If
                            End Sub)
    End Function

    ''' <summary>件数更新：報告対象（報告マスタ.G_ADD = 1）の保険者がすべて報告済なら 保険者F = 1</summary>
    Public Function GSK件(ByVal gTCD As Integer, ByVal gTUKI As Date) As Boolean
        Return Run("GSK件", Sub(db)
                                ' Count(*) counts report-target rows in 報告マスタ. The left join keeps
                                ' targets with no status row for the month, and those count as not
                                ' completed.
                                Dim dt As DataTable = db.ExecuteParam(
                                    "Select Count(*) As 件母, Sum(Case When jo.完了F = 1 Then 1 Else 0 End) As 件子" &
                                    " From 報告マスタ As ho Left Join 状況F As jo On jo.TCD = ho.TCD And jo.HCD = ho.HCD And jo.TUKI = ? And jo.DIV = 'G'" &
                                    " Where ho.TCD = ? And ho.HCD Between 1 And 887 And ho.G_ADD = 1", Tuki(gTUKI), gTCD)
                                Dim taisyo As Integer = CInt(dt.Rows(0)("件母"))
                                ' Sum returns Null when there are no targets, so Null is read as
                                ' 0.
                                Dim kanryo As Integer = If(IsDBNull(dt.Rows(0)("件子")), 0, CInt(dt.Rows(0)("件子")))
                                ' For example, 5 targets with 5 completed gives 保険者F 1; 5 targets
                                ' with 4 completed, or no targets at all, gives 0.
                                KenUpdate(db, gTCD, Tuki(gTUKI), "保険者F = ?", If(taisyo > 0 AndAlso kanryo = taisyo, 1, 0))
                            End Sub)
    End Function

    ''' <summary>状況更新：保険者処理が済んだら集計の段階（集計F = 1）にする</summary>
    Public Function GSK更(ByVal gTCD As Integer, ByVal gTUKI As Date) As Boolean
        ' Leaves 集計F unchanged unless 保険者F is already 1, so it has an effect only after GSK件 has
        ' found every target completed.
        Return Run("GSK更", Sub(db) KenUpdate(db, gTCD, Tuki(gTUKI), "集計F = Case When 保険者F = 1 Then 1 Else 集計F End"))
    End Function

    ''' <summary>集計済：チェック・印刷・報告の段階を戻し、集計F = 1</summary>
    Public Function GSK集(ByVal gTCD As Integer, ByVal gTUKI As Date) As Boolean
        ' Unlike GSK戻, which sets ﾁｪｯｸF to 1, this clears it back to 0.
        Return Run("GSK集", Sub(db) KenUpdate(db, gTCD, Tuki(gTUKI),
                                             "集計F = 1, ﾁｪｯｸF = 0, 印刷F = 0, ﾌﾛｯﾋﾟｨF = 0, 完了F = 0, ﾁｪｯｸ日付 = Null, ﾁｪｯｸ時間 = Null, 印刷日付 = Null, 印刷時間 = Null"))
    End Function

    ''' <summary>印刷日時</summary>
    Public Function GSK印(ByVal gTCD As Integer, ByVal gTUKI As Date) As Boolean
        Return Run("GSK印", Sub(db) KenUpdate(db, gTCD, Tuki(gTUKI), "印刷日付 = ?, 印刷時間 = ?", Date.Today, Now.ToString("HH:mm:ss")))
    End Function

    ''' <summary>計の入力画面で登録して戻った：入力済（ﾁｪｯｸF = 1、一括チェックができる）にし、印刷以降の段階を戻す</summary>
    Public Function GSK戻(ByVal gTCD As Integer, ByVal gTUKI As Date) As Boolean
        Return Run("GSK戻", Sub(db) KenUpdate(db, gTCD, Tuki(gTUKI),
                                             "ﾁｪｯｸF = 1, 印刷F = 0, ﾌﾛｯﾋﾟｨF = 0, 完了F = 0, ﾁｪｯｸ日付 = Null, ﾁｪｯｸ時間 = Null, 印刷日付 = Null, 印刷時間 = Null"))
    End Function

    ''' <summary>国への報告済：ﾌﾛｯﾋﾟｨF・完了F を 1</summary>
    Public Function GSK完(ByVal gTCD As Integer, ByVal gTUKI As Date) As Boolean
        Return Run("GSK完", Sub(db)
                                ' GSK作 runs through Run on its own connection, so the prefecture
                                ' row exists before this connection updates it.
                                GSK作(gTCD, gTUKI)
                                KenUpdate(db, gTCD, Tuki(gTUKI), "ﾌﾛｯﾋﾟｨF = 1, 完了F = 1")
                            End Sub)
    End Function

    ''' <summary>
    ''' FD 読込みで保険者のデータが変わった月の状況県F：集計からやり直す（解析ファイル作成）
    ''' </summary>
    Public Function GSKCLF(ByVal gTCD As Object) As Boolean
        Return Run("GSKCLF", Sub(db)
                                 ' Torikomi returns a month once per insurer and KIND, so done
                                 ' keeps each month to a single reset. The prefecture always comes
                                 ' from the argument, not from the row's TCD.
                                 Dim done As New List(Of Date)
                                 For Each r As DataRow In Torikomi(db).Rows
                                     Dim t As Date = CDate(r("TUKI"))
                                     If done.Contains(t) Then Continue For
                                     done.Add(t)
                                     KenUpdate(db, CInt(gTCD), t,
                                               "集計F = 0, ﾁｪｯｸF = 0, 印刷F = 0, ﾌﾛｯﾋﾟｨF = 0, 完了F = 0, ﾁｪｯｸ日付 = Null, ﾁｪｯｸ時間 = Null, 印刷日付 = Null, 印刷時間 = Null")
                                 Next
                             End Sub)
    End Function

#End Region

#Region " 月年有無表（様式ごとのデータ有無） "

    ''' <summary>
    ''' 様式ごとのデータ有無：FLG01 Ａ表, FLG02 Ｂ表, FLG03 Ｃ表, FLG04 Ｄ表, FLG05 Ｅ表, FLG06 Ｆ表,
    ''' FLG07 前年度Ｂ表, FLG08 前年度Ｅ表（４月・５月に前年度の年度で入ったもの）
    ''' </summary>
    Private ReadOnly UmuSql() As String = {
        "GETUA0|", "GETUB0|Not", "GETUC0|", "GETUD0|", "GETUE0|Not", "GETUF0|", "GETUB0|", "GETUE0|"}

    ''' <summary>月年有無表の行がなければ追加する</summary>
    Private Sub UmuSaku(ByVal db As OdbcDbIf, ByVal gTUKI As Date, ByVal gTCD As Integer, ByVal gHCD As Integer)
        ' A new row has TOTAL and all 30 flags at 0; DIV 1 is the only division these methods read
        ' or write.
        If db.ExecuteParam("Select TCD From 月年有無表 Where TUKI = ? And TCD = ? And HCD = ? And DIV = 1", gTUKI, gTCD, gHCD).Rows.Count = 0 Then
            Dim cols As String = ""
            Dim vals As String = ""
            ' The column list and the value list are built in step, giving ", FLG01" through ",
            ' FLG30" and thirty matching ", 0" entries.
            For i As Integer = 1 To 30
                cols &= ", FLG" & i.ToString("00")
                vals &= ", 0"
            Next
            db.ExecuteParam("Insert Into 月年有無表 (NENDO, TUKI, TCD, HCD, DIV, TOTAL" & cols & ") Values (?, ?, ?, ?, 1, 0" & vals & ")",
                            Nendo(gTUKI), gTUKI, gTCD, gHCD)
        End If
    End Sub

    ''' <summary>月報データ（GETU*）の有無から月年有無表のフラグを入れ直す</summary>
    Private Sub UmuKousin(ByVal db As OdbcDbIf, ByVal gTUKI As Date, ByVal gTCD As Integer, ByVal gHCD As Integer)
        Dim sets As String = ""
        Dim prm As New List(Of Object)
        For i As Integer = 0 To UmuSql.Length - 1
            ' Each entry has the form table|modifier, where the modifier is empty or Not and is
            ' placed before the previous-year condition. FLG02 and FLG05 therefore count only
            ' current-year B and E rows, and FLG07 and FLG08 count only previous-year ones.
            Dim p() As String = UmuSql(i).Split("|"c)
            Dim cond As String = ""
            ' For example, a row with TUKI in April of year Y and NENDO in year Y-1 meets the
            ' condition, so it counts toward FLG07 and not FLG02.
            If p(0) = "GETUB0" OrElse p(0) = "GETUE0" Then
                ' 前年度Ｂ表・Ｅ表：４月・５月で年度の年が年月の年と違う
                cond = " And " & p(1) & " (Extract(Month From TUKI) In (4, 5) And Extract(Year From NENDO) <> Extract(Year From TUKI))"
            End If
            ' Limit 1 caps the inner count, so each flag becomes 1 when at least one matching row
            ' exists and 0 otherwise.
            sets &= If(sets = "", "", ", ") & "FLG" & (i + 1).ToString("00") &
                    " = (Select Count(*) From (Select 1 From " & p(0) & " Where TUKI = ? And TCD = ? And HCD = ?" & cond & " Limit 1) As x)"
            ' Each subquery takes its own month, TCD and HCD; the outer key is appended once after
            ' the loop, giving 8 × 3 + 3 = 27 values.
            prm.AddRange({gTUKI, gTCD, gHCD})
        Next
        prm.AddRange({gTUKI, gTCD, gHCD})
        db.ExecuteParam("Update 月年有無表 Set " & sets & " Where TUKI = ? And TCD = ? And HCD = ? And DIV = 1", prm.ToArray)
        ' TOTAL is recomputed after the flags change, so it reflects the new values.
        UmuTotal(db, gTUKI, gTCD, gHCD)
    End Sub

    ''' <summary>TOTAL = FLG01～FLG08 の合計</summary>
    Private Sub UmuTotal(ByVal db As OdbcDbIf, ByVal gTUKI As Date, ByVal gTCD As Integer, ByVal gHCD As Integer)
        ' Only FLG01 to FLG08 are summed, so TOTAL is between 0 and 8 when those flags hold 0 or
        ' 1.
        db.ExecuteParam("Update 月年有無表 Set TOTAL = FLG01 + FLG02 + FLG03 + FLG04 + FLG05 + FLG06 + FLG07 + FLG08" &
                        " Where TUKI = ? And TCD = ? And HCD = ? And DIV = 1", gTUKI, gTCD, gHCD)
    End Sub

    ''' <summary>月報有無ファイル作成</summary>
    Public Function GAN作成(ByVal gMODE As Integer, ByVal gTUKI As Date, ByVal gTCD As Integer, ByVal gHCD As Integer) As Boolean
        ' Only makes sure the row exists; the flags are left as they are.
        Return Run("GAN作成", Sub(db) UmuSaku(db, Tuki(gTUKI), gTCD, gHCD))
    End Function

    ''' <summary>月報有無ファイル更新</summary>
    Public Function GAN更新(ByVal gMODE As Integer, ByVal gTUKI As Date, ByVal gTCD As Integer, ByVal gHCD As Integer) As Boolean
        Return Run("GAN更新", Sub(db)
                                  ' The row is created first because UmuKousin only updates.
                                  UmuSaku(db, Tuki(gTUKI), gTCD, gHCD)
                                  UmuKousin(db, Tuki(gTUKI), gTCD, gHCD)
                              End Sub)
    End Function

    ''' <summary>都道府県の全保険者の月報有無ファイル作成・更新</summary>
    Public Function GAN作成ALL(ByVal gMODE As Integer, ByVal gTUKI As Date, ByVal gTCD As Integer, ByVal gHCD As Integer) As Boolean
        Return Run("GAN作成ALL", Sub(db)
                                     ' Every master insurer numbered 1 to 887 in the prefecture
                                     ' has its row created and refreshed, all on one connection.
                                     For Each r As DataRow In db.ExecuteParam("Select HCD From 保険者マスタ Where TCD = ? And HCD Between 1 And 887 Order By HCD", gTCD).Rows
                                         UmuSaku(db, Tuki(gTUKI), gTCD, CInt(r("HCD")))
                                         UmuKousin(db, Tuki(gTUKI), gTCD, CInt(r("HCD")))
                                     Next
                                 End Sub)
    End Function

    ''' <summary>
    ''' 計の月報有無ファイル作成：gHCD 0 県計（1～887）、999 市町村計（1～299）、888 組合計（300～887）の
    ''' 保険者のどれかにデータがあればフラグを 1
    ''' </summary>
    Public Function GAN集作(ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gTUKI As Date) As Boolean
        ' For example, gHCD 999 gives the range 1 to 299 and 888 gives 300 to 887; any other
        ' value, including 0, keeps 1 to 887.
        Dim st As Integer = 1
        Dim ed As Integer = 887
        If gHCD = 999 Then ed = 299
        If gHCD = 888 Then st = 300
        Return Run("GAN集作", Sub(db)
                                  UmuSaku(db, Tuki(gTUKI), gTCD, gHCD)
                                  Dim sets As String = ""
                                  For i As Integer = 1 To 30
                                      Dim f As String = "FLG" & i.ToString("00")
                                      ' For each of the 30 flags, the aggregate row takes the
                                      ' maximum over insurers in range for the same month and
                                      ' prefecture, so a single insurer with 1 makes it 1, and
                                      ' Coalesce turns no rows into 0. It reads the insurer rows
                                      ' as stored and does not refresh them.
                                      sets &= If(sets = "", "", ", ") & f & " = Coalesce((Select Max(m." & f & ") From 月年有無表 As m" &
                                              " Where m.TUKI = 月年有無表.TUKI And m.TCD = 月年有無表.TCD And m.DIV = 1 And m.HCD Between " & st & " And " & ed & "), 0)"
                                  Next
                                  db.ExecuteParam("Update 月年有無表 Set " & sets & " Where TUKI = ? And TCD = ? And HCD = ? And DIV = 1", Tuki(gTUKI), gTCD, gHCD)
                                  ' TOTAL then sums FLG01 to FLG08 of the aggregate row.
                                  UmuTotal(db, Tuki(gTUKI), gTCD, gHCD)
                              End Sub)
    End Function

    ''' <summary>FD 読込みした保険者・月の月報有無ファイルを更新する（gSTYM 読込開始年月）</summary>
    Public Function GANFD作(ByVal gSTYM As Object) As Boolean
        Return Run("GANFD作", Sub(db)
                                  ' Each distinct month, prefecture, insurer and KIND from the
                                  ' loaded data is processed, so an insurer-month with several
                                  ' KIND values is refreshed more than once with the same result.
                                  For Each r As DataRow In Torikomi(db).Rows
                                      UmuSaku(db, CDate(r("TUKI")), CInt(r("TCD")), CInt(r("HCD")))
                                      UmuKousin(db, CDate(r("TUKI")), CInt(r("TCD")), CInt(r("HCD")))
                                  Next
                              End Sub)
    End Function

#End Region

End Class
