' Builds fixed-width annual report records and appends them to the shared JISYFDW array, with one
' record for each matching DIV 38 row of JISY09F21. For each base row it runs two follow-up
' queries for the same year, prefecture and insurer: one for the DIV 39 row of JISY09F21 and one
' for the row of JISY09F22. It then places header fields, the base values and the follow-up values
' into numbered field slots. Amounts are written as 13-character strings made of a sign character
' and twelve digits. OUTCNT and JISYFDW are not reset here, so each call adds its records after
' any rows they already hold.
Partial Public Class FPDCLASSjH30

#Region "事業年報データ出力（保険者種別より人数を集計する。）"

#Region "'保16,17の年報出力"
    ''' <summary>
    ''' A blank insurer number selects every insurer of the prefecture, and any other value
    ''' restricts the output to that one insurer. A failure is rethrown as an exception rather than
    ''' reported through the return value.
    ''' </summary>
    Public Function DJOY08021F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' myReader holds the base rows for the whole loop. drDB is reused for each follow-up
        ' query, and both readers are closed in Finally.
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim drDB As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQLSub As String = ""

        ' The select list reads the DIV 38 values that later fill slots 47 and 77–84 of each
        ' record.
        strSQL = "Select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        strSQL = strSQL & " from JISY09F21 As tb1 "
        ' Both branches share the year range, the prefecture, DIV 38, the need for the insurer to
        ' exist in 保険者マスタ with J_FPD = 1 in 報告マスタ, and the exclusion of codes 901–914. A non-blank
        ' insurer number adds only the HCD condition. The year bounds are compared as quoted text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " &
                        " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " &
                        "  and " &
                        "  tb1.TCD=" & SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) &
                        "  and " &
                        "  tb1.DIV=38" &
                        " and " &
                        "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " _
                        & "HCD =  tb1.HCD and TCD=tb1.TCD)" &
                        "  and " &
                        "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                        "  and " &
                        "  HCD=tb1.HCD)=1" &
                        " and " &
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL = strSQL & " where " &
                        " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " &
                        "  and " &
                        "  tb1.TCD=" & SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " &
                        "  and " &
                        "  tb1.HCD=" & SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " " &
                        "  and " &
                        "  tb1.DIV=38" &
                        " and " &
                        "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " _
                        & "HCD =  tb1.HCD and TCD=tb1.TCD)" &
                        "  and " &
                        "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                        "  and " &
                        "  HCD=tb1.HCD)=1" &
                        " and " &
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' This value is preset but is replaced by True at the end, because every failure path
        ' leaves through Throw.
        DJOY08021F06 = False
        Try
            'SELECT ｽﾃｰﾄﾒﾝﾄ実行
            myReader = dbj.ExecuteSql2(strSQL)
            'Retrieve records from table.
            If myReader.HasRows = True Then
                ' Read returns False after the last row, which ends the loop. With no rows at all,
                ' the method appends nothing and still returns True.
                Do Until myReader.Read <> True
                    ' The year is read as a Date and reformatted as yyyy/MM/dd, so that both
                    ' follow-up queries compare NENDO against the same year value as the base row.
                    Dim 年度 As Date = myReader("tb1_NENDO")
                    strSQLSub = ""
                    '年報算定（No.1～7)
                    strSQLSub = strSQLSub & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQLSub = strSQLSub & " FROM JISY09F21 As t1"
                    strSQLSub = strSQLSub & " WHERE" _
                                            & " " & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND " _
                                            & "t1.TCD=" & myReader("tb1_TCD") & " AND t1.HCD=" & myReader("tb1_HCD")
                    ' DIV 39, written as 1+38, selects the companion row for the same year,
                    ' prefecture and insurer. Only its first row is read.
                    strSQLSub = strSQLSub & " AND t1.DIV=1+38"
                    ' The reader from the previous query is disposed before the variable is
                    ' reassigned, so only one follow-up reader is open at a time.
                    If drDB IsNot Nothing Then drDB.Dispose()
                    drDB = dbj.ExecuteSql2(strSQLSub)
                    ' The array has ten slots. Slots 0–8 receive the nine selected columns in
                    ' select order, and slot 9 is never filled.
                    Dim DB As String() = New String(9) {}
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        DB(k) = "0"
                    Next
                    ' When no DIV 39 row exists, every entry keeps its start value ("0" for an
                    ' amount), which is written as zero. The same holds for a null column.
                    If drDB.HasRows = True AndAlso drDB.Read() Then
                        If IsDBNull(drDB("t1_J0001")) <> True Then DB(0) = drDB("t1_J0001")
                        If IsDBNull(drDB("t1_J0011")) <> True Then DB(1) = drDB("t1_J0011")
                        If IsDBNull(drDB("t1_J0012")) <> True Then DB(2) = drDB("t1_J0012")
                        If IsDBNull(drDB("t1_J0013")) <> True Then DB(3) = drDB("t1_J0013")
                        If IsDBNull(drDB("t1_J0014")) <> True Then DB(4) = drDB("t1_J0014")
                        If IsDBNull(drDB("t1_J0015")) <> True Then DB(5) = drDB("t1_J0015")
                        If IsDBNull(drDB("t1_J0017")) <> True Then DB(6) = drDB("t1_J0017")
                        If IsDBNull(drDB("t1_J0018")) <> True Then DB(7) = drDB("t1_J0018")
                        If IsDBNull(drDB("t1_J0019")) <> True Then DB(8) = drDB("t1_J0019")
                    End If

                    '年報算定（No.8～10)
                    strSQLSub = ""
                    ' JISY09F22 is filtered only by year, prefecture and insurer, with no DIV
                    ' condition. Only the first row returned is used.
                    strSQLSub = strSQLSub & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    strSQLSub = strSQLSub & " FROM JISY09F22 As t1"
                    strSQLSub = strSQLSub & " WHERE" _
                                            & " " & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND " _
                                            & "t1.TCD=" & myReader("tb1_TCD") & " AND t1.HCD=" & myReader("tb1_HCD")
                    If drDB IsNot Nothing Then drDB.Dispose()
                    drDB = dbj.ExecuteSql2(strSQLSub)
                    ' The array has eight slots. Slots 0–6 hold the seven selected columns, and
                    ' slot 7 stays empty.
                    Dim DB3 As String() = New String(7) {}
                    ' Presetting "0" means a missing JISY09F22 row, or a null column in it, is
                    ' written as an amount of zero.
                    For k As Integer = 0 To 6
                        DB3(k) = "0"
                    Next
                    If drDB.HasRows = True AndAlso drDB.Read() Then
                        If IsDBNull(drDB("t1_J3501")) <> True Then DB3(0) = drDB("t1_J3501")
                        If IsDBNull(drDB("t1_J3502")) <> True Then DB3(1) = drDB("t1_J3502")
                        If IsDBNull(drDB("t1_J3503")) <> True Then DB3(2) = drDB("t1_J3503")
                        If IsDBNull(drDB("t1_J3504")) <> True Then DB3(3) = drDB("t1_J3504")
                        If IsDBNull(drDB("t1_J3505")) <> True Then DB3(4) = drDB("t1_J3505")
                        If IsDBNull(drDB("t1_J3508")) <> True Then DB3(5) = drDB("t1_J3508")
                        If IsDBNull(drDB("t1_J3509")) <> True Then DB3(6) = drDB("t1_J3509")
                    End If

                    ' The named copies follow table and column order: DB21_xx come from the DIV 39
                    ' row and DB22_xx come from JISY09F22.
                    Dim DB21_01 As String = DB(0)
                    Dim DB21_02 As String = DB(1)
                    Dim DB21_03 As String = DB(2)
                    Dim DB21_04 As String = DB(3)
                    Dim DB21_05 As String = DB(4)
                    Dim DB21_06 As String = DB(5)
                    Dim DB21_07 As String = DB(6)
                    Dim DB21_08 As String = DB(7)
                    Dim DB21_09 As String = DB(8)
                    Dim DB22_01 As String = DB3(0)
                    Dim DB22_02 As String = DB3(1)
                    Dim DB22_03 As String = DB3(2)
                    Dim DB22_04 As String = DB3(3)
                    Dim DB22_05 As String = DB3(4)
                    Dim DB22_06 As String = DB3(5)
                    Dim DB22_07 As String = DB3(6)


                    ' OUTCNT grows by one for each base row. ReDim Preserve can widen only the
                    ' last dimension, so records are indexed by the second subscript while the 201
                    ' field slots (0–200) use the first. Slots not assigned below stay Nothing.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The yy format keeps the last two digits of the year, so a year ending in 07
                    ' gives "07".
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    ' Val followed by a fixed format zero-pads the codes: prefecture 1 becomes
                    ' "01" and insurer 5 becomes "005".
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    ' Slot 3 holds the record type "06" and slot 4 holds the run date as yyMMdd.
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer's DIV value from 保険者マスタ, as returned by Refer2, is turned into a
                    ' number by Val and written without padding. A non-numeric result gives "0",
                    ' since Val returns 0 for it.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)


                    ' The text value is padded with trailing spaces to a length of 10, as counted
                    ' by LenB. If LenB gives 6, four spaces are appended. A longer value is kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J0001")) < 10, myReader("tb1_J0001") & Space(10 - LenB(myReader("tb1_J0001"))), myReader("tb1_J0001"))
                    ' Each amount becomes a sign character, "0" for zero or positive and "-" for
                    ' negative, followed by its absolute value in twelve digits. So 1234 becomes
                    ' "0000000001234" and -56 becomes "-000000000056".
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as digits: 0.12345 becomes 12345, written as "0000000012345". Any
                    ' further fraction digits are rounded off by the integer format.
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))

                    ' Slots 48 and 85–92 repeat the layout of slots 47 and 77–84 using the DIV 39
                    ' values. The seventh of these values, in slot 90, gets the same 100000
                    ' scaling.
                    JISYFDW(48, OUTCNT) = If(LenB(DB21_01) < 10, DB21_01 & Space(10 - LenB(DB21_01)), DB21_01)
                    JISYFDW(85, OUTCNT) = If(DB21_02 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_02)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(DB21_03 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_03)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(DB21_04 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_04)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(DB21_05 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_05)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(DB21_06 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_06)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(DB21_07 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_07 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_07 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(DB21_08 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_08)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(DB21_09 >= 0, "0" & Math.Abs(Decimal.Parse(DB21_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB21_09)).ToString("000000000000"))

                    ' Slots 93–99 hold the seven JISY09F22 values in select order, none of them
                    ' scaled.
                    JISYFDW(93, OUTCNT) = If(DB22_01 >= 0, "0" & Math.Abs(Decimal.Parse(DB22_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB22_01)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(DB22_02 >= 0, "0" & Math.Abs(Decimal.Parse(DB22_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB22_02)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(DB22_03 >= 0, "0" & Math.Abs(Decimal.Parse(DB22_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB22_03)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(DB22_04 >= 0, "0" & Math.Abs(Decimal.Parse(DB22_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB22_04)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(DB22_05 >= 0, "0" & Math.Abs(Decimal.Parse(DB22_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB22_05)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(DB22_06 >= 0, "0" & Math.Abs(Decimal.Parse(DB22_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB22_06)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(DB22_07 >= 0, "0" & Math.Abs(Decimal.Parse(DB22_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB22_07)).ToString("000000000000"))


                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so a caller can tell which output routine failed.
            Throw New Exception("DJOY08021F06 " & ex.Message, ex)
        Finally
            ' Finally closes both readers whether the loop finished or threw.
            If drDB IsNot Nothing Then drDB.Dispose()
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' This line is reached only when no exception occurred, so True is the only value a caller
        ' ever receives.
        DJOY08021F06 = True
    End Function

#End Region


#End Region
End Class
