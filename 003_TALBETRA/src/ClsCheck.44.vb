' Checks the 様式第７－２（その２）附表 data for one year and prefecture, adding one column to the shared
' HJERRW array per matching JISY08F21C row and raising the shared OUTCNT counter. J07022FCHK
' builds its query from gﾈﾝﾄﾞ, the prefecture and insurer globals and its g選択 argument, then reads
' the rows through dbj.ExecuteSql2. For each row it fills in the year, output date, codes, the two
' field values and a check mark.
Partial Public Class ClsCheck

    Public Function J07022FCHK(ByVal g選択 As integer) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQL As String = ""
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.CHKKEY As tb1_CHKKEY"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0010 As tb1_J0010"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & " FROM JISY08F21C As tb1 "
        ' g選択 is pasted into the SQL as a literal, so 0 selects only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1
        ' selects every insurer whose 保険者マスタ SEL is 1, and any other value matches no rows.
        SQL = SQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                    " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR " &
                    "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) " &
                    "AND tb1.HCD between 001 AND 887 "
        J07022FCHK = False
        Try
            dbReader = dbj.ExecuteSql2(SQL)

            If dbReader.HasRows Then
                While dbReader.Read
                    Dim JISCHKNO As Date = dbReader("tb1_NENDO")
                    ' CKJ0010 is 1 when the name is blank but the count is nonzero (blank and 5
                    ' gives 1); CKJ0011 is 1 when a name is given with count 0.
                    Dim CKJ0010 As Decimal = If(dbReader("tb1_J0010") = "" And dbReader("tb1_J0011") <> 0, 1, 0)
                    Dim CKJ0011 As Decimal = If(dbReader("tb1_J0010") <> "" And dbReader("tb1_J0011") = 0, 1, 0)
                    OUTCNT = OUTCNT + 1
                    ' Preserve can grow only the last dimension, so each row becomes a new column
                    ' OUTCNT holding the 401 fixed field slots.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = dbReader("tb1_NENDO") : ' 年度
                    ' SubString(15, 2) takes characters 16 and 17 of CHKKEY as a number.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(dbReader("tb1_CHKKEY").SubString(15, 2)), "D") : ' 出力日付
                    HJERRW(2, OUTCNT) = dbReader("tb1_TCD") : ' 都道府県番号
                    HJERRW(3, OUTCNT) = dbReader("tb1_HCD") : ' 保険者番号
                    HJERRW(4, OUTCNT) = 251 : '例示ｺｰﾄﾞ
                    HJERRW(5, OUTCNT) = "様式第７－２（その２）附表"
                    HJERRW(6, OUTCNT) = If(dbReader("tb1_J0010") = "" And dbReader("tb1_J0011") = 0,
                                 "", "EJ72F01") : ' 条例番号
                    HJERRW(86, OUTCNT) = dbReader("tb1_J0010") : ' 個別の検診を実施した機関の名称 
                    HJERRW(166, OUTCNT) = Val(dbReader("tb1_J0011")).ToString("#,0") : ' 全項目の受診対象者数 
                    ' A blank name with count 0, or a name with a nonzero count, gives ○.
                    HJERRW(246, OUTCNT) = If(CKJ0010 + CKJ0011 = 0, "○", If(CKJ0010 = 1, "×",
                                 If(CKJ0011 = 1, "△", ""))) ' チェック状況
                End While
            End If
            dbReader.Dispose()
            dbReader = Nothing
        Catch ex As Exception
            Throw New Exception("J07022FCHK " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Every failure is rethrown, so the method returns True whenever it returns, whether or
        ' not rows were found.
        Return True
    End Function

End Class
