' Connects and disconnects through a database interface object and fills rows in a named table for
' each row of 保険者マスタ selected by TCD, HCD or SEL. BET前 inserts a starting row for each selected
' TCD/HCD that has no row yet for the year and DIV. BET期 writes an STUKI/ETUKI range, chosen by
' the table name, into every row of that year for each selected TCD/HCD. Both build their SQL by
' joining argument values into the text and walk the master rows through an OdbcDataReader.
Imports System.Data.Odbc
Imports System.Reflection

Public Class ClsMaeb
#Region " 内部変数定義 "
    Dim cm As New ClsCommon
    Dim db As New OdbcDbIf
    ''' <summary>
    ''' Set True by Open and by assigning DbIf, and False by Close. None of these methods checks it
    ''' before running SQL.
    ''' </summary>
    Dim ConFlg As Boolean = False
#End Region

#Region " プロパティ定義 "
    Public Property DbIf() As OdbcDbIf
        Get
            Return db
        End Get
        Set(ByVal Value As OdbcDbIf)
            ' Assigning an interface marks the object connected without calling Open.
            db = Value
            ConFlg = True
        End Set
    End Property

    Public Property IsDbConnected() As Boolean
        Get
            Return ConFlg
        End Get
        Set(ByVal Value As Boolean)
            ConFlg = Value
        End Set
    End Property

#End Region

#Region " メソッド定義 "

    ''' <summary>
    ''' データベースの接続処理を行う
    ''' </summary>
    ''' <returns>コネクト 成功[True] 失敗[False]</returns>
    Public Function Open() As Boolean
        Dim func As Boolean = False
        Try
            db.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)
            ConFlg = True
            func = True

        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
        ' A failure is rethrown with the prefix "Open " rather than returned, so any value that
        ' comes back is True.
        Return func
    End Function

    ''' <summary>
    ''' データベースの切断処理を行う
    ''' </summary>
    ''' <returns>切断 成功[True] 失敗[False]</returns>
    Public Function Close() As Boolean
        Dim func As Boolean = False
        Try
            db.Disconnect()          'データベース切断
            ' ConFlg is cleared only when both calls succeed.
            db.Dispose()
            ConFlg = False
            func = True

        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try
        Return func
    End Function

    Public Function BET前(ByVal gTBL As String, ByVal gNENDO As Date, _
                          ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gDIV As Integer, _
                          ByVal gSEL As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Dim Rs As OdbcDataReader = Nothing
        Dim Rs2 As OdbcDataReader = Nothing
        Dim func As Boolean = False
        Dim SQL As String

        '保険者マスタ取得
        SQL = "Select"
        SQL += " TCD"
        SQL += ",HCD"
        SQL += " From 保険者マスタ"
        SQL += " Where TCD =" & gTCD
        ' When gSEL is 0, the single HCD gHCD is chosen. Otherwise every row flagged SEL = 1 is
        ' chosen. In both cases HCD must also lie between gSHCD and gEHCD, so gTCD 5, gSEL 0, gHCD
        ' 12 and a range of 1 to 99 select at most TCD 5, HCD 12.
        If gSEL = 0 Then
            SQL += " And HCD =" & gHCD
        Else
            SQL += " And SEL =1"
        End If
        SQL += " And HCD Between " & gSHCD & " And " & gEHCD
        SQL += " Order By HCD"
        SQL += ";"
        Try
            Rs = db.ExecuteSql2(SQL, -1)
            Do Until Not Rs.Read
                SQL = "Select"
                SQL += " NENDO"
                SQL += ",TCD"
                SQL += ",HCD"
                SQL += " From " & gTBL
                ' The Date is joined as text using VB's conversion, so the literal follows the
                ' current culture's date format.
                SQL += " Where NENDO ='" & gNENDO & "'"
                SQL &= "   And TCD =" & Rs.Item("TCD")
                SQL &= "   And HCD =" & Rs.Item("HCD")
                SQL += "   And DIV =" & gDIV
                SQL += ";"
                Rs2 = db.ExecuteSql2(SQL, -1)
                ' A row is inserted only when nothing yet matches this year, TCD, HCD and DIV.
                If Not Rs2.HasRows Then       'NO DATA
                    Dim CHKID As String
                    Dim CHKKEY As String
                    ' The key is the four-digit year, six zeros, TCD padded to 2 digits, HCD
                    ' padded to 3 and DIV padded to 2. For example, TCD 5, HCD 12 and DIV 3 give
                    ' the year followed by "00000005" "012" "03", 17 characters in all.
                    CHKKEY = gNENDO.ToString("yyyy") & "000000" & Format(Rs.Item("TCD"), "00") & Format(Rs.Item("HCD"), "000") & gDIV.ToString("d2")
                    SQL = "Insert Into " & gTBL & " ("
                    SQL += " NENDO"
                    SQL += ",TUKI"
                    SQL += ",TCD"
                    SQL += ",HCD"
                    SQL += ",DIV"
                    SQL += ",CHKKEY"
                    SQL += ",SEL"
                    SQL += ",CDATE"
                    SQL += ")"
                    SQL += " Values("
                    SQL += " '" & gNENDO & "'"
                    ' The new row starts with TUKI null and SEL 0, and CDATE is set by the
                    ' server's now().
                    SQL += ", Null"
                    SQL &= ", " & Rs.Item("TCD")
                    SQL &= ", " & Rs.Item("HCD")
                    SQL += ", " & gDIV
                    SQL += ",'" & CHKKEY & "'"
                    SQL += ", 0"
                    SQL += ", now()"
                    SQL += ");"
                    db.ExecuteSql(SQL, -1)
                End If
                ' The inner reader is disposed each pass, before the next master row's query.
                Rs2.Dispose()
            Loop

            Rs.Dispose()

            func = True

        Catch ex As Exception
            ' The message is prefixed with the running method's name, found by reflection.
            Throw New Exception($"{MethodBase.GetCurrentMethod.Name} {ex.Message}", ex)
        Finally
            If Rs2 IsNot Nothing Then Rs2.Dispose()
            If Rs IsNot Nothing Then Rs.Dispose()
        End Try
        Return func
    End Function

    Public Function BET期(ByVal gTBL As String, ByVal gNENDO As Date, _
                          ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gDIV As Integer, _
                          ByVal gSEL As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Dim Rs As OdbcDataReader = Nothing
        Dim func As Boolean = False
        Dim STUKI As Date
        Dim ETUKI As Date
        Dim SQL As String
        Dim SQLU As String

        ' The year is the first four characters of gNENDO's text form, so the culture's date
        ' format must start with the year. HENKT02 gives March to October of that year. JISKT02
        ' gives March to February of the next year, because "+ 1" binds before "&". A table name
        ' not listed leaves both at the default Date value.
        Select Case gTBL
            Case "HENKT02"
                STUKI = CDate(Left(gNENDO, 4) & "/03/01")
                ETUKI = CDate(Left(gNENDO, 4) & "/10/01")
            Case "HENKT22"
                STUKI = CDate(Left(gNENDO, 4) & "/05/01")
                ETUKI = CDate(Left(gNENDO, 4) & "/12/01")
            Case "JISKT02"
                STUKI = CDate(Left(gNENDO, 4) & "/03/01")
                ETUKI = CDate(Left(gNENDO, 4) + 1 & "/02/01")
            Case "JISKT22"
                STUKI = CDate(Left(gNENDO, 4) & "/05/01")
                ETUKI = CDate(Left(gNENDO, 4) + 1 & "/04/01")
        End Select


        '保険者マスタ取得
        SQL = "Select"
        SQL += " TCD"
        SQL += ",HCD"
        SQL += " From 保険者マスタ"
        SQL += " Where TCD =" & gTCD
        If gSEL = 0 Then
            SQL += " And HCD =" & gHCD
        Else
            SQL += " And SEL =1"
        End If
        SQL += " And HCD Between " & gSHCD & " And " & gEHCD
        SQL += " Order By HCD"
        SQL += ";"
        Try
            Rs = db.ExecuteSql2(SQL, -1)
            Do Until Not Rs.Read
                ' DIV is not part of the condition, so every row of that year for the TCD and HCD
                ' gets the same range. When no row matches, nothing changes and no row is
                ' inserted.
                SQLU = ""
                SQLU += " Update " & gTBL
                SQLU += " Set STUKI = '" & STUKI & "'"
                SQLU += "    ,ETUKI = '" & ETUKI & "'"
                SQLU += " Where NENDO = '" & gNENDO & "'"
                SQLU &= "   And TCD   = " & Rs.Item("TCD")
                SQLU &= "   And HCD   = " & Rs.Item("HCD")
                db.ExecuteSql(SQLU, -1)
            Loop
            Rs.Dispose()

            func = True

        Catch ex As Exception
            Throw New Exception($"{MethodBase.GetCurrentMethod.Name} {ex.Message}", ex)
        Finally
            If Rs IsNot Nothing Then Rs.Dispose()
        End Try
        Return func
    End Function

#End Region

End Class
