' Keeps rows of 状況F, keyed by NENDO, TCD, HCD and DIV, in step with the 保険者マスタ rows picked by a
' TCD and an HCD filter. It also offers row-existence checks, text date arithmetic and GENGO
' lookups. Each HT2 and JT2 method builds the same master query and connects the shared db field
' itself. It then walks the master rows, reads the matching 状況F row for each one before inserting
' or updating it, and disposes db in Finally. HT2 methods work on DIV 'K' rows and JT2 methods on
' DIV 'S' rows: the 作 methods create rows, the 画 methods reset flags and the 印 methods stamp print
' date and time. The first Exist overload and GetWarekiYM use the shared db without connecting it,
' so it must be connected first, for example through Open.
Imports System.Data.Odbc

''' <summary>
''' Derives from Page, but none of the members shown use anything from Page; all database work goes
''' through OdbcDbIf instances.
''' </summary>
Public Class ClsBan
    Inherits System.Web.UI.Page

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Shared connection wrapper. Open and Close use it, as do the first Exist overload and
    ''' GetWarekiYM, and each HT2 and JT2 method connects and disposes it. GetWareki and the second
    ''' Exist overload work on other instances.
    ''' </summary>
    Dim db As New OdbcDbIf
    ''' <summary>
    ''' Set to True after a successful connect in Open and in the HT2 and JT2 methods; only Close
    ''' sets it back to False.
    ''' </summary>
    Dim ConFlg As Boolean = False

    ''' <summary>
    ''' Connects the shared db. Any failure is rethrown with 'Open' prefixed to the message, so the
    ''' method either returns True or throws and never returns False.
    ''' </summary>
    Function Open() As Boolean
        Dim rtn As Boolean = False
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            rtn = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Disconnects before disposing, then clears ConFlg. A failure in either call is rethrown with
    ''' 'Close' prefixed, so True is the only value ever returned.
    ''' </summary>
    Function Close() As Boolean
        Dim rtn As Boolean = False
        Try
            db.Disconnect()
            db.Dispose()
            ConFlg = False
            rtn = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況F作成
    ''' </summary>
    Function HT2作(gNENDO As Date, gTCD As Integer, gHCD As Integer, gSEL As Integer, _
                    gSHCD As Integer, gEHCD As Integer) As Boolean
        ' Makes sure each selected 保険者マスタ row has a DIV 'K' row in 状況F for gNENDO, inserting only
        ' the four key columns. Returns True once every master row is handled; any failure is
        ' rethrown with just 'HT2作' as the message and the cause as InnerException.
        Dim dr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String

        strSQL = "Select"
        strSQL += " TCD"
        strSQL += ",HCD"
        strSQL += " From 保険者マスタ"
        strSQL += " Where TCD =" & gTCD
        ' With gSEL = 0 only the single code gHCD is taken; otherwise every row with SEL = 1 is
        ' taken. Both cases are still limited to gSHCD through gEHCD, so gHCD = 5 with a range of
        ' 10 to 20 selects nothing, and no 状況F row is touched.
        If gSEL = 0 Then
            strSQL += " And HCD =" & gHCD
        Else
            strSQL += " And SEL =1"
        End If
        strSQL += " And HCD Between " & gSHCD & " And " & gEHCD
        strSQL += " Order By HCD"
        strSQL += ";"

        Try
            ' Connects here instead of relying on Open. The Finally block disposes db whether the
            ' loop succeeds or fails.
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            dr = db.ExecuteSql2(strSQL, -1)

            ' Master rows are visited in HCD order, and for each one a second query runs on the
            ' same db while dr is still open.
            Do Until dr.Read() = False
                Dim strSQL2 As String

                '状況Fレコードがなければ、追加する
                strSQL2 = "Select"
                strSQL2 += " NENDO"
                strSQL2 += ",TCD"
                strSQL2 += ",HCD"
                strSQL2 += " From 状況F"
                ' gNENDO is joined in as the text that VB's Date-to-String conversion gives. The
                ' insert below uses the same conversion, so the lookup and the insert send the
                ' same literal.
                strSQL2 += " Where NENDO ='" & gNENDO & "'"
                strSQL2 &= "   And TCD =" & dr("TCD")
                strSQL2 &= "   And HCD =" & dr("HCD")
                strSQL2 += "   And DIV ='K'"
                strSQL2 += ";"
                Dim dr2 As OdbcDataReader = db.ExecuteSql2(strSQL2, -1)
                'レコードが無い場合のみ追加
                If dr2.HasRows() = False Then
                    Dim strSQL3 As String
                    strSQL3 = "Insert Into 状況F ("
                    strSQL3 += " NENDO"
                    strSQL3 += ",TCD"
                    strSQL3 += ",HCD"
                    strSQL3 += ",DIV"
                    strSQL3 += ")"
                    strSQL3 += " SELECT "
                    strSQL3 += " '" & gNENDO & "'"
                    strSQL3 &= ", " & dr("TCD")
                    strSQL3 &= ", " & dr("HCD")
                    strSQL3 += ",'K'"
                    ' The NOT EXISTS guard makes the insert add nothing if a matching row is
                    ' present when the statement runs. This keeps one row per key even if one
                    ' appeared after the HasRows check.
                    strSQL3 &= " WHERE NOT EXISTS(" & _
                        "SELECT HCD FROM 状況F WHERE NENDO ='" & gNENDO & _
                        "' AND TCD = " & dr("TCD") & _
                        " And HCD = " & dr("HCD") & _
                        " And DIV ='K')"

                    db.ExecuteSql(strSQL3, -1)
                End If
                ' Disposing dr2 every iteration keeps only one inner reader open at a time.
                dr2.Dispose()
            Loop

            '切断
            db.Disconnect()
            dr.Dispose()

            rtn = True

        Catch ex As Exception
            Throw New Exception("HT2作", ex)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況FのﾌﾚｰﾑFを更新する処理（ﾌﾚｰﾑF,更新F,ﾁｪｯｸF）
    ''' </summary>
    Function HT2画(gNENDO As Date, gTCD As Integer, gHCD As Integer, gFLG As Integer, _
                    gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        ' For each selected master row that already has a DIV 'K' 状況F row, sets 前処理F and 画面F to 1
        ' and zeros the later-stage flags. It also clears the check and print date and time.
        ' Master rows with no 状況F row are skipped, so HT2作 must have created them first.
        Dim dr As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String

        ' Same master selection as in HT2作, including the gSEL switch and the HCD range.
        strSQL = "Select"
        strSQL += " TCD"
        strSQL += ",HCD"
        strSQL += " From 保険者マスタ"
        strSQL += " Where TCD =" & gTCD
        If gSEL = 0 Then
            strSQL += " And HCD =" & gHCD
        Else
            strSQL += " And SEL =1"
        End If
        strSQL += " And HCD Between " & gSHCD & " And " & gEHCD
        strSQL += " Order By HCD"
        strSQL += ";"

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            dr = db.ExecuteSql2(strSQL, -1)

            Do Until dr.Read() = False
                Dim strSQL2 As String

                strSQL2 = "Select"
                strSQL2 += " *"
                strSQL2 += " From 状況F"
                strSQL2 += " Where NENDO ='" & gNENDO & "'"
                strSQL2 &= "   And TCD =" & dr("TCD")
                strSQL2 &= "   And HCD =" & dr("HCD")
                strSQL2 += "   And DIV ='K'"
                strSQL2 += ";"
                ' dr2 is held at method level here, but it is still disposed at the end of each
                ' iteration before the next query reuses it.
                dr2 = db.ExecuteSql2(strSQL2, -1)
                If dr2.HasRows Then
                    ' Read moves to the single matching row so its current 更新F, ﾁｪｯｸF and key
                    ' columns can be used below.
                    dr2.Read()
                    Dim strSQL3 As String
                    strSQL3 = ""
                    strSQL3 += " Update 状況F"
                    strSQL3 += " Set 前処理F  = 1"
                    strSQL3 += "    ,画面F    = 1"
                    strSQL3 += "    ,更新F    = "
                    ' 更新F and ﾁｪｯｸF never drop from 1 back to 0 here: a stored 1 is kept,
                    ' otherwise gFLG is written. With gFLG = 0, a stored 1 stays 1 and a stored 0
                    ' stays 0; with gFLG = 1, both end up 1.
                    If dr2("更新F") = 1 Then
                        strSQL3 += "1"
                    Else
                        strSQL3 &= gFLG
                    End If
                    strSQL3 += "    ,ﾁｪｯｸF    = "
                    If dr2("ﾁｪｯｸF") = 1 Then
                        strSQL3 += "1"
                    Else
                        strSQL3 &= gFLG
                    End If
                    strSQL3 += "    ,ﾁｪｯｸ未F  = 0"
                    strSQL3 += "    ,印刷F    = 0"
                    strSQL3 += "    ,集計F    = 0"
                    strSQL3 += "    ,ﾌﾛｯﾋﾟｨF  = 0"
                    strSQL3 += "    ,完了F    = 0"
                    strSQL3 += "    ,ﾁｪｯｸ日付 = Null"
                    strSQL3 += "    ,ﾁｪｯｸ時間 = Null"
                    strSQL3 += "    ,印刷日付 = Null"
                    strSQL3 += "    ,印刷時間 = Null"
                    ' The WHERE key comes from the 状況F row just read, not from the parameters, so
                    ' exactly that row is updated.
                    strSQL3 &= " Where NENDO = '" & dr2("NENDO") & "'"
                    strSQL3 &= "   And TCD   = " & dr2("TCD")
                    strSQL3 &= "   And HCD   = " & dr2("HCD")
                    strSQL3 &= "   And DIV   = '" & dr2("DIV") & "'"

                    db.ExecuteSql(strSQL3, -1)
                End If
                dr2.Dispose()
            Loop

            '切断
            db.Disconnect()
            dr.Dispose()

            rtn = True

        Catch ex As Exception
            Throw New Exception("HT2画", ex)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況Fの印刷処理の処理年月日，処理時間を出力する処理
    ''' </summary>
    Function HT2印(gNENDO As Date, gTCD As Integer, gHCD As Integer, _
                    gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        ' Stamps 印刷日付 with today's date and 印刷時間 with the current time on each existing DIV 'K'
        ' 状況F row of the selected master rows. Every other column, and master rows with no 状況F
        ' row, are left untouched.
        Dim dr As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String

        strSQL = "Select"
        strSQL += " TCD"
        strSQL += ",HCD"
        strSQL += " From 保険者マスタ"
        strSQL += " Where TCD =" & gTCD
        If gSEL = 0 Then
            strSQL += " And HCD =" & gHCD
        Else
            strSQL += " And SEL =1"
        End If
        strSQL += " And HCD Between " & gSHCD & " And " & gEHCD
        strSQL += " Order By HCD"
        strSQL += ";"

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            dr = db.ExecuteSql2(strSQL, -1)

            Do Until dr.Read() = False
                Dim strSQL2 As String

                strSQL2 = "Select"
                strSQL2 += " *"
                strSQL2 += " From 状況F"
                strSQL2 += " Where NENDO ='" & gNENDO & "'"
                strSQL2 &= "   And TCD =" & dr("TCD")
                strSQL2 &= "   And HCD =" & dr("HCD")
                strSQL2 += "   And DIV ='K'"
                strSQL2 += ";"
                dr2 = db.ExecuteSql2(strSQL2, -1)
                If dr2.HasRows Then
                    dr2.Read()
                    Dim strSQL3 As String
                    strSQL3 = ""
                    strSQL3 += " Update 状況F"
                    ' Date.Today and DateTime.Now are read again for each row and sent as quoted
                    ' text in the current culture's formats. Rows handled across midnight can
                    ' therefore carry different dates.
                    strSQL3 += " Set 印刷日付 = '" & Date.Today & "'"
                    strSQL3 += "    ,印刷時間 = '" & DateTime.Now.ToLongTimeString & "'"
                    strSQL3 &= " Where NENDO = '" & dr2("NENDO") & "'"
                    strSQL3 &= "   And TCD   = " & dr2("TCD")
                    strSQL3 &= "   And HCD   = " & dr2("HCD")
                    strSQL3 &= "   And DIV   = '" & dr2("DIV") & "'"

                    db.ExecuteSql(strSQL3, -1)
                End If
                dr2.Dispose()
            Loop

            '切断
            db.Disconnect()
            dr.Dispose()

            rtn = True

        Catch ex As Exception
            Throw New Exception("HT2印", ex)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況F作成
    ''' </summary>
    Function JT2作(gNENDO As Date, gTCD As Integer, gHCD As Integer, gSEL As Integer, _
                    gSHCD As Integer, gEHCD As Integer) As Boolean
        ' Same creation as HT2作, but for DIV 'S'. The lookup, the inserted value and the NOT
        ' EXISTS guard must all use the same DIV, or the guard would stop matching the rows it
        ' inserts.
        Dim dr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String

        strSQL = "Select"
        strSQL += " TCD"
        strSQL += ",HCD"
        strSQL += " From 保険者マスタ"
        strSQL += " Where TCD =" & gTCD
        If gSEL = 0 Then
            strSQL += " And HCD =" & gHCD
        Else
            strSQL += " And SEL =1"
        End If
        strSQL += " And HCD Between " & gSHCD & " And " & gEHCD
        strSQL += " Order By HCD"
        strSQL += ";"

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            dr = db.ExecuteSql2(strSQL, -1)

            ' Each master row gets its own lookup and, when needed, its own insert, so a failure
            ' partway leaves earlier rows already inserted.
            Do Until dr.Read() = False
                Dim strSQL2 As String

                '状況Fレコードがなければ、追加する
                strSQL2 = "Select"
                strSQL2 += " NENDO"
                strSQL2 += ",TCD"
                strSQL2 += ",HCD"
                strSQL2 += " From 状況F"
                strSQL2 += " Where NENDO ='" & gNENDO & "'"
                strSQL2 &= "   And TCD =" & dr("TCD")
                strSQL2 &= "   And HCD =" & dr("HCD")
                strSQL2 += "   And DIV ='S'"
                strSQL2 += ";"
                Dim dr2 As OdbcDataReader = db.ExecuteSql2(strSQL2, -1)
                'レコードが無い場合のみ追加
                If dr2.HasRows() = False Then
                    Dim strSQL3 As String
                    strSQL3 = "Insert Into 状況F ("
                    strSQL3 += " NENDO"
                    strSQL3 += ",TCD"
                    strSQL3 += ",HCD"
                    strSQL3 += ",DIV"
                    strSQL3 += ")"
                    strSQL3 += " SELECT "
                    strSQL3 += " '" & gNENDO & "'"
                    strSQL3 &= ", " & dr("TCD")
                    strSQL3 &= ", " & dr("HCD")
                    strSQL3 += ",'S'"
                    strSQL3 &= " WHERE NOT EXISTS(" & _
                        "SELECT HCD FROM 状況F WHERE NENDO ='" & gNENDO & _
                        "' AND TCD = " & dr("TCD") & _
                        " And HCD = " & dr("HCD") & _
                        " And DIV ='S')"
                    db.ExecuteSql(strSQL3, -1)
                End If
                dr2.Dispose()
            Loop
            '切断
            db.Disconnect()
            dr.Dispose()

            rtn = True

        Catch ex As Exception
            Throw New Exception("JT2作", ex)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況FのﾌﾚｰﾑFを更新する処理（ﾌﾚｰﾑF,更新F,ﾁｪｯｸF）
    ''' </summary>
    Function JT2画(gNENDO As Date, gTCD As Integer, gHCD As Integer, gFLG As Integer, _
                    gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean
        ' Same flag reset as HT2画, applied to DIV 'S' rows, with the same keep-1-otherwise-gFLG
        ' rule for 更新F and ﾁｪｯｸF.
        Dim dr As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String

        strSQL = "Select"
        strSQL += " TCD"
        strSQL += ",HCD"
        strSQL += " From 保険者マスタ"
        strSQL += " Where TCD =" & gTCD
        If gSEL = 0 Then
            strSQL += " And HCD =" & gHCD
        Else
            strSQL += " And SEL =1"
        End If
        strSQL += " And HCD Between " & gSHCD & " And " & gEHCD
        strSQL += " Order By HCD"
        strSQL += ";"

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            dr = db.ExecuteSql2(strSQL, -1)

            Do Until dr.Read() = False
                Dim strSQL2 As String

                strSQL2 = "Select"
                strSQL2 += " *"
                strSQL2 += " From 状況F"
                strSQL2 += " Where NENDO ='" & gNENDO & "'"
                strSQL2 &= "   And TCD =" & dr("TCD")
                strSQL2 &= "   And HCD =" & dr("HCD")
                strSQL2 += "   And DIV ='S'"
                strSQL2 += ";"
                dr2 = db.ExecuteSql2(strSQL2, -1)
                ' Master rows with no DIV 'S' row are skipped, so JT2作 must run first for them to
                ' change.
                If dr2.HasRows Then
                    dr2.Read()
                    Dim strSQL3 As String
                    strSQL3 = ""
                    strSQL3 += " Update 状況F"
                    strSQL3 += " Set 前処理F  = 1"
                    strSQL3 += "    ,画面F    = 1"
                    strSQL3 += "    ,更新F    = "
                    If dr2("更新F") = 1 Then
                        strSQL3 += "1"
                    Else
                        strSQL3 &= gFLG
                    End If
                    strSQL3 += "    ,ﾁｪｯｸF    = "
                    If dr2("ﾁｪｯｸF") = 1 Then
                        strSQL3 += "1"
                    Else
                        strSQL3 &= gFLG
                    End If
                    strSQL3 += "    ,ﾁｪｯｸ未F  = 0"
                    strSQL3 += "    ,印刷F    = 0"
                    strSQL3 += "    ,集計F    = 0"
                    strSQL3 += "    ,ﾌﾛｯﾋﾟｨF  = 0"
                    strSQL3 += "    ,完了F    = 0"
                    strSQL3 += "    ,ﾁｪｯｸ日付 = Null"
                    strSQL3 += "    ,ﾁｪｯｸ時間 = Null"
                    strSQL3 += "    ,印刷日付 = Null"
                    strSQL3 += "    ,印刷時間 = Null"
                    strSQL3 &= " Where NENDO = '" & dr2("NENDO") & "'"
                    strSQL3 &= "   And TCD   = " & dr2("TCD")
                    strSQL3 &= "   And HCD   = " & dr2("HCD")
                    strSQL3 &= "   And DIV   = '" & dr2("DIV") & "'"
                    db.ExecuteSql(strSQL3, -1)
                End If
                dr2.Dispose()
            Loop

            '切断
            db.Disconnect()
            dr.Dispose()

            rtn = True

        Catch ex As Exception
            Throw New Exception("JT2画", ex)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 状況Fの印刷処理の処理年月日，処理時間を出力する処理
    ''' </summary>
    Function JT2印(gNENDO As Date, gTCD As Integer, gHCD As Integer, gSEL As Integer, _
                    gSHCD As Integer, gEHCD As Integer) As Boolean
        ' Same print-date and print-time stamp as HT2印, applied to DIV 'S' rows.
        Dim dr As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String

        strSQL = "Select"
        strSQL += " TCD"
        strSQL += ",HCD"
        strSQL += " From 保険者マスタ"
        strSQL += " Where TCD =" & gTCD
        If gSEL = 0 Then
            strSQL += " And HCD =" & gHCD
        Else
            strSQL += " And SEL =1"
        End If
        strSQL += " And HCD Between " & gSHCD & " And " & gEHCD
        strSQL += " Order By HCD"
        strSQL += ";"

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ConFlg = True
            dr = db.ExecuteSql2(strSQL, -1)

            Do Until dr.Read() = False
                Dim strSQL2 As String

                strSQL2 = "Select"
                strSQL2 += " *"
                strSQL2 += " From 状況F"
                strSQL2 += " Where NENDO ='" & gNENDO & "'"
                strSQL2 &= "   And TCD =" & dr("TCD")
                strSQL2 &= "   And HCD =" & dr("HCD")
                strSQL2 += "   And DIV ='S'"
                strSQL2 += ";"
                dr2 = db.ExecuteSql2(strSQL2, -1)
                If dr2.HasRows Then
                    dr2.Read()
                    Dim strSQL3 As String
                    strSQL3 = ""
                    strSQL3 += " Update 状況F"
                    ' Date and time are taken per row, as in HT2印, so rows in one run may differ.
                    strSQL3 += " Set 印刷日付 = '" & Date.Today & "'"
                    strSQL3 += "    ,印刷時間 = '" & DateTime.Now.ToLongTimeString & "'"
                    strSQL3 &= " Where NENDO = '" & dr2("NENDO") & "'"
                    strSQL3 &= "   And TCD   = " & dr2("TCD")
                    strSQL3 &= "   And HCD   = " & dr2("HCD")
                    strSQL3 &= "   And DIV   = '" & dr2("DIV") & "'"

                    db.ExecuteSql(strSQL3, -1)
                End If
                dr2.Dispose()
            Loop

            '切断
            db.Disconnect()
            dr.Dispose()

            rtn = True

        Catch ex As Exception
            Throw New Exception("JT2印", ex)
        Finally
            db.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 存在チェック処理
    ''' </summary>
    Function Exist(ByVal pKbn As Integer, _
                        ByVal pTable As String, _
                        ByVal pData As String, _
                        Optional ByVal pCond As String = "") As Boolean

        ' Builds SELECT pData FROM pTable with an optional WHERE pCond, all inserted as given, and
        ' runs it on the shared db, which must already be connected. pKbn = 1 returns True when
        ' any row comes back; any other pKbn inverts the answer, so pKbn = 0 returns True only for
        ' an empty result.
        Dim result As Boolean = False
        Dim myDr As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""

        strSQL = "SELECT " & pData & " FROM " & pTable
        ' An empty pCond leaves out the WHERE clause, so the check covers the whole table.
        If pCond <> "" Then
            strSQL = strSQL & " WHERE " & pCond
        End If
        strSQL = strSQL & ";"

        Try

            myDr = db.ExecuteSql2(strSQL, -1)

            If myDr.HasRows = True Then
                If pKbn = 1 Then
                    result = True
                Else
                    result = False
                End If
            Else
                If pKbn = 1 Then
                    result = False
                Else
                    result = True
                End If

            End If

            myDr.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Same check, run on a caller-supplied connection so it can share the caller's open session.
    ''' The parameter Db hides the db field throughout this overload.
    ''' </summary>
    Function Exist(ByVal Db As OdbcDbIf, _
                        ByVal pKbn As Integer, _
                        ByVal pTable As String, _
                        ByVal pData As String, _
                        Optional ByVal pCond As String = "") As Boolean

        Dim result As Boolean = False
        Dim myDr As System.Data.Odbc.OdbcDataReader
        Dim strSQL As String = ""

        strSQL = "SELECT " & pData & " FROM " & pTable
        If pCond <> "" Then
            strSQL = strSQL & " WHERE " & pCond
        End If
        strSQL = strSQL & ";"

        Try

            myDr = Db.ExecuteSql2(strSQL, -1)

            If myDr.HasRows = True Then
                If pKbn = 1 Then
                    result = True
                Else
                    result = False
                End If
            Else
                If pKbn = 1 Then
                    result = False
                Else
                    result = True
                End If

            End If

            myDr.Dispose()

        Catch ex As Exception
            ' The Nothing test covers a failure inside ExecuteSql2, where no reader was assigned.
            ' Otherwise the reader is disposed before the exception is rethrown.
            If myDr IsNot Nothing Then myDr.Dispose()
            Throw New Exception("Exist " & ex.Message, ex)
        End Try
        Return result

    End Function

    '********************************************************************************
    ' 機能      : ?ｻ日付計算処理（文字列型での日付の加算ができます。）
    '********************************************************************************

    Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As Date

        ' Adds KAZU units to a date given as text and returns a Date. pYM 'Y', 'M' or 'D' picks
        ' years, months or days, and any other value returns the parsed date unchanged. KAZU goes
        ' through CInt, so a negative value steps back.
        Dim stDate As String
        stDate = pDate

        Try
            If pDate = "" Then

                HIdukeWA = CDate(stDate)

                Exit Try

            End If
            ' An 8-character value is taken as yyyyMMdd and given slashes, so 20050301 becomes
            ' 2005/03/01 before Date.Parse. Values of other lengths are parsed as they come.
            If Len(pDate) = 8 Then
                pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)
            End If

            Dim moudate As Date
            moudate = Date.Parse(pDate)
            If pYM = "Y" Then
                moudate = moudate.AddYears(CInt(KAZU))
            End If
            If pYM = "M" Then
                ' AddMonths clamps to the last valid day of the target month, so one month after a
                ' 31st lands on the 30th or on the end of February.
                moudate = moudate.AddMonths(CInt(KAZU))
            End If
            If pYM = "D" Then
                moudate = moudate.AddDays(CInt(KAZU))
            End If

            ' The result goes through text in the current culture and back through CDate before it
            ' is assigned to the function name, which is the value returned.
            stDate = moudate.ToString
            HIdukeWA = CDate(stDate)

        Catch ex As Exception
            ' The original message is appended straight after 'HizukeWa' with no separator, and
            ' the cause is kept as InnerException.
            Throw New Exception("HizukeWa" + ex.Message, ex)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' 西暦を和暦に変換します
    ''' </summary>
    ''' <returns>和暦の元号と年</returns>
    Function GetWareki(ByVal pDate As String) As String
        ' Looks up the GENGO row whose SDATE to EDATE span contains pDate. Returns two spaces, the
        ' GENGO text, a space and the era year. No match, or any error, returns an empty string,
        ' because the Catch only leaves the Try.
        Dim rtn As String = ""
        Dim strGENGO As String = ""
        Dim wc As String
        Dim dr As OdbcDataReader = Nothing
        ' This local OdbcDbIf hides the db field. It is connected here and disposed in Finally, so
        ' this method needs no Open and leaves the shared connection alone.
        Dim db As New OdbcDbIf
        Dim strSQL As String = ""
        ' Single quotes are doubled before pDate goes into the quoted literals, and Nothing
        ' becomes an empty string. pDate is compared in the form the caller passes it.
        Dim safeDate As String = If(pDate, "").Replace("'", "''")

        strSQL = "Select * FROM GENGO Where SDATE <= '" & safeDate & "' AND EDATE >= '" & safeDate & "';"

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = db.ExecuteSql2(strSQL, -1)
            If (dr.HasRows) Then
                dr.Read()
                strGENGO = dr("GENGO")
                wc = dr("SDATE")
                wc = wc.Substring(0, 4)
                ' The era year is the input year minus the era's starting year plus one, both
                ' taken from the first four characters: 2005 against a start of 2000 gives 6, and
                ' the start year itself gives 1. The integer result is stored back into the string
                ' wc.
                wc = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wc) + 1)
                rtn = "  " + strGENGO + " " + wc.ToString
            End If
            db.Disconnect()
            dr.Dispose()

        Catch ex As Exception
            Exit Try

        Finally
            db.Dispose()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' 西暦を和暦に変換します
    ''' </summary>
    ''' <returns>和暦の元号と年月</returns>
    Function GetWarekiYM(ByVal pDate As String) As String
        ' Same GENGO lookup as GetWareki, but on the shared db field, which must already be
        ' connected. Failures are rethrown instead of being swallowed, and the reader is disposed
        ' in Finally whether or not the lookup succeeds.
        Dim rtn As String = ""
        Dim strGENGO As String = ""
        Dim wc As String
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim safeDate As String = If(pDate, "").Replace("'", "''")

        strSQL = "Select * FROM GENGO Where SDATE <= '" & safeDate & "' AND EDATE >= '" & safeDate & "';"

        Try
            dr = db.ExecuteSql2(strSQL, -1)
            If (dr.HasRows) Then
                dr.Read()
                strGENGO = dr("GENGO")
                wc = dr("SDATE")
                wc = wc.Substring(0, 4)
                wc = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wc) + 1)
                ' The two characters at offsets 5 and 6 of pDate, the month in yyyy/MM/dd text,
                ' are appended straight after the era year with no separator. Era year 6 and month
                ' 03 therefore end the result in '603'.
                rtn = "  " + strGENGO + " " + wc.ToString + pDate.Substring(5, 2)
            End If

        Catch ex As Exception
            Throw New Exception("GetWareki" & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return rtn
    End Function

End Class
