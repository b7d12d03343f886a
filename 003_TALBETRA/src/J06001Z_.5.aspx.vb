' Loads, saves and checks one yearly record of table JISY07001 on a web form, chosen by the values
' in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which the select and the check object both read, so
' they must be set before any of these methods runs. Sql_Select_Set builds the select, and either
' Data_Set overload runs it and hands the first row to Gamen_Set: one opens and closes its own
' connection and reports errors itself, the other uses a connection the caller opened and throws
' errors back. Data_Update puts a new stamp in gupdchk and runs the update from Sql_Update_Set_01.
' Only when ExecuteSql5 returns a value other than zero does it copy the stamp to gupdchk(1) and
' write the array to Session "UpdChk". Data_Check copies the keys into a ClsCheck object, runs the
' batch check, marks each of thirty screen rows whose error code is found, focuses the first of
' them and opens the error print page.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    '----データセット処理------
    Private Function Data_Set() As Boolean
        ' dr starts as Nothing so that the Finally block can tell whether ExecuteSql2 ever
        ' returned a reader before it tries to dispose one.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SelSRC As String = ""
        ' This overload owns its connection: db is created here, connected inside the Try and
        ' disconnected in Finally, so the caller needs no open connection. The overload below
        ' instead borrows the caller's db and leaves it open.
        Dim db As OdbcDbIf = New OdbcDbIf
        ' The result stays False on every path that ends in the Catch. There the error is shown to
        ' the user through JMsgBox and is not passed on, so the caller sees only False.
        Data_Set = False

        'SQLSERVER用 SQL文取得関数
        SelSRC = Sql_Select_Set()
        '------ｺﾈｸｼｮﾝOPEN-------
        Try
            '      数字はタイムアウト秒（-1はﾃﾞﾌｫﾙﾄ）
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Sql_Select_Set is called before the Try, so the Catch below covers only the connect,
            ' the query, the read and Gamen_Set, not the building of the statement.
            dr = db.ExecuteSql2(SelSRC, -1)
            ' Only the first row is read. The select narrows by year, prefecture and insurer, so
            ' at most one record is expected.
            If dr.HasRows Then
                'データの読み込み
                dr.Read()
                ' Gamen_Set gets the reader already on its first row and must take everything it
                ' needs during this call, because the reader is disposed in Finally right after.
                Gamen_Set(dr)
            End If
            ' True is set whether or not a row was found, so True means the query ran, not that
            ' the screen was filled.
            Data_Set = True
        Catch ex As Exception
            'ｴﾗｰ出力
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect, so it is closed while its connection is
            ' still open. The Nothing test covers a failure in Connect or in ExecuteSql2, when no
            ' reader exists.
            If Not dr Is Nothing Then dr.Dispose()
            '------ｺﾈｸｼｮﾝCLOSE-------
            db.Disconnect()
        End Try
    End Function

    '----データセット処理------
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Unlike the overload above, this one neither connects nor disconnects. The caller opens
        ' db before calling, keeps ownership of it and must close it afterwards.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SelSRC As String = ""


        Data_Set = False
        ' mn1 holds the running method's name for the error log line; both overloads share the
        ' name Data_Set, so the log does not tell them apart.
        Dim mn1 As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        'SQLSERVER用 SQL文取得関数
        SelSRC = Sql_Select_Set()

        Try
            ' Any error from here on goes to the Catch, which logs it and throws it again. The
            ' caller decides what the user sees, whereas the overload above shows JMsgBox itself
            ' and swallows the error.
            dr = db.ExecuteSql2(SelSRC, -1)
            ' If no row matches, the screen keeps its current values and the result is still True.
            If dr.HasRows Then
                'データの読み込み
                dr.Read()

                Gamen_Set(dr)

            End If
            ' There is no Finally in this overload, so the reader is disposed here on the success
            ' path and separately in the Catch on the error path. Either way it is released before
            ' control returns.
            dr.Dispose()

            Data_Set = True

        Catch ex As Exception
            ' dr is still Nothing when ExecuteSql2 itself threw, which is why it is tested before
            ' Dispose.
            If dr IsNot Nothing Then dr.Dispose()
            ' The client address is read through HttpContext.Current, while the browser line just
            ' below uses the page's own Request. Both refer to the same current request.
            Dim xip As String = Web.HttpContext.Current.Request.UserHostAddress
            ' The browser name and its version string are joined with no separator between them.
            Dim xab As String = Request.Browser.Browser + Request.Browser.Version

            ' cm.ErrorLogMessageFormat receives seven values in this order: client address,
            ' browser, guserid, the page name, the method name from mn1, the exception source and
            ' its message. Any change to the format's placeholders has to keep this order.
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, xip, xab, guserid, "J06001Z画", mn1, ex.Source, ex.Message))

            '呼び出し元にエラーを返す
            Throw ex
        End Try


    End Function

    '------データアップデート
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim UpdSRC As String = ""

        ' The result starts False, but every failure below leaves as a thrown exception, so a
        ' caller gets either True or an exception.
        Data_Update = False
        ' mn1 carries the name Data_Update into the log line written in the Catch.
        Dim mn1 As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Date.Now is read once, so the date, the time and the millisecond in the stamp all come
        ' from the same instant. Two separate reads could fall on either side of a second boundary
        ' and pair one second with the millisecond of another.
        Dim dtn As Date = Date.Now
        ' The stamp "yyyy/MM/dd HH:mm:ss" is always 19 characters, and the millisecond adds 3
        ' padded digits, so the string is 22 characters and Substring(0, 20) cannot throw. For
        ' example, millisecond 457 gives 22 characters and the cut keeps only the "4". Millisecond
        ' 7 also gives 22 characters and keeps the "0". The new stamp is set here, before the
        ' update statement below is built.
        gupdchk(0) = dtn.ToString("yyyy/MM/dd HH:mm:ss") & dtn.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'ヘッダー項目取得
        Try
            'SQL関数にてSQL文の取得
            UpdSRC = Sql_Update_Set_01()
            '排他処理か確認
            If db.ExecuteSql5(UpdSRC, -1) = 0 Then
                ' This exception goes to the Catch below, where it is logged and thrown to the
                ' caller. The lines after it are skipped, so gupdchk(1) and Session "UpdChk" keep
                ' their previous stamp while gupdchk(0) already holds the new one.
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Only after a successful update does slot 1 take the new stamp and the array go back
            ' to Session "UpdChk". The next save in this session is then checked against the stamp
            ' just written.
            gupdchk(1) = gupdchk(0)
            'UPDCHKの更新を行う
            Session("UpdChk") = gupdchk
            ' This is the only place the result becomes True, reached after the Session write has
            ' finished.
            Data_Update = True

        Catch ex As Exception
            ' The error is logged in the same layout as in Data_Set, with this method's name, and
            ' is then thrown again so the caller can stop the save.
            Dim xip As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim xab As String = Request.Browser.Browser + Request.Browser.Version

            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, xip, xab, guserid, "J06001Z画", mn1, ex.Source, ex.Message))

            '呼び出し元にエラーを返す
            Throw ex
        End Try

    End Function



    ''' <summary>
    ''' Runs the batch check for the current year, prefecture and insurer and marks every row that
    ''' has an error. Focus goes to the first flagged row in check order, and the error list page is
    ''' opened. Returns True only when every step completed; on an exception the message is shown
    ''' and the result stays False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' chk is created and opened before the Try, so the Finally that calls Close covers only
        ' the steps after Open.
        Dim chk As ClsCheck = New ClsCheck

        '----チェック処理------
        '**バッチチェック...クラス使用
        '**チェックリストTBLはタイトルに対しての項目リストのこと
        'チェック先に必要な値をセットする
        chk.Open()
        ' The check object needs the same keys as the screen record, so these are copied before
        ' any check runs.
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ' gdiv is copied along with the keys, so the check sees the same division value as the
        ' screen.
        chk.gdiv = gdiv

        ' jContl collects the text box that should take focus, and it stays Nothing unless one of
        ' the error blocks below assigns it.
        Dim jContl As TextBox = Nothing

        Try
            'チェックテーブル初期化
            J1042MK.Text = ""
            ' Each checked row has three marker boxes ending in 2MK, 7MK and 8MK, from J1042MK to
            ' J1188MK on the J1 side and from J2042MK to J2188MK on the J2 side. All 90 boxes are
            ' emptied first, so a "CHK" left from an earlier run cannot remain beside a row that
            ' now passes.
            J1047MK.Text = ""
            J1048MK.Text = ""
            J1052MK.Text = ""
            J1057MK.Text = ""
            J1058MK.Text = ""
            J1062MK.Text = ""
            J1067MK.Text = ""
            J1068MK.Text = ""
            J1072MK.Text = ""
            J1077MK.Text = ""
            J1078MK.Text = ""
            J1082MK.Text = ""
            J1087MK.Text = ""
            J1088MK.Text = ""
            J1092MK.Text = ""
            J1097MK.Text = ""
            J1098MK.Text = ""
            J1102MK.Text = ""
            J1107MK.Text = ""
            J1108MK.Text = ""
            J1112MK.Text = ""
            J1117MK.Text = ""
            J1118MK.Text = ""
            J1122MK.Text = ""
            J1127MK.Text = ""
            J1128MK.Text = ""
            J1132MK.Text = ""
            J1137MK.Text = ""
            J1138MK.Text = ""
            J1142MK.Text = ""
            J1147MK.Text = ""
            J1148MK.Text = ""
            J1152MK.Text = ""
            J1157MK.Text = ""
            J1158MK.Text = ""
            J1162MK.Text = ""
            J1167MK.Text = ""
            J1168MK.Text = ""
            J1172MK.Text = ""
            J1177MK.Text = ""
            J1178MK.Text = ""
            J1182MK.Text = ""
            J1187MK.Text = ""
            J1188MK.Text = ""
            ' The J2 boxes follow the same three-box pattern as the J1 boxes above, and each one
            ' is set again only by its own error block below.
            J2042MK.Text = ""
            J2047MK.Text = ""
            J2048MK.Text = ""
            J2052MK.Text = ""
            J2057MK.Text = ""
            J2058MK.Text = ""
            J2062MK.Text = ""
            J2067MK.Text = ""
            J2068MK.Text = ""
            J2072MK.Text = ""
            J2077MK.Text = ""
            J2078MK.Text = ""
            J2082MK.Text = ""
            J2087MK.Text = ""
            J2088MK.Text = ""
            J2092MK.Text = ""
            J2097MK.Text = ""
            J2098MK.Text = ""
            J2102MK.Text = ""
            J2107MK.Text = ""
            J2108MK.Text = ""
            J2112MK.Text = ""
            J2117MK.Text = ""
            J2118MK.Text = ""
            J2122MK.Text = ""
            J2127MK.Text = ""
            J2128MK.Text = ""
            J2132MK.Text = ""
            J2137MK.Text = ""
            J2138MK.Text = ""
            J2142MK.Text = ""
            J2147MK.Text = ""
            J2148MK.Text = ""
            J2152MK.Text = ""
            J2157MK.Text = ""
            J2158MK.Text = ""
            J2162MK.Text = ""
            J2167MK.Text = ""
            J2168MK.Text = ""
            J2172MK.Text = ""
            J2177MK.Text = ""
            J2178MK.Text = ""
            J2182MK.Text = ""
            J2187MK.Text = ""
            J2188MK.Text = ""

            ' The focus target is reset so that only an error from this run can set it.
            jContl = Nothing

            'ワーク削除
            chk.HJERR削()
            ' Both deletions run before J06001ZCHK and HJERR作. The Exist calls below read HJERR,
            ' so this sequence has to stay ahead of the first Exist.
            chk.HJERRW削()

            'チェック
            chk.J06001ZCHK(0)

            ' The value 30 is passed to HJERR作 as it stands; the thirty error blocks below each
            ' read the HJERR table this step prepares.
            chk.HJERR作(30)

            'エラーのとき
            If chk.Exist(1, "EJ06101", "HJERR", "ERRCD", "正誤='△' ") = True Then
                ' Each block asks Exist for a row in HJERR whose ERRCD equals one code and whose
                ' 正誤 column holds '△'. When one is found, it writes "CHK" into the three marker
                ' boxes of one screen row. For example, EJ06101 marks J1042MK, J1047MK and
                ' J1048MK, the first J1 row.
                J1042MK.Text = "CHK"
                J1047MK.Text = "CHK"
                J1048MK.Text = "CHK"
                ' The first flagged row in this order wins, because later blocks only set jContl
                ' while it is still Nothing. The J1042 rows therefore take focus ahead of the
                ' J2042 rows.
                If jContl Is Nothing Then
                    jContl = J104201
                End If

            End If
            ' Codes EJ06101 to EJ06115 map in order to the fifteen J1 rows and to their focus
            ' boxes J104201 to J104215, one code per row.
            If chk.Exist(1, "EJ06102", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1052MK.Text = "CHK"
                J1057MK.Text = "CHK"
                J1058MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104202
                End If

            End If
            If chk.Exist(1, "EJ06103", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1062MK.Text = "CHK"
                J1067MK.Text = "CHK"
                J1068MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104203
                End If

            End If
            If chk.Exist(1, "EJ06104", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1072MK.Text = "CHK"
                J1077MK.Text = "CHK"
                J1078MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104204
                End If

            End If
            If chk.Exist(1, "EJ06105", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1082MK.Text = "CHK"
                J1087MK.Text = "CHK"
                J1088MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104205
                End If

            End If
            If chk.Exist(1, "EJ06106", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1092MK.Text = "CHK"
                J1097MK.Text = "CHK"
                J1098MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104206
                End If

            End If
            If chk.Exist(1, "EJ06107", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1102MK.Text = "CHK"
                J1107MK.Text = "CHK"
                J1108MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104207
                End If

            End If
            If chk.Exist(1, "EJ06108", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1112MK.Text = "CHK"
                J1117MK.Text = "CHK"
                J1118MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104208
                End If

            End If
            If chk.Exist(1, "EJ06109", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1122MK.Text = "CHK"
                J1127MK.Text = "CHK"
                J1128MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104209
                End If

            End If
            If chk.Exist(1, "EJ06110", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1132MK.Text = "CHK"
                J1137MK.Text = "CHK"
                J1138MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104210
                End If

            End If
            If chk.Exist(1, "EJ06111", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1142MK.Text = "CHK"
                J1147MK.Text = "CHK"
                J1148MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104211
                End If

            End If
            If chk.Exist(1, "EJ06112", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1152MK.Text = "CHK"
                J1157MK.Text = "CHK"
                J1158MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104212
                End If

            End If
            If chk.Exist(1, "EJ06113", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1162MK.Text = "CHK"
                J1167MK.Text = "CHK"
                J1168MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104213
                End If

            End If
            If chk.Exist(1, "EJ06114", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1172MK.Text = "CHK"
                J1177MK.Text = "CHK"
                J1178MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104214
                End If

            End If
            If chk.Exist(1, "EJ06115", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J1182MK.Text = "CHK"
                J1187MK.Text = "CHK"
                J1188MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J104215
                End If

            End If
            ' From here on the codes drive the fifteen J2 rows and the focus boxes J204201 to
            ' J204215. These codes are not consecutive: EJ06116 to EJ06122, then EJ06150 and
            ' EJ06151, then EJ06161 to EJ06166. A new row therefore needs its own code, not simply
            ' the next number.
            If chk.Exist(1, "EJ06116", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2042MK.Text = "CHK"
                J2047MK.Text = "CHK"
                J2048MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204201
                End If

            End If
            If chk.Exist(1, "EJ06117", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2052MK.Text = "CHK"
                J2057MK.Text = "CHK"
                J2058MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204202
                End If

            End If
            If chk.Exist(1, "EJ06118", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2062MK.Text = "CHK"
                J2067MK.Text = "CHK"
                J2068MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204203
                End If

            End If
            If chk.Exist(1, "EJ06119", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2072MK.Text = "CHK"
                J2077MK.Text = "CHK"
                J2078MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204204
                End If

            End If
            If chk.Exist(1, "EJ06120", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2082MK.Text = "CHK"
                J2087MK.Text = "CHK"
                J2088MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204205
                End If

            End If
            If chk.Exist(1, "EJ06121", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2092MK.Text = "CHK"
                J2097MK.Text = "CHK"
                J2098MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204206
                End If

            End If
            If chk.Exist(1, "EJ06122", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2102MK.Text = "CHK"
                J2107MK.Text = "CHK"
                J2108MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204207
                End If

            End If
            ' EJ06150 comes straight after EJ06122 and drives the eighth J2 row, J2112MK to
            ' J2118MK, with focus box J204208.
            If chk.Exist(1, "EJ06150", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2112MK.Text = "CHK"
                J2117MK.Text = "CHK"
                J2118MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204208
                End If

            End If
            If chk.Exist(1, "EJ06151", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2122MK.Text = "CHK"
                J2127MK.Text = "CHK"
                J2128MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204209
                End If

            End If
            ' EJ06161 drives the tenth J2 row; no block here checks EJ06152 to EJ06160.
            If chk.Exist(1, "EJ06161", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2132MK.Text = "CHK"
                J2137MK.Text = "CHK"
                J2138MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204210
                End If

            End If
            If chk.Exist(1, "EJ06162", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2142MK.Text = "CHK"
                J2147MK.Text = "CHK"
                J2148MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204211
                End If

            End If
            If chk.Exist(1, "EJ06163", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2152MK.Text = "CHK"
                J2157MK.Text = "CHK"
                J2158MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204212
                End If

            End If
            If chk.Exist(1, "EJ06164", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2162MK.Text = "CHK"
                J2167MK.Text = "CHK"
                J2168MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204213
                End If

            End If
            If chk.Exist(1, "EJ06165", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2172MK.Text = "CHK"
                J2177MK.Text = "CHK"
                J2178MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204214
                End If

            End If
            If chk.Exist(1, "EJ06166", "HJERR", "ERRCD", "正誤='△' ") = True Then
                J2182MK.Text = "CHK"
                J2187MK.Text = "CHK"
                J2188MK.Text = "CHK"
                If jContl Is Nothing Then
                    jContl = J204215
                End If

            End If
            ' When no code is found, focus is left where it was.
            If jContl Is Nothing = False Then
                ' For example, if only EJ06105 and EJ06118 are found, J1082MK to J1088MK and
                ' J2062MK to J2068MK show "CHK". Focus then goes to J104205, because the J1 block
                ' runs first.
                jContl.Focus()
            End If


            ' The parameter object is set and stored in Session before the window opens, so it is
            ' already in Session when the print page is requested. The error print window opens
            ' whether or not any row was flagged.
            pm.gikbn1 = 2
            'ﾊﾟﾗﾒｰﾀの設定
            Session("Param") = pm
            ' The window receives P=ERR1 in its query string and the title given as the second
            ' argument.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True means the check ran to the end and the print window was opened. It does not
            ' mean the data passed, since runs with flagged rows also reach this line.
            Data_Check = True
        Catch ex As Exception
            'ｴﾗｰ出力
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs in Finally, so the check object is released even when a step above
            ' throws.
            chk.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the select for one yearly record. Every column is given the alias "tb1_" plus its
    ''' name, and those aliases are the column names the reader carries into Gamen_Set. Each
    ''' numbered group holds rows 01 to 15, so adding a row means adding a column to every group.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        'SQLSERVER用
        '取得SQL文設定
        Dim SelSRC As String = ""
        ' The statement is built by plain concatenation, one column per line. Every column line
        ' after NENDO starts with its own comma, so a group line can be added or removed without
        ' touching its neighbours.
        SelSRC = "select "
        ' NENDO, TCD and HCD are the key columns, and the where clause at the end filters on the
        ' same three.
        SelSRC = SelSRC + " tb1.NENDO as tb1_NENDO"
        SelSRC = SelSRC + ",tb1.TCD as tb1_TCD"
        SelSRC = SelSRC + ",tb1.HCD as tb1_HCD"
        ' The J2 groups appear in the order J2044, J2045, J2048, J2001, J2040, J2041, J2042,
        ' J2047, which does not follow their numbers. Each group's suffixes run from 01 to 15.
        SelSRC = SelSRC + ",tb1.J204401 as tb1_J204401"
        SelSRC = SelSRC + ",tb1.J204402 as tb1_J204402"
        SelSRC = SelSRC + ",tb1.J204403 as tb1_J204403"

        SelSRC = SelSRC + ",tb1.J204404 as tb1_J204404"
        SelSRC = SelSRC + ",tb1.J204405 as tb1_J204405"
        SelSRC = SelSRC + ",tb1.J204406 as tb1_J204406"

        SelSRC = SelSRC + ",tb1.J204407 as tb1_J204407"
        SelSRC = SelSRC + ",tb1.J204408 as tb1_J204408"
        SelSRC = SelSRC + ",tb1.J204409 as tb1_J204409"

        SelSRC = SelSRC + ",tb1.J204410 as tb1_J204410"
        SelSRC = SelSRC + ",tb1.J204411 as tb1_J204411"
        SelSRC = SelSRC + ",tb1.J204412 as tb1_J204412"

        SelSRC = SelSRC + ",tb1.J204413 as tb1_J204413"
        SelSRC = SelSRC + ",tb1.J204414 as tb1_J204414"
        SelSRC = SelSRC + ",tb1.J204415 as tb1_J204415"

        SelSRC = SelSRC + ",tb1.J204501 as tb1_J204501"
        SelSRC = SelSRC + ",tb1.J204502 as tb1_J204502"
        SelSRC = SelSRC + ",tb1.J204503 as tb1_J204503"

        SelSRC = SelSRC + ",tb1.J204504 as tb1_J204504"
        SelSRC = SelSRC + ",tb1.J204505 as tb1_J204505"
        SelSRC = SelSRC + ",tb1.J204506 as tb1_J204506"

        SelSRC = SelSRC + ",tb1.J204507 as tb1_J204507"
        SelSRC = SelSRC + ",tb1.J204508 as tb1_J204508"
        SelSRC = SelSRC + ",tb1.J204509 as tb1_J204509"

        SelSRC = SelSRC + ",tb1.J204510 as tb1_J204510"
        SelSRC = SelSRC + ",tb1.J204511 as tb1_J204511"
        SelSRC = SelSRC + ",tb1.J204512 as tb1_J204512"

        SelSRC = SelSRC + ",tb1.J204513 as tb1_J204513"
        SelSRC = SelSRC + ",tb1.J204514 as tb1_J204514"
        SelSRC = SelSRC + ",tb1.J204515 as tb1_J204515"


        SelSRC = SelSRC + ",tb1.J204801 as tb1_J204801"
        SelSRC = SelSRC + ",tb1.J204802 as tb1_J204802"
        SelSRC = SelSRC + ",tb1.J204803 as tb1_J204803"

        SelSRC = SelSRC + ",tb1.J204804 as tb1_J204804"
        SelSRC = SelSRC + ",tb1.J204805 as tb1_J204805"
        SelSRC = SelSRC + ",tb1.J204806 as tb1_J204806"

        SelSRC = SelSRC + ",tb1.J204807 as tb1_J204807"
        SelSRC = SelSRC + ",tb1.J204808 as tb1_J204808"
        SelSRC = SelSRC + ",tb1.J204809 as tb1_J204809"

        SelSRC = SelSRC + ",tb1.J204810 as tb1_J204810"
        SelSRC = SelSRC + ",tb1.J204811 as tb1_J204811"
        SelSRC = SelSRC + ",tb1.J204812 as tb1_J204812"

        SelSRC = SelSRC + ",tb1.J204813 as tb1_J204813"
        SelSRC = SelSRC + ",tb1.J204814 as tb1_J204814"
        SelSRC = SelSRC + ",tb1.J204815 as tb1_J204815"


        ' J2001 sits between J2048 and J2040 in this list. Apart from it, the J2 groups carry the
        ' same suffixes as the J1 groups further down.
        SelSRC = SelSRC + ",tb1.J200101 as tb1_J200101"
        SelSRC = SelSRC + ",tb1.J200102 as tb1_J200102"
        SelSRC = SelSRC + ",tb1.J200103 as tb1_J200103"

        SelSRC = SelSRC + ",tb1.J200104 as tb1_J200104"
        SelSRC = SelSRC + ",tb1.J200105 as tb1_J200105"
        SelSRC = SelSRC + ",tb1.J200106 as tb1_J200106"

        SelSRC = SelSRC + ",tb1.J200107 as tb1_J200107"
        SelSRC = SelSRC + ",tb1.J200108 as tb1_J200108"
        SelSRC = SelSRC + ",tb1.J200109 as tb1_J200109"

        SelSRC = SelSRC + ",tb1.J200110 as tb1_J200110"
        SelSRC = SelSRC + ",tb1.J200111 as tb1_J200111"
        SelSRC = SelSRC + ",tb1.J200112 as tb1_J200112"

        SelSRC = SelSRC + ",tb1.J200113 as tb1_J200113"
        SelSRC = SelSRC + ",tb1.J200114 as tb1_J200114"
        SelSRC = SelSRC + ",tb1.J200115 as tb1_J200115"


        SelSRC = SelSRC + ",tb1.J204001 as tb1_J204001"
        SelSRC = SelSRC + ",tb1.J204002 as tb1_J204002"
        SelSRC = SelSRC + ",tb1.J204003 as tb1_J204003"

        SelSRC = SelSRC + ",tb1.J204004 as tb1_J204004"
        SelSRC = SelSRC + ",tb1.J204005 as tb1_J204005"
        SelSRC = SelSRC + ",tb1.J204006 as tb1_J204006"

        SelSRC = SelSRC + ",tb1.J204007 as tb1_J204007"
        SelSRC = SelSRC + ",tb1.J204008 as tb1_J204008"
        SelSRC = SelSRC + ",tb1.J204009 as tb1_J204009"

        SelSRC = SelSRC + ",tb1.J204010 as tb1_J204010"
        SelSRC = SelSRC + ",tb1.J204011 as tb1_J204011"
        SelSRC = SelSRC + ",tb1.J204012 as tb1_J204012"

        SelSRC = SelSRC + ",tb1.J204013 as tb1_J204013"
        SelSRC = SelSRC + ",tb1.J204014 as tb1_J204014"
        SelSRC = SelSRC + ",tb1.J204015 as tb1_J204015"


        SelSRC = SelSRC + ",tb1.J204101 as tb1_J204101"
        SelSRC = SelSRC + ",tb1.J204102 as tb1_J204102"
        SelSRC = SelSRC + ",tb1.J204103 as tb1_J204103"

        SelSRC = SelSRC + ",tb1.J204104 as tb1_J204104"
        SelSRC = SelSRC + ",tb1.J204105 as tb1_J204105"
        SelSRC = SelSRC + ",tb1.J204106 as tb1_J204106"

        SelSRC = SelSRC + ",tb1.J204107 as tb1_J204107"
        SelSRC = SelSRC + ",tb1.J204108 as tb1_J204108"
        SelSRC = SelSRC + ",tb1.J204109 as tb1_J204109"

        SelSRC = SelSRC + ",tb1.J204110 as tb1_J204110"
        SelSRC = SelSRC + ",tb1.J204111 as tb1_J204111"
        SelSRC = SelSRC + ",tb1.J204112 as tb1_J204112"

        SelSRC = SelSRC + ",tb1.J204113 as tb1_J204113"
        SelSRC = SelSRC + ",tb1.J204114 as tb1_J204114"
        SelSRC = SelSRC + ",tb1.J204115 as tb1_J204115"


        ' The J2042 columns share their names with the J2 focus boxes J204201 to J204215 that
        ' Data_Check uses.
        SelSRC = SelSRC + ",tb1.J204201 as tb1_J204201"
        SelSRC = SelSRC + ",tb1.J204202 as tb1_J204202"
        SelSRC = SelSRC + ",tb1.J204203 as tb1_J204203"

        SelSRC = SelSRC + ",tb1.J204204 as tb1_J204204"
        SelSRC = SelSRC + ",tb1.J204205 as tb1_J204205"
        SelSRC = SelSRC + ",tb1.J204206 as tb1_J204206"

        SelSRC = SelSRC + ",tb1.J204207 as tb1_J204207"
        SelSRC = SelSRC + ",tb1.J204208 as tb1_J204208"
        SelSRC = SelSRC + ",tb1.J204209 as tb1_J204209"

        SelSRC = SelSRC + ",tb1.J204210 as tb1_J204210"
        SelSRC = SelSRC + ",tb1.J204211 as tb1_J204211"
        SelSRC = SelSRC + ",tb1.J204212 as tb1_J204212"

        SelSRC = SelSRC + ",tb1.J204213 as tb1_J204213"
        SelSRC = SelSRC + ",tb1.J204214 as tb1_J204214"
        SelSRC = SelSRC + ",tb1.J204215 as tb1_J204215"


        SelSRC = SelSRC + ",tb1.J204701 as tb1_J204701"
        SelSRC = SelSRC + ",tb1.J204702 as tb1_J204702"
        SelSRC = SelSRC + ",tb1.J204703 as tb1_J204703"

        SelSRC = SelSRC + ",tb1.J204704 as tb1_J204704"
        SelSRC = SelSRC + ",tb1.J204705 as tb1_J204705"
        SelSRC = SelSRC + ",tb1.J204706 as tb1_J204706"

        SelSRC = SelSRC + ",tb1.J204707 as tb1_J204707"
        SelSRC = SelSRC + ",tb1.J204708 as tb1_J204708"
        SelSRC = SelSRC + ",tb1.J204709 as tb1_J204709"

        SelSRC = SelSRC + ",tb1.J204710 as tb1_J204710"
        SelSRC = SelSRC + ",tb1.J204711 as tb1_J204711"
        SelSRC = SelSRC + ",tb1.J204712 as tb1_J204712"

        SelSRC = SelSRC + ",tb1.J204713 as tb1_J204713"
        SelSRC = SelSRC + ",tb1.J204714 as tb1_J204714"
        SelSRC = SelSRC + ",tb1.J204715 as tb1_J204715"


        ' The J1 groups follow in the order J1040, J1041, J1042, J1044, J1045, J1047, J1048. There
        ' is no J1043 or J1046 group, and no J1 counterpart of J2001.
        SelSRC = SelSRC + ",tb1.J104001 as tb1_J104001"
        SelSRC = SelSRC + ",tb1.J104002 as tb1_J104002"
        SelSRC = SelSRC + ",tb1.J104003 as tb1_J104003"

        SelSRC = SelSRC + ",tb1.J104004 as tb1_J104004"
        SelSRC = SelSRC + ",tb1.J104005 as tb1_J104005"
        SelSRC = SelSRC + ",tb1.J104006 as tb1_J104006"

        SelSRC = SelSRC + ",tb1.J104007 as tb1_J104007"
        SelSRC = SelSRC + ",tb1.J104008 as tb1_J104008"
        SelSRC = SelSRC + ",tb1.J104009 as tb1_J104009"

        SelSRC = SelSRC + ",tb1.J104010 as tb1_J104010"
        SelSRC = SelSRC + ",tb1.J104011 as tb1_J104011"
        SelSRC = SelSRC + ",tb1.J104012 as tb1_J104012"

        SelSRC = SelSRC + ",tb1.J104013 as tb1_J104013"
        SelSRC = SelSRC + ",tb1.J104014 as tb1_J104014"
        SelSRC = SelSRC + ",tb1.J104015 as tb1_J104015"


        SelSRC = SelSRC + ",tb1.J104101 as tb1_J104101"
        SelSRC = SelSRC + ",tb1.J104102 as tb1_J104102"
        SelSRC = SelSRC + ",tb1.J104103 as tb1_J104103"

        SelSRC = SelSRC + ",tb1.J104104 as tb1_J104104"
        SelSRC = SelSRC + ",tb1.J104105 as tb1_J104105"
        SelSRC = SelSRC + ",tb1.J104106 as tb1_J104106"

        SelSRC = SelSRC + ",tb1.J104107 as tb1_J104107"
        SelSRC = SelSRC + ",tb1.J104108 as tb1_J104108"
        SelSRC = SelSRC + ",tb1.J104109 as tb1_J104109"

        SelSRC = SelSRC + ",tb1.J104110 as tb1_J104110"
        SelSRC = SelSRC + ",tb1.J104111 as tb1_J104111"
        SelSRC = SelSRC + ",tb1.J104112 as tb1_J104112"

        SelSRC = SelSRC + ",tb1.J104113 as tb1_J104113"
        SelSRC = SelSRC + ",tb1.J104114 as tb1_J104114"
        SelSRC = SelSRC + ",tb1.J104115 as tb1_J104115"


        ' The J1042 columns share their names with the J1 focus boxes J104201 to J104215 that
        ' Data_Check uses.
        SelSRC = SelSRC + ",tb1.J104201 as tb1_J104201"
        SelSRC = SelSRC + ",tb1.J104202 as tb1_J104202"
        SelSRC = SelSRC + ",tb1.J104203 as tb1_J104203"

        SelSRC = SelSRC + ",tb1.J104204 as tb1_J104204"
        SelSRC = SelSRC + ",tb1.J104205 as tb1_J104205"
        SelSRC = SelSRC + ",tb1.J104206 as tb1_J104206"

        SelSRC = SelSRC + ",tb1.J104207 as tb1_J104207"
        SelSRC = SelSRC + ",tb1.J104208 as tb1_J104208"
        SelSRC = SelSRC + ",tb1.J104209 as tb1_J104209"

        SelSRC = SelSRC + ",tb1.J104210 as tb1_J104210"
        SelSRC = SelSRC + ",tb1.J104211 as tb1_J104211"
        SelSRC = SelSRC + ",tb1.J104212 as tb1_J104212"

        SelSRC = SelSRC + ",tb1.J104213 as tb1_J104213"
        SelSRC = SelSRC + ",tb1.J104214 as tb1_J104214"
        SelSRC = SelSRC + ",tb1.J104215 as tb1_J104215"


        SelSRC = SelSRC + ",tb1.J104401 as tb1_J104401"
        SelSRC = SelSRC + ",tb1.J104402 as tb1_J104402"
        SelSRC = SelSRC + ",tb1.J104403 as tb1_J104403"

        SelSRC = SelSRC + ",tb1.J104404 as tb1_J104404"
        SelSRC = SelSRC + ",tb1.J104405 as tb1_J104405"
        SelSRC = SelSRC + ",tb1.J104406 as tb1_J104406"

        SelSRC = SelSRC + ",tb1.J104407 as tb1_J104407"
        SelSRC = SelSRC + ",tb1.J104408 as tb1_J104408"
        SelSRC = SelSRC + ",tb1.J104409 as tb1_J104409"

        SelSRC = SelSRC + ",tb1.J104410 as tb1_J104410"
        SelSRC = SelSRC + ",tb1.J104411 as tb1_J104411"
        SelSRC = SelSRC + ",tb1.J104412 as tb1_J104412"

        SelSRC = SelSRC + ",tb1.J104413 as tb1_J104413"
        SelSRC = SelSRC + ",tb1.J104414 as tb1_J104414"
        SelSRC = SelSRC + ",tb1.J104415 as tb1_J104415"

        SelSRC = SelSRC + ",tb1.J104501 as tb1_J104501"
        SelSRC = SelSRC + ",tb1.J104502 as tb1_J104502"
        SelSRC = SelSRC + ",tb1.J104503 as tb1_J104503"

        SelSRC = SelSRC + ",tb1.J104504 as tb1_J104504"
        SelSRC = SelSRC + ",tb1.J104505 as tb1_J104505"
        SelSRC = SelSRC + ",tb1.J104506 as tb1_J104506"

        SelSRC = SelSRC + ",tb1.J104507 as tb1_J104507"
        SelSRC = SelSRC + ",tb1.J104508 as tb1_J104508"
        SelSRC = SelSRC + ",tb1.J104509 as tb1_J104509"

        SelSRC = SelSRC + ",tb1.J104510 as tb1_J104510"
        SelSRC = SelSRC + ",tb1.J104511 as tb1_J104511"
        SelSRC = SelSRC + ",tb1.J104512 as tb1_J104512"

        SelSRC = SelSRC + ",tb1.J104513 as tb1_J104513"
        SelSRC = SelSRC + ",tb1.J104514 as tb1_J104514"
        SelSRC = SelSRC + ",tb1.J104515 as tb1_J104515"


        SelSRC = SelSRC + ",tb1.J104701 as tb1_J104701"
        SelSRC = SelSRC + ",tb1.J104702 as tb1_J104702"
        SelSRC = SelSRC + ",tb1.J104703 as tb1_J104703"

        SelSRC = SelSRC + ",tb1.J104704 as tb1_J104704"
        SelSRC = SelSRC + ",tb1.J104705 as tb1_J104705"
        SelSRC = SelSRC + ",tb1.J104706 as tb1_J104706"

        SelSRC = SelSRC + ",tb1.J104707 as tb1_J104707"
        SelSRC = SelSRC + ",tb1.J104708 as tb1_J104708"
        SelSRC = SelSRC + ",tb1.J104709 as tb1_J104709"

        SelSRC = SelSRC + ",tb1.J104710 as tb1_J104710"
        SelSRC = SelSRC + ",tb1.J104711 as tb1_J104711"
        SelSRC = SelSRC + ",tb1.J104712 as tb1_J104712"

        SelSRC = SelSRC + ",tb1.J104713 as tb1_J104713"
        SelSRC = SelSRC + ",tb1.J104714 as tb1_J104714"
        SelSRC = SelSRC + ",tb1.J104715 as tb1_J104715"

        SelSRC = SelSRC + ",tb1.J104801 as tb1_J104801"
        SelSRC = SelSRC + ",tb1.J104802 as tb1_J104802"
        SelSRC = SelSRC + ",tb1.J104803 as tb1_J104803"

        SelSRC = SelSRC + ",tb1.J104804 as tb1_J104804"
        SelSRC = SelSRC + ",tb1.J104805 as tb1_J104805"
        SelSRC = SelSRC + ",tb1.J104806 as tb1_J104806"

        SelSRC = SelSRC + ",tb1.J104807 as tb1_J104807"
        SelSRC = SelSRC + ",tb1.J104808 as tb1_J104808"
        SelSRC = SelSRC + ",tb1.J104809 as tb1_J104809"

        SelSRC = SelSRC + ",tb1.J104810 as tb1_J104810"
        SelSRC = SelSRC + ",tb1.J104811 as tb1_J104811"
        SelSRC = SelSRC + ",tb1.J104812 as tb1_J104812"

        SelSRC = SelSRC + ",tb1.J104813 as tb1_J104813"
        SelSRC = SelSRC + ",tb1.J104814 as tb1_J104814"
        SelSRC = SelSRC + ",tb1.J104815 as tb1_J104815"


        ' These single columns sit outside the 15-row groups and are read once per record.
        SelSRC = SelSRC + ",tb1.J0012 as tb1_J0012"
        SelSRC = SelSRC + ",tb1.J0019 as tb1_J0019"

        ' J1201, J1202, J1207, J1208 and J1205 form one set, and J2201, J2202, J2207, J2208 and
        ' J2205 form its J2 counterpart. In each set the 05 column comes last, out of numeric
        ' order.
        SelSRC = SelSRC + ",tb1.J1201 as tb1_J1201"
        SelSRC = SelSRC + ",tb1.J1202 as tb1_J1202"
        SelSRC = SelSRC + ",tb1.J1207 as tb1_J1207"
        SelSRC = SelSRC + ",tb1.J1208 as tb1_J1208"
        SelSRC = SelSRC + ",tb1.J1205 as tb1_J1205"

        SelSRC = SelSRC + ",tb1.J2201 as tb1_J2201"
        SelSRC = SelSRC + ",tb1.J2202 as tb1_J2202"
        SelSRC = SelSRC + ",tb1.J2207 as tb1_J2207"
        SelSRC = SelSRC + ",tb1.J2208 as tb1_J2208"
        SelSRC = SelSRC + ",tb1.J2205 as tb1_J2205"

        ' UPDCHK is read with the data so that the record's current check value is available when
        ' the screen is filled.
        SelSRC = SelSRC + ",tb1.UPDCHK as tb1_UPDCHK"

        ' tb1 is the alias that every column above refers to, and the where clause below uses it
        ' too.
        SelSRC = SelSRC + " from JISY07001 as tb1"
        '''''''''''''''''''''''''''''''''''''
        'WHERE区作成
        ''''''''''''''''''''''''''
        SelSRC = SelSRC + "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        ' NENDO is compared with a quoted string, while TCD and HCD are written as bare numbers.
        ' With prefecture 13 and insurer 5, this part reads "and tb1.TCD = 13 and tb1.HCD = 5".
        ' The doubled spaces the concatenation leaves have no effect on the statement.
        SelSRC = SelSRC + " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SelSRC = SelSRC + " " & " and " & " tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " "

        ' Written with leading zeros, these numbers still mean 1 and 299. An insurer number
        ' outside that range returns no row, and Data_Set then leaves the screen unfilled.
        SelSRC = SelSRC + " and  tb1.HCD between 001 and 299 "

        ' 04 is compared as the number 4, so only rows whose DIV equals 4 are read.
        SelSRC = SelSRC + " and  tb1.DIV = 04"

        ' The semicolon ends the statement, so any further condition has to be appended before
        ' this line.
        SelSRC = SelSRC + ";"

        ' Only the text is returned; nothing runs here, and each Data_Set overload executes it on
        ' its own connection.
        Return SelSRC

    End Function

End Class
