' Clears the detail columns of every JISY07011 row with DIV 11 and HCD 300 to 887 selected for the
' current year, prefecture and insurer choice. Each selected PKSEQ gets one UPDATE that sets 90
' text columns to an empty string and 126 numeric columns to 0.
Partial Public Class ClsKousin

    '--------------------------------------------------------------------------------------------------
    ' 様式６－１（２－３）の項目クリア（JISY07011 DIV = 11、HCD 300～887）
    '   J060122更CL1（DIV = 08）・J060124更CL1（DIV = 14）と同じ項目をクリアする
    '   （文字項目 J1001～J1004・J1040・J2001～J2004・J2040 は ''、数値項目は 0）。
    '   gikbn1 : 0=指定保険者のみ、1=保険者マスタ.SEL = 1 の保険者
    '--------------------------------------------------------------------------------------------------
    Public Function J060123更CL1(ByVal gikbn1 As Integer) As Boolean
        Dim Read_Renamed As Odbc.OdbcDataReader = Nothing
        Dim SQL As String
        ' Each prefix is expanded with a two-digit suffix 01 to 09, so J1001 becomes J100101 to
        ' J100109.
        Dim wMoji() As String = {"J1001", "J1002", "J1003", "J1004", "J1040", "J2001", "J2002", "J2003", "J2004", "J2040"}
        ' The 14 numeric prefixes give 126 columns, all reset to 0.
        Dim wSuuti() As String = {"J1041", "J1044", "J1045", "J1341", "J1345", "J1641", "J1645", "J2041", "J2044", "J2045", "J2341", "J2345", "J2641", "J2645"}
        Dim i As Integer

        J060123更CL1 = False

        SQL = "select tb1.PKSEQ as tb1_PKSEQ"
        SQL &= " from JISY07011 as tb1"
        ' Single quotes in the year are doubled so the value stays inside its SQL string literal.
        SQL &= "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        SQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        SQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        SQL &= "  and   " & gikbn1.ToString & " = 0)"
        SQL &= " or ( "
        SQL &= "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        SQL &= " and   " & gikbn1.ToString & "= 1))"
        SQL &= "  and  tb1.HCD between 300 and 887 "
        SQL &= "  and  tb1.DIV = 11 "
        Try
            Read_Renamed = db.ExecuteSql2(SQL)
            If Read_Renamed.HasRows = True Then
                Do While Read_Renamed.Read()
                    Dim ISQL As String = "UPDATE JISY07011 SET "
                    ' The separator starts as a space and becomes a comma after the first
                    ' assignment; the numeric loop can always prefix a comma because the text
                    ' columns come first.
                    Dim wSep As String = " "
                    For Each wKoumoku As String In wMoji
                        For i = 1 To 9
                            ISQL += wSep & wKoumoku & i.ToString("00") & " =  ''"
                            wSep = ","
                        Next
                    Next
                    For Each wKoumoku As String In wSuuti
                        For i = 1 To 9
                            ISQL += "," & wKoumoku & i.ToString("00") & " =  " & 0
                        Next
                    Next
                    ISQL += " where PKSEQ = " & Read_Renamed("tb1_PKSEQ") & ";"
                    db.ExecuteSql(ISQL)
                Loop
            End If
            ' Reached only when every selected row was cleared; any failure throws instead of
            ' returning False.
            J060123更CL1 = True
        Catch ex As Exception
            Throw New Exception("J060123更CL1 " & ex.Message, ex)
        Finally
            If Read_Renamed IsNot Nothing Then Read_Renamed.Dispose()
        End Try
    End Function

End Class
