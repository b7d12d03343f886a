''' <summary>
''' 実績報告の状況クラス（NORRABEX の ClsBan と同じ役割）。
''' 状況F（保険者ごと。DIV 'J'、鍼灸・あん摩マッサージの照会分は DIV 'S'）、
''' 状況県F（都道府県計。HCD 0、DIV 'J'）と実績有無表（様式ごとの実績有無 FLGnn）を保守する。
''' 呼び出し側は Open しない。各メソッドが自分で接続し、切断する。
''' ただし FPDCLASSjH30 を渡す JAN作成・JAN更新 は、取込処理が開いているその接続（dbj、トランザクション中）で実行する。
''' 引数 gSEL = 0 は gHCD の保険者だけ、それ以外は保険者マスタ.SEL = 1 の保険者。どちらも gSHCD～gEHCD の範囲内に限る。
''' </summary>
Public Class ClsJan

    ''' <summary>
    ''' Used only to write a log line when a method catches a failure and returns False instead of
    ''' throwing.
    ''' </summary>
    Dim cm As New ClsCommon

    ''' <summary>
    ''' 実績有無表の列と、その様式の台帳（データがあれば 1）。
    ''' 列, 台帳, 台帳の絞込み（NENDO・TCD・HCD のほかに様式を分ける DIV・KBN）
    ''' </summary>
    Private Shared ReadOnly JAN台帳(,) As String = {
        {"FLG01", "JISY041", ""},
        {"FLG02", "JISY05", ""},
        {"FLG03", "JISNB", ""},
        {"FLG04", "JISNC11", ""},
        {"FLG05", "JISNC2", ""},
        {"FLG06", "JISNG", ""},
        {"FLG07", "JISY06", "DIV = 0"},
        {"FLG08", "JISY061", "DIV = 0"},
        {"FLG09", "JISY062", "DIV = 0"},
        {"FLG10", "JISY08F121", ""},
        {"FLG11", "JISY08F221", ""},
        {"FLG12", "JISY08F31", ""},
        {"FLG13", "JISY08F41", ""},
        {"FLG14", "JISY081", ""},
        {"FLG15", "JISY082", ""},
        {"FLG16", "JISY083", ""},
        {"FLG17", "JISY09F11", ""},
        {"FLG18", "JISY09F21", ""},
        {"FLG19", "JISY09F31", ""},
        {"FLG20", "JISY09F41", ""},
        {"FLG21", "JISY091", ""},
        {"FLG22", "JISY08F111", ""},
        {"FLG23", "JISY08A", ""},
        {"FLG24", "JISY07001", "DIV = 0"},
        {"FLG25", "JISY07011", "DIV = 0"},
        {"FLG26", "JISY07021", "DIV = 0"},
        {"FLG27", "JISY07031", "DIV = 0"},
        {"FLG28", "JISY10", "DIV = 0"},
        {"FLG29", "JISY101", "DIV = 0"},
        {"FLG30", "JISY102", "DIV = 0"},
        {"FLG31", "JISY11", ""},
        {"FLG32", "JISY12", "DIV = 0"},
        {"FLG33", "JISY21", ""},
        {"FLG35", "JISY01", ""},
        {"FLG36", "JISY012", ""},
        {"FLG37", "JISK04", ""},
        {"FLG38", "JISK04B", ""},
        {"FLG39", "JISK042", ""},
        {"FLG40", "JISK042B", ""},
        {"FLG41", "JISY07001C", ""},
        {"FLG42", "JISNC12", ""},
        {"FLG43", "JISNC13", ""},
        {"FLG44", "JISY0812", ""},
        {"FLG45", "JISY0822", ""},
        {"FLG46", "JISY0832", ""},
        {"FLG47", "JISY0813", ""},
        {"FLG48", "JISY0823", ""},
        {"FLG49", "JISY0833", ""},
        {"FLG50", "JISY0814", ""},
        {"FLG51", "JISY0824", ""},
        {"FLG52", "JISY0834", ""},
        {"FLG53", "JISY0912", ""},
        {"FLG54", "JISY08F211", ""},
        {"FLG55", "JISY08B", ""},
        {"FLG56", "JISY0913", ""},
        {"FLG57", "JISY08F21C", ""},
        {"FLG58", "JISY0812A", ""},
        {"FLG59", "JISY0914", ""},
        {"FLG60", "JISY09F21A", ""},
        {"FLG61", "JISY0912A", ""},
        {"FLG62", "JISY07041", ""},
        {"FLG63", "JISY08F11A", ""},
        {"FLG64", "JISY08F21A", ""},
        {"FLG65", "JISY08F31A", ""},
        {"FLG66", "JISY08F41A", ""},
        {"FLG67", "JISY07001A", ""},
        {"FLG68", "JISY10A", ""},
        {"FLG69", "JISY06", "DIV = 1"},
        {"FLG70", "JISY061", "DIV = 1"},
        {"FLG71", "JISY062", "DIV = 1"},
        {"FLG72", "JISY08F11B", ""},
        {"FLG73", "JISY08F21B", ""},
        {"FLG74", "JISY08F31B", ""},
        {"FLG75", "JISY08F41B", ""},
        {"FLG76", "JISY07001", "DIV = 1"},
        {"FLG77", "JISY07001B", ""},
        {"FLG78", "JISY07011", "DIV = 1"},
        {"FLG79", "JISY07021", "DIV = 1"},
        {"FLG80", "JISY07031", "DIV = 1"},
        {"FLG81", "JISY10", "DIV = 1"},
        {"FLG82", "JISY10B", ""},
        {"FLG83", "JISY101", "DIV = 1"},
        {"FLG84", "JISY102", "DIV = 1"},
        {"FLG85", "JISY07001", "DIV = 2"},
        {"FLG86", "JISY07001", "DIV = 3"},
        {"FLG87", "JISY10", "DIV = 2"},
        {"FLG88", "JISY10", "DIV = 3"},
        {"FLG201", "JISY08F11C", ""},
        {"FLG202", "JISY092", ""},
        {"FLG203", "JISY08F21D", ""},
        {"FLG204", "JISY0922", ""},
        {"FLG205", "JISY08F21E", ""},
        {"FLG206", "JISY0923", ""},
        {"FLG207", "JISY08F31C", ""},
        {"FLG208", "JISY0932", ""},
        {"FLG209", "JISY08F31D", ""},
        {"FLG210", "JISY0933", ""},
        {"FLG211", "JISY08F41C", ""},
        {"FLG212", "JISY093", ""},
        {"FLG213", "JISY08F21F", ""},
        {"FLG214", "JISY09F21B", ""},
        {"FLG215", "JISY07001", "DIV = 4"},
        {"FLG216", "JISY07011", "DIV = 2"},
        {"FLG217", "JISY07021", "DIV = 2"},
        {"FLG218", "JISY07031", "DIV = 2"},
        {"FLG219", "JISY08KF711", "KBN = '7111'"},
        {"FLG220", "JISY08K7", "KBN = '7111'"},
        {"FLG221", "JISY08KF711", "KBN = '7112'"},
        {"FLG222", "JISY08K7", "KBN = '7112'"},
        {"FLG223", "JISY08KF721", "KBN = '7211'"},
        {"FLG224", "JISY08KF721", "KBN = '7211Z'"},
        {"FLG225", "JISY08K7", "KBN = '7211'"},
        {"FLG226", "JISY08KF721", "KBN = '7212'"},
        {"FLG227", "JISY08KF721", "KBN = '7212Z'"},
        {"FLG228", "JISY08K7", "KBN = '7212'"},
        {"FLG229", "JISY08KF721", "KBN = '7221'"},
        {"FLG230", "JISY08K7", "KBN = '7221'"},
        {"FLG231", "JISY08KF721", "KBN = '7222'"},
        {"FLG232", "JISY08K7", "KBN = '7222'"},
        {"FLG233", "JISY08KF731", "KBN = '7311'"},
        {"FLG234", "JISY08K7", "KBN = '7311'"},
        {"FLG235", "JISY08KF731", "KBN = '7312'"},
        {"FLG236", "JISY08K7", "KBN = '7312'"},
        {"FLG237", "JISY08KF731", "KBN = '7321'"},
        {"FLG238", "JISY08K7", "KBN = '7321'"},
        {"FLG239", "JISY08KF731", "KBN = '7322'"},
        {"FLG240", "JISY08K7", "KBN = '7322'"},
        {"FLG241", "JISY08KF741", "KBN = '7411'"},
        {"FLG242", "JISY08K7", "KBN = '7411'"},
        {"FLG243", "JISY08KF741", "KBN = '7412'"},
        {"FLG244", "JISY08K7", "KBN = '7412'"},
        {"FLG245", "JISY07011", "DIV = 3"},
        {"FLG246", "JISY07011", "DIV = 4"},
        {"FLG247", "JISY07011", "DIV = 5"},
        {"FLG248", "JISY1011", "DIV = 0"},
        {"FLG249", "JISY1011", "DIV = 1"},
        {"FLG250", "JISY08KF711", "KBN = '7113'"},
        {"FLG251", "JISY08K7", "KBN = '7113'"},
        {"FLG252", "JISY08KF721", "KBN = '7213'"},
        {"FLG253", "JISY08KF721", "KBN = '7213Z'"},
        {"FLG254", "JISY08K7", "KBN = '7213'"},
        {"FLG255", "JISY08KF721", "KBN = '7223'"},
        {"FLG256", "JISY08K7", "KBN = '7223'"},
        {"FLG257", "JISY08KF731", "KBN = '7313'"},
        {"FLG258", "JISY08K7", "KBN = '7313'"},
        {"FLG259", "JISY08KF731", "KBN = '7323'"},
        {"FLG260", "JISY08K7", "KBN = '7323'"},
        {"FLG261", "JISY08KF741", "KBN = '7413'"},
        {"FLG262", "JISY08K7", "KBN = '7413'"},
        {"FLG263", "JISY07011", "DIV = 6"},
        {"FLG264", "JISY07011", "DIV = 7"},
        {"FLG265", "JISY07011", "DIV = 8"},
        {"FLG266", "JISY08KF711", "KBN = '7114'"},
        {"FLG267", "JISY08K7", "KBN = '7114'"},
        {"FLG268", "JISY08KF721", "KBN = '7214'"},
        {"FLG269", "JISY08KF721", "KBN = '7214Z'"},
        {"FLG270", "JISY08K7", "KBN = '7214'"},
        {"FLG271", "JISY08KF721", "KBN = '7224'"},
        {"FLG272", "JISY08K7", "KBN = '7224'"},
        {"FLG273", "JISY08KF731", "KBN = '7314'"},
        {"FLG274", "JISY08K7", "KBN = '7314'"},
        {"FLG275", "JISY08KF731", "KBN = '7324'"},
        {"FLG276", "JISY08K7", "KBN = '7324'"},
        {"FLG277", "JISY08KF741", "KBN = '7414'"},
        {"FLG278", "JISY08K7", "KBN = '7414'"},
        {"FLG279", "JISY08KF711", "KBN = '7115'"},
        {"FLG280", "JISY08K7", "KBN = '7115'"},
        {"FLG281", "JISY08KF721", "KBN = '7215'"},
        {"FLG282", "JISY08KF721", "KBN = '7215Z'"},
        {"FLG283", "JISY08K7", "KBN = '7215'"},
        {"FLG284", "JISY08KF721", "KBN = '7225'"},
        {"FLG285", "JISY08K7", "KBN = '7225'"},
        {"FLG286", "JISY08KF731", "KBN = '7315'"},
        {"FLG287", "JISY08K7", "KBN = '7315'"},
        {"FLG288", "JISY08KF731", "KBN = '7325'"},
        {"FLG289", "JISY08K7", "KBN = '7325'"},
        {"FLG290", "JISY08KF741", "KBN = '7415'"},
        {"FLG291", "JISY08K7", "KBN = '7415'"},
        {"FLG301", "JISY08KF711", "KBN = '7116'"},
        {"FLG302", "JISY08K7", "KBN = '7116'"},
        {"FLG303", "JISY08KF721", "KBN = '7216'"},
        {"FLG304", "JISY08KF721", "KBN = '7216Z'"},
        {"FLG305", "JISY08K7", "KBN = '7216'"},
        {"FLG306", "JISY08KF721", "KBN = '7226'"},
        {"FLG307", "JISY08K7", "KBN = '7226'"},
        {"FLG308", "JISY08KF731", "KBN = '7316'"},
        {"FLG309", "JISY08K7", "KBN = '7316'"},
        {"FLG310", "JISY08KF731", "KBN = '7326'"},
        {"FLG311", "JISY08K7", "KBN = '7326'"},
        {"FLG312", "JISY08KF741", "KBN = '7416'"},
        {"FLG313", "JISY08K7", "KBN = '7416'"},
        {"FLG314", "JISY08F121Z", ""},
        {"FLG315", "JISY08KF711", "KBN = '7117'"},
        {"FLG316", "JISY08K7", "KBN = '7117'"},
        {"FLG317", "JISY08KF711", "KBN = '7118'"},
        {"FLG318", "JISY08K7", "KBN = '7118'"},
        {"FLG319", "JISY08KF711", "KBN = '7119'"},
        {"FLG320", "JISY08K7", "KBN = '7119'"},
        {"FLG321", "JISY08KF721", "KBN = '7217'"},
        {"FLG322", "JISY08KF721", "KBN = '7217Z'"},
        {"FLG323", "JISY08K7", "KBN = '7217'"},
        {"FLG324", "JISY08KF721", "KBN = '7218'"},
        {"FLG325", "JISY08KF721", "KBN = '7218Z'"},
        {"FLG326", "JISY08K7", "KBN = '7218'"},
        {"FLG327", "JISY08KF721", "KBN = '7219'"},
        {"FLG328", "JISY08KF721", "KBN = '7219Z'"},
        {"FLG329", "JISY08K7", "KBN = '7219'"},
        {"FLG330", "JISY08KF721", "KBN = '7227'"},
        {"FLG331", "JISY08K7", "KBN = '7227'"},
        {"FLG332", "JISY08KF721", "KBN = '7228'"},
        {"FLG333", "JISY08K7", "KBN = '7228'"},
        {"FLG334", "JISY08KF721", "KBN = '7229'"},
        {"FLG335", "JISY08K7", "KBN = '7229'"},
        {"FLG336", "JISY08KF731", "KBN = '7317'"},
        {"FLG337", "JISY08K7", "KBN = '7317'"},
        {"FLG338", "JISY08KF731", "KBN = '7318'"},
        {"FLG339", "JISY08K7", "KBN = '7318'"},
        {"FLG340", "JISY08KF731", "KBN = '7319'"},
        {"FLG341", "JISY08K7", "KBN = '7319'"},
        {"FLG342", "JISY08KF731", "KBN = '7327'"},
        {"FLG343", "JISY08K7", "KBN = '7327'"},
        {"FLG344", "JISY08KF731", "KBN = '7328'"},
        {"FLG345", "JISY08K7", "KBN = '7328'"},
        {"FLG346", "JISY08KF731", "KBN = '7329'"},
        {"FLG347", "JISY08K7", "KBN = '7329'"},
        {"FLG348", "JISY08KF741", "KBN = '7417'"},
        {"FLG349", "JISY08K7", "KBN = '7417'"},
        {"FLG350", "JISY08KF741", "KBN = '7418'"},
        {"FLG351", "JISY08K7", "KBN = '7418'"},
        {"FLG352", "JISY08KF741", "KBN = '7419'"},
        {"FLG353", "JISY08K7", "KBN = '7419'"},
        {"FLG354", "JISY07011", "DIV = 9"},
        {"FLG355", "JISY07011", "DIV = 10"},
        {"FLG356", "JISY07011", "DIV = 11"},
        {"FLG357", "JISY1011", "DIV = 2"},
        {"FLG358", "JISY1011", "DIV = 3"},
        {"FLG359", "JISY12", "DIV = 1"},
        {"FLG360", "JISY08KF711", "KBN = '711A'"},
        {"FLG361", "JISY08K7", "KBN = '711A'"},
        {"FLG362", "JISY08KF721", "KBN = '721A'"},
        {"FLG363", "JISY08KF721", "KBN = '721AZ'"},
        {"FLG364", "JISY08K7", "KBN = '721A'"},
        {"FLG365", "JISY08KF721", "KBN = '722A'"},
        {"FLG366", "JISY08K7", "KBN = '722A'"},
        {"FLG367", "JISY08KF731", "KBN = '731A'"},
        {"FLG368", "JISY08K7", "KBN = '731A'"},
        {"FLG369", "JISY08KF731", "KBN = '732A'"},
        {"FLG370", "JISY08K7", "KBN = '732A'"},
        {"FLG371", "JISY08KF741", "KBN = '741A'"},
        {"FLG372", "JISY08K7", "KBN = '741A'"},
        {"FLG373", "JISY07011", "DIV = 12"},
        {"FLG374", "JISY07011", "DIV = 13"},
        {"FLG375", "JISY07011", "DIV = 14"}
    }

#Region " 状況F（保険者） "

    ''' <summary>
    ''' 状況F作成（DIV 'J' の行がない保険者に追加する）
    ''' </summary>
    Function JS作(gNENDO As Date, gTCD As Integer, gHCD As Integer, gSEL As Integer, _
                  gSHCD As Integer, gEHCD As Integer) As Boolean
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' 保険者一覧 supplies the insurers, so gSEL, gHCD and the gSHCD–gEHCD range decide which
            ' ones are examined. An empty list leaves the table untouched and still returns True.
            For Each dr As DataRow In 保険者一覧(db, gTCD, gHCD, gSEL, gSHCD, gEHCD).Rows
                '状況Fレコードがなければ、追加する
                If db.ExecuteParam("Select HCD From 状況F Where NENDO = ? And TCD = ? And HCD = ? And DIV = 'J'", _
                                   日付(gNENDO), dr("TCD"), dr("HCD")).Rows.Count = 0 Then
                    ' New rows start with TUKI Null and every stage flag at 0. An insurer that
                    ' already has a DIV 'J' row for the year is skipped, so calling JS作 again adds
                    ' nothing.
                    db.ExecuteParam("Insert Into 状況F (NENDO, TUKI, TCD, HCD, DIV, 前処理F, 画面F, 更新F, 集計F, ﾁｪｯｸF, ﾁｪｯｸ未F, 印刷F, ﾌﾛｯﾋﾟｨF, 完了F)" & _
                                    " Values (?, Null, ?, ?, 'J', 0, 0, 0, 0, 0, 0, 0, 0, 0)", _
                                    日付(gNENDO), dr("TCD"), dr("HCD"))
                End If
            Next
            db.Disconnect()
            ' True is set only after every insurer has been handled. Any exception from the query
            ' or the insert skips this line and is logged with the method name, so the caller gets
            ' False rather than an exception.
            rtn = True

        Catch ex As Exception
            cm.LogWrite("ClsJan.JS作 " & ex.Message)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況Fの画面Fを更新する処理（入力・登録した）。
    ''' 前処理F・画面F = 1、更新F・ﾁｪｯｸF = gFLG（1 は 1 のまま）、以降の段階（ﾁｪｯｸ未F・印刷F・集計F・ﾌﾛｯﾋﾟｨF・完了F）と
    ''' ﾁｪｯｸ日付・時間、印刷日付・時間をクリアする。行のない保険者は何もしない
    ''' </summary>
    Function JS画(gNENDO As Date, gTCD As Integer, gHCD As Integer, gFLG As Integer, _
                  gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        Dim strSet As String
        strSet = "前処理F = 1"
        strSet &= ",画面F = 1"
        ' The Case keeps a flag that is already 1. With gFLG = 0, a row holding 更新F = 1 stays 1
        ' and a row holding 0 stays 0; with gFLG = 1 both become 1. ﾁｪｯｸF on the next line follows
        ' the same rule.
        strSet &= ",更新F = Case When 更新F = 1 Then 1 Else ? End"
        strSet &= ",ﾁｪｯｸF = Case When ﾁｪｯｸF = 1 Then 1 Else ? End"
        strSet &= ",ﾁｪｯｸ未F = 0"
        strSet &= ",印刷F = 0"
        strSet &= ",集計F = 0"
        strSet &= ",ﾌﾛｯﾋﾟｨF = 0"
        strSet &= ",完了F = 0"
        strSet &= ",ﾁｪｯｸ日付 = Null"
        strSet &= ",ﾁｪｯｸ時間 = Null"
        strSet &= ",印刷日付 = Null"
        strSet &= ",印刷時間 = Null"
        ' gFLG is passed twice because the Set text has two placeholders. 状況F更新 puts these values
        ' ahead of NENDO, TCD and HCD, which matches the order of the ? marks in the finished
        ' Update.
        Return 状況F更新("JS画", gNENDO, gTCD, gHCD, gSEL, gSHCD, gEHCD, strSet, gFLG, gFLG)
    End Function

    ''' <summary>
    ''' 状況Fの印刷処理の処理年月日，処理時間を出力する処理
    ''' </summary>
    Function JS印(gNENDO As Date, gTCD As Integer, gHCD As Integer, _
                  gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        ' The two values fill the Set placeholders: today's date through 日付, and the current clock
        ' time as 24-hour HH:mm:ss. A failure throws an exception named JS印 instead of returning
        ' False.
        Return 状況F更新("JS印", gNENDO, gTCD, gHCD, gSEL, gSHCD, gEHCD, "印刷日付 = ?, 印刷時間 = ?", _
                         日付(Date.Today), DateTime.Now.ToString("HH:mm:ss"))
    End Function

    ''' <summary>
    ''' 都道府県への報告（事前提出）：状況F（DIV 'J'）の報告日付を出力する
    ''' </summary>
    Function JSFD1事前(gNENDO As Date, gTCD As Integer, gHCD As Integer) As Boolean
        ' Only 報告日付 changes; the stage flags stay as they are. Parameters follow the ? order: the
        ' date to write first, then year, prefecture and insurer. If no row matches, nothing is
        ' updated and no error is raised.
        Return 実行("JSFD1事前", "Update 状況F Set 報告日付 = ?" & _
                    " Where NENDO = ? And TCD = ? And HCD = ? And DIV = 'J'", 日付(Date.Today), 日付(gNENDO), gTCD, gHCD)
    End Function

    ''' <summary>
    ''' 都道府県への報告（本提出）：状況F（DIV 'J'）を報告済（ﾌﾛｯﾋﾟｨF・完了F = 1）にし、報告日付を出力する
    ''' </summary>
    Function JSFD1(gNENDO As Date, gTCD As Integer, gHCD As Integer) As Boolean
        ' Unlike the advance submission, this also sets 完了F, the flag that JSK件 and JSK更 test when
        ' they judge the prefecture row.
        Return 実行("JSFD1", "Update 状況F Set ﾌﾛｯﾋﾟｨF = 1, 完了F = 1, 報告日付 = ?" & _
                    " Where NENDO = ? And TCD = ? And HCD = ? And DIV = 'J'", 日付(Date.Today), 日付(gNENDO), gTCD, gHCD)
    End Function

    ''' <summary>
    ''' 都道府県への報告（本提出）：鍼灸・あん摩マッサージの状況F（DIV 'S'）を完了（完了F = 1）にし、報告日付を出力する。
    ''' DIV 'S' の行がなければ何もしない
    ''' </summary>
    Function JTFD1(gNENDO As Date, gTCD As Integer, gHCD As Integer) As Boolean
        ' ﾌﾛｯﾋﾟｨF is not touched for DIV 'S'. As with the other 実行 callers, a database error comes
        ' back as an exception carrying the method name.
        Return 実行("JTFD1", "Update 状況F Set 完了F = 1, 報告日付 = ?" & _
                    " Where NENDO = ? And TCD = ? And HCD = ? And DIV = 'S'", 日付(Date.Today), 日付(gNENDO), gTCD, gHCD)
    End Function

#End Region

#Region " 状況県F（都道府県計） "

    ''' <summary>
    ''' 状況県F作成（HCD 0・DIV 'J' の行がなければ追加する）
    ''' </summary>
    Function JSK作(gTCD As Integer, gNENDO As Date) As Boolean
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The prefecture row is keyed by HCD 0 alone; when it already exists the insert is
            ' skipped, so repeated calls add nothing.
            If db.ExecuteParam("Select HCD From 状況県F Where NENDO = ? And TCD = ? And HCD = 0 And DIV = 'J'", _
                               日付(gNENDO), gTCD).Rows.Count = 0 Then
                ' Every flag starts at 0, including 保険者F and ﾁｪｯｸF, which JSK件 and JSK更 raise
                ' later.
                db.ExecuteParam("Insert Into 状況県F (NENDO, TUKI, TCD, HCD, DIV, 保険者F, ﾁｪｯｸF, ﾁｪｯｸ未F, 集計F, 印刷F, ﾌﾛｯﾋﾟｨF, 完了F)" & _
                                " Values (?, Null, ?, 0, 'J', 0, 0, 0, 0, 0, 0, 0)", 日付(gNENDO), gTCD)
            End If
            db.Disconnect()
            rtn = True

        Catch ex As Exception
            cm.LogWrite("ClsJan.JSK作 " & ex.Message)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況県Fの件数更新：報告対象（報告マスタ.J_ADD = 1、HCD 1～887）の保険者のうち
    ''' 状況F（DIV 'J'）が完了（完了F = 1）の保険者が１件でもあれば、保険者F = 1 にする（1 は 1 のまま）
    ''' </summary>
    Function JSK件(gTCD As Integer, gNENDO As Date) As Boolean
        Dim strSQL As String
        strSQL = "Update 状況県F Set 保険者F = 1"
        strSQL &= " Where NENDO = ? And TCD = ? And HCD = 0 And DIV = 'J'"
        ' The correlated Exists needs just one target insurer that is complete. For example, with
        ' targets 10 and 20 and only 20 at 完了F = 1, 保険者F still becomes 1. If no insurer qualifies,
        ' the row stays as it was.
        strSQL &= "   And Exists (Select J.HCD From 状況F As J Inner Join 報告マスタ As H On H.TCD = J.TCD And H.HCD = J.HCD"
        strSQL &= "                Where J.NENDO = 状況県F.NENDO And J.TCD = 状況県F.TCD And J.DIV = 'J'"
        strSQL &= "                  And J.HCD Between 1 And 887 And H.J_ADD = 1 And J.完了F = 1)"
        ' Failures are logged and returned as False through 判定付き実行 instead of being thrown. Note
        ' the argument order: this method, JSK作, JSK更 and JSK印 take gTCD first, while JSK画 and
        ' JSK完 take gNENDO first.
        Return 判定付き実行("JSK件", strSQL, 日付(gNENDO), gTCD)
    End Function

    ''' <summary>
    ''' 状況県Fの更新：報告対象（報告マスタ.J_ADD = 1、HCD 1～887）の保険者がすべて
    ''' 状況F（DIV 'J'）で完了（完了F = 1）なら、保険者処理完了として保険者F・ﾁｪｯｸF = 1 にする（1 は 1 のまま）。
    ''' gJizen（1:事前提出 2:本提出）で条件は変わらない
    ''' </summary>
    Function JSK更(gTCD As Integer, gNENDO As Date, gJizen As Integer) As Boolean
        Dim strSQL As String
        strSQL = "Update 状況県F Set 保険者F = 1, ﾁｪｯｸF = 1"
        strSQL &= " Where NENDO = ? And TCD = ? And HCD = 0 And DIV = 'J'"
        ' This first Exists stops an empty target list from counting as all complete. Without it,
        ' the Not Exists below would be true when no insurer has J_ADD = 1, and the row would be
        ' marked.
        strSQL &= "   And Exists (Select H.HCD From 報告マスタ As H"
        strSQL &= "                Where H.TCD = 状況県F.TCD And H.HCD Between 1 And 887 And H.J_ADD = 1)"
        ' This is a double negation: the update runs only if no target insurer lacks a completed
        ' DIV 'J' row. With targets 10 and 20 where 20 has 完了F = 0 or no row at all, 20 is found
        ' here, this Not Exists fails and nothing changes.
        strSQL &= "   And Not Exists (Select H.HCD From 報告マスタ As H"
        strSQL &= "                    Where H.TCD = 状況県F.TCD And H.HCD Between 1 And 887 And H.J_ADD = 1"
        strSQL &= "                      And Not Exists (Select J.HCD From 状況F As J"
        strSQL &= "                                       Where J.NENDO = 状況県F.NENDO And J.TCD = H.TCD And J.HCD = H.HCD"
        strSQL &= "                                         And J.DIV = 'J' And J.完了F = 1))"
        ' A row that does not yet meet the rule is simply not updated, and the call still returns
        ' True; only a database error gives False.
        Return 判定付き実行("JSK更", strSQL, 日付(gNENDO), gTCD)
    End Function

    ''' <summary>
    ''' 状況県Fの画面Fを更新する処理（都道府県計を入力・登録した、または事前提出分を出力した）。
    ''' 保険者F・ﾁｪｯｸF はそのまま、以降の段階（ﾁｪｯｸ未F・集計F・印刷F・ﾌﾛｯﾋﾟｨF・完了F）と
    ''' ﾁｪｯｸ日付・時間、印刷日付・時間をクリアする
    ''' </summary>
    Function JSK画(gNENDO As Date, gTCD As Integer) As Boolean
        Dim strSQL As String
        strSQL = "Update 状況県F"
        ' The Set list leaves 保険者F and ﾁｪｯｸF out, so only the later stages and their dates go back
        ' to empty.
        strSQL &= " Set ﾁｪｯｸ未F = 0"
        strSQL &= "    ,集計F = 0"
        strSQL &= "    ,印刷F = 0"
        strSQL &= "    ,ﾌﾛｯﾋﾟｨF = 0"
        strSQL &= "    ,完了F = 0"
        strSQL &= "    ,ﾁｪｯｸ日付 = Null"
        strSQL &= "    ,ﾁｪｯｸ時間 = Null"
        strSQL &= "    ,印刷日付 = Null"
        strSQL &= "    ,印刷時間 = Null"
        strSQL &= " Where NENDO = ? And TCD = ? And HCD = 0 And DIV = 'J'"
        ' If there is no HCD 0 row, nothing is updated. A database error throws an exception named
        ' JSK画 rather than returning False, unlike JSK件 and JSK更.
        Return 実行("JSK画", strSQL, 日付(gNENDO), gTCD)
    End Function

    ''' <summary>
    ''' 状況県Fの印刷処理の処理年月日，処理時間を出力する処理
    ''' </summary>
    Function JSK印(gTCD As Integer, gNENDO As Date) As Boolean
        ' Date and time are taken at call time in the same formats as JS印. The two Set values come
        ' before year and prefecture in the parameter list.
        Return 実行("JSK印", "Update 状況県F Set 印刷日付 = ?, 印刷時間 = ?" & _
                    " Where NENDO = ? And TCD = ? And HCD = 0 And DIV = 'J'", _
                    日付(Date.Today), DateTime.Now.ToString("HH:mm:ss"), 日付(gNENDO), gTCD)
    End Function

    ''' <summary>
    ''' 本提出分を出力した：状況県Fを完了（ﾌﾛｯﾋﾟｨF・完了F = 1）にする
    ''' </summary>
    Function JSK完(gNENDO As Date, gTCD As Integer) As Boolean
        ' The flags are set regardless of 保険者F and ﾁｪｯｸF; the caller decides when the prefecture
        ' row is complete.
        Return 実行("JSK完", "Update 状況県F Set ﾌﾛｯﾋﾟｨF = 1, 完了F = 1" & _
                    " Where NENDO = ? And TCD = ? And HCD = 0 And DIV = 'J'", 日付(gNENDO), gTCD)
    End Function

#End Region

#Region " 実績有無表 "

    ''' <summary>
    ''' 実績有無表作成（行がない保険者に、すべての FLG = 0 の行を追加する）
    ''' </summary>
    Function JAN作成(gNENDO As Date, gTCD As Integer, gHCD As Integer, gSEL As Integer, _
                    gSHCD As Integer, gEHCD As Integer) As Boolean
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The shared worker runs on this method's own connection. Errors are logged and give
            ' False, whereas the pCtl overload throws instead.
            JAN作成処理(db, gNENDO, gTCD, gHCD, gSEL, gSHCD, gEHCD)
            db.Disconnect()
            rtn = True

        Catch ex As Exception
            cm.LogWrite("ClsJan.JAN作成 " & ex.Message)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 実績有無表作成（取込処理から。pCtl.dbj の接続・トランザクションで実行し、失敗は例外で返す）
    ''' </summary>
    Function JAN作成(pCtl As FPDCLASSjH30, pNENDO As String, pTCD As String, gHCD As Integer, _
                    gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        Try
            ' pNENDO goes through CDate, so it must be a date string the current culture can read.
            ' pTCD goes through Val, which takes the leading number (for example '13' → 13). dbj
            ' is neither opened nor closed here.
            JAN作成処理(pCtl.dbj, CDate(pNENDO), CInt(Val(pTCD)), gHCD, gSEL, gSHCD, gEHCD)
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. True is returned only when nothing was thrown.
            Throw New Exception("JAN作成 " & ex.Message, ex)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 実績有無表更新：様式ごとに、その台帳にデータがあれば FLGnn = 1、なければ 0 にする。行のない保険者は何もしない
    ''' </summary>
    Function JAN更新(gNENDO As Date, gTCD As Integer, gHCD As Integer, gSEL As Integer, _
                    gSHCD As Integer, gEHCD As Integer) As Boolean
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            JAN更新処理(db, gNENDO, gTCD, gHCD, gSEL, gSHCD, gEHCD)
            db.Disconnect()
            rtn = True

        Catch ex As Exception
            cm.LogWrite("ClsJan.JAN更新 " & ex.Message)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 実績有無表更新（取込処理から。pCtl.dbj の接続・トランザクションで実行し、失敗は例外で返す）
    ''' </summary>
    Function JAN更新(pCtl As FPDCLASSjH30, pNENDO As String, pTCD As String, gHCD As Integer, _
                    gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        Try
            ' Same CDate and Val conversions as the JAN作成 overload; this method never commits,
            ' closes or disposes dbj.
            JAN更新処理(pCtl.dbj, CDate(pNENDO), CInt(Val(pTCD)), gHCD, gSEL, gSHCD, gEHCD)
        Catch ex As Exception
            Throw New Exception("JAN更新 " & ex.Message, ex)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' db is typed Object so that either an OdbcDbIf or pCtl.dbj can be passed; ExecuteParam is
    ''' then bound at run time by name.
    ''' </summary>
    Private Sub JAN作成処理(db As Object, gNENDO As Date, gTCD As Integer, gHCD As Integer, _
                          gSEL As Integer, gSHCD As Integer, gEHCD As Integer)
        Dim strCol As String = ""
        Dim strVal As String = ""
        'FLG01～FLG99, FLG201～FLG299, FLG301～FLG399
        For Each i As Integer In Enumerable.Range(1, 99).Concat(Enumerable.Range(201, 99)).Concat(Enumerable.Range(301, 99))
            strCol &= ", FLG" & i.ToString("00")
            strVal &= ", 0"
        Next
        For Each dr As DataRow In 保険者一覧(db, gTCD, gHCD, gSEL, gSHCD, gEHCD).Rows
            'レコードが無い場合のみ追加
            If db.ExecuteParam("Select HCD From 実績有無表 Where NENDO = ? And TCD = ? And HCD = ?", _
                               日付(gNENDO), dr("TCD"), dr("HCD")).Rows.Count = 0 Then
                ' Only NENDO, TCD and HCD are parameters. The 297 zeros are literal text, so the
                ' column list and the value list built above always have the same length.
                db.ExecuteParam("Insert Into 実績有無表 (NENDO, TCD, HCD" & strCol & ") Values (?, ?, ?" & strVal & ")", _
                                日付(gNENDO), dr("TCD"), dr("HCD"))
            End If
        Next
    End Sub

    Private Sub JAN更新処理(db As Object, gNENDO As Date, gTCD As Integer, gHCD As Integer, _
                          gSEL As Integer, gSHCD As Integer, gEHCD As Integer)
        ' One Update with a Case per JAN台帳 row is built once and then run for each insurer. For
        ' example, the row FLG07 / JISY06 / DIV = 0 yields: FLG07 = Case When Exists (Select *
        ' From JISY06 As T Where T.NENDO = 実績有無表.NENDO And T.TCD = 実績有無表.TCD And T.HCD = 実績有無表.HCD
        ' And T.DIV = 0) Then 1 Else 0 End.
        Dim strSQL As String = "Update 実績有無表 Set "
        For i As Integer = 0 To JAN台帳.GetLength(0) - 1
            ' The comma goes only between items, so the Set list has no leading or trailing comma.
            If i > 0 Then strSQL &= ", "
            ' The same ledger can appear under several flags with different filters, and each flag
            ' is judged on its own. For example, JISY07001 with DIV 0, 1, 2, 3 and 4 feeds FLG24,
            ' FLG76, FLG85, FLG86 and FLG215.
            strSQL &= JAN台帳(i, 0) & " = Case When Exists (Select * From " & JAN台帳(i, 1) & " As T" & _
                      " Where T.NENDO = 実績有無表.NENDO And T.TCD = 実績有無表.TCD And T.HCD = 実績有無表.HCD"
            ' The filter gets a single 'T.' prefix, so each third-column entry must be one
            ' condition on a T column; KBN = '7211Z' becomes T.KBN = '7211Z'. An empty entry adds
            ' no condition.
            If JAN台帳(i, 2) <> "" Then strSQL &= " And T." & JAN台帳(i, 2)
            strSQL &= ") Then 1 Else 0 End"
        Next
        ' Every listed flag is recomputed, so a flag can go from 1 back to 0 when its ledger no
        ' longer has rows for that year and insurer.
        strSQL &= " Where NENDO = ? And TCD = ? And HCD = ?"
        ' An insurer from 保険者一覧 with no 実績有無表 row matches nothing, so JAN作成 must run first for
        ' that insurer to get flags.
        For Each dr As DataRow In 保険者一覧(db, gTCD, gHCD, gSEL, gSHCD, gEHCD).Rows
            db.ExecuteParam(strSQL, 日付(gNENDO), dr("TCD"), dr("HCD"))
        Next
    End Sub

#End Region

#Region " 共通 "

    ''' <summary>
    ''' 対象の保険者（TCD, HCD）。gSEL = 0 は gHCD だけ、それ以外は保険者マスタ.SEL = 1。どちらも gSHCD～gEHCD の範囲内
    ''' </summary>
    Private Function 保険者一覧(db As Object, gTCD As Integer, gHCD As Integer, gSEL As Integer, _
                               gSHCD As Integer, gEHCD As Integer) As DataTable
        Dim strSQL As String
        strSQL = "Select TCD, HCD From 保険者マスタ Where TCD = ?"
        If gSEL = 0 Then
            strSQL &= " And HCD = ?"
        Else
            ' Any non-zero gSEL, not only 1, selects by the SEL = 1 flag of 保険者マスタ and ignores
            ' gHCD.
            strSQL &= " And SEL = 1"
        End If
        strSQL &= " And HCD Between ? And ? Order By HCD"
        ' These two branches must stay paired with the SQL text: gSEL = 0 has four placeholders
        ' (TCD, HCD, start, end), and any other value has three. With gSEL = 0, gHCD = 5 and range
        ' 1–887, only insurer 5 is returned. With gHCD = 900 and the same range, no rows come
        ' back, so callers do nothing.
        If gSEL = 0 Then
            Return db.ExecuteParam(strSQL, gTCD, gHCD, gSHCD, gEHCD)
        End If
        Return db.ExecuteParam(strSQL, gTCD, gSHCD, gEHCD)
    End Function

    ''' <summary>
    ''' 対象の保険者ごとに 状況F（DIV 'J'）を Update する。pVal は pSet の ? の値
    ''' </summary>
    Private Function 状況F更新(pName As String, gNENDO As Date, gTCD As Integer, gHCD As Integer, _
                             gSEL As Integer, gSHCD As Integer, gEHCD As Integer, _
                             pSet As String, ParamArray pVal() As Object) As Boolean
        Dim db As New OdbcDbIf
        ' pSet is spliced in before Where, so its own ? placeholders come first and the key values
        ' come last.
        Dim strSQL As String = "Update 状況F Set " & pSet & " Where NENDO = ? And TCD = ? And HCD = ? And DIV = 'J'"

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            For Each dr As DataRow In 保険者一覧(db, gTCD, gHCD, gSEL, gSHCD, gEHCD).Rows
                ' A fresh list per insurer copies pVal and appends that insurer's keys. Reusing
                ' one list would carry the previous insurer's keys into the next statement.
                Dim prm As New List(Of Object)(pVal)
                prm.Add(日付(gNENDO))
                prm.Add(dr("TCD"))
                prm.Add(dr("HCD"))
                db.ExecuteParam(strSQL, prm.ToArray())
            Next
            db.Disconnect()

        Catch ex As Exception
            ' The new exception's message is just pName, and the database error survives only as
            ' InnerException. Nothing is logged here, so JS画 and JS印 throw to their callers.
            Throw New Exception(pName, ex)
        Finally
            db.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' １つの SQL を自分の接続で実行する。失敗は例外（メソッド名を付ける）
    ''' </summary>
    Private Function 実行(pName As String, pSQL As String, ParamArray pVal() As Object) As Boolean
        Dim db As New OdbcDbIf

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' pVal is handed on unchanged, so callers list the values in the order of the ? marks
            ' in pSQL.
            db.ExecuteParam(pSQL, pVal)
            db.Disconnect()

        Catch ex As Exception
            ' Wrapped the same way as in 状況F更新: the message is pName and the cause is in
            ' InnerException.
            Throw New Exception(pName, ex)
        Finally
            db.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 戻り値を判定する呼び出し元（作成・件数更新・更新）用：失敗はログに書いて False
    ''' </summary>
    Private Function 判定付き実行(pName As String, pSQL As String, ParamArray pVal() As Object) As Boolean
        Try
            ' pVal is an Object array, so VB passes it to 実行's ParamArray as the array itself
            ' rather than as one nested element.
            Return 実行(pName, pSQL, pVal)
        Catch ex As Exception
            ' Because 実行 wraps the real error, InnerException holds the database message. The log
            ' line is 'ClsJan.', then the name, then that message; the outer message is used only
            ' when there is no inner one.
            cm.LogWrite("ClsJan." & pName & " " & If(ex.InnerException, ex).Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' SQL に渡す日付（yyyy/MM/dd の文字列。列が日付型でも文字型でも同じに比べ・書ける）
    ''' </summary>
    Private Shared Function 日付(pDate As Date) As String
        ' InvariantCulture keeps '/' as the separator, because '/' in a custom format otherwise
        ' becomes the current culture's date separator. Month and day are zero-padded to two
        ' digits.
        Return pDate.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region

End Class
