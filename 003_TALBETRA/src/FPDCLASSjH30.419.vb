' Builds fixed-format output records for one KBN value over a range of NENDO values. It reads
' matching rows from JISY08KF711 and, for each one, at most one companion row from JISY08KF712. It
' writes formatted text into the two-dimensional array JISYFDW, one column per record, with the
' column chosen by the running counter OUTCNT. Option Strict Off lets the code compare database
' values and strings directly with 0 and pass them to Decimal.Parse without explicit conversions.
Option Strict Off
Option Explicit On
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' The start and end NENDO bounds and gKBN are quoted into the SQL with single quotes doubled.
    ''' The two number parameters pass through Val, so text that is not numeric becomes 0. An empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD in the prefecture.
    ''' </summary>
    Public Function DJOY070112F06(ByVal g開始年度 As String _
                                , ByVal g終了年度 As String _
                                , ByVal gKBN As String _
                                , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' myReader1 walks the header rows; myReader2 is reopened for each header row and disposed
        ' either before the next query or in Finally.
        Dim myReader1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim myReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= ", tb1.KBN  As tb1_KBN "
        strSQL &= ", tb1.KBN As tb1_KBN"
        strSQL &= " from JISY08KF711 As tb1 "

        ' Both branches keep the same filters: DIV=30, an existing 保険者マスタ row, J_FPD=1 in 報告マスタ,
        ' and HCD outside 901 to 914. The second branch only adds tb1.HCD equal to the given
        ' number.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=30" & " and   EXISTS(" & "SELECT HCD" & " FROM 保険者マスタ" & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & "  and   tb1.DIV=30" & " and   EXISTS(" & "SELECT HCD" & " FROM 保険者マスタ" & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Any error leaves through the wrapped exception in Catch, so reaching the end returns
        ' True even when no rows matched.
        DJOY070112F06 = False

        '上記で取得した本体ファイルを読込みJISYFDWに格納。
        Try
            myReader1 = CType(dbj.ExecuteSql2(strSQL), System.Data.Odbc.OdbcDataReader)
            If myReader1.HasRows = True Then
                Do Until myReader1.Read() = False
                    Dim 指定年月度 As Date = CType(myReader1("tb1_NENDO"), Date)

                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT"
                    strSQL2 = strSQL2 & " t1.J2501 As t1_J2501,"
                    strSQL2 = strSQL2 & "t1.J2502 As t1_J2502,"
                    strSQL2 = strSQL2 & "t1.J2503 As t1_J2503,"
                    strSQL2 = strSQL2 & "t1.J2504 As t1_J2504,"
                    strSQL2 = strSQL2 & "t1.J2505 As t1_J2505,"
                    strSQL2 = strSQL2 & "t1.J2506 As t1_J2506,"
                    strSQL2 = strSQL2 & "t1.J2508 As t1_J2508,"
                    strSQL2 = strSQL2 & "t1.J2509 As t1_J2509"
                    strSQL2 = strSQL2 & " FROM " & "JISY08KF712" & " As t1"
                    ' The detail row must agree with the header row on NENDO, TCD, HCD and KBN;
                    ' TCD and HCD are inserted unquoted as numbers.
                    strSQL2 = strSQL2 & " WHERE  t1.NENDO='" & 指定年月度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & myReader1("tb1_TCD") & " AND t1.HCD=" & myReader1("tb1_HCD") & " AND t1.KBN   = '" & myReader1("tb1_KBN") & "'"

                    ' The reader from the previous header row is released before a new one is
                    ' opened, so only one detail reader is open at a time.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    myReader2 = CType(dbj.ExecuteSql2(strSQL2), System.Data.Odbc.OdbcDataReader)

                    ' Slots 1 to 8 start as "0", so a missing detail row or a NULL column is
                    ' formatted later as zero. Slot 0 and slot 9 are never used.
                    Dim s事業所記号(9) As String
                    For k As Integer = 1 To 8
                        s事業所記号(k) = "0"
                    Next

                    ' Only the first detail row is read. J2508 goes to slot 7 and J2509 to slot 8
                    ' because J2507 is not selected.
                    If myReader2.HasRows = True AndAlso myReader2.Read() Then
                        If IsDBNull(myReader2("t1_J2501")) = True Then
                        Else
                            s事業所記号(1) = myReader2("t1_J2501")
                        End If
                        If IsDBNull(myReader2("t1_J2502")) = True Then
                        Else
                            s事業所記号(2) = myReader2("t1_J2502")
                        End If
                        If IsDBNull(myReader2("t1_J2503")) = True Then
                        Else
                            s事業所記号(3) = myReader2("t1_J2503")
                        End If
                        If IsDBNull(myReader2("t1_J2504")) = True Then
                        Else
                            s事業所記号(4) = myReader2("t1_J2504")
                        End If
                        If IsDBNull(myReader2("t1_J2505")) = True Then
                        Else
                            s事業所記号(5) = myReader2("t1_J2505")
                        End If
                        If IsDBNull(myReader2("t1_J2506")) = True Then
                        Else
                            s事業所記号(6) = myReader2("t1_J2506")
                        End If
                        If IsDBNull(myReader2("t1_J2508")) = True Then
                        Else
                            s事業所記号(7) = myReader2("t1_J2508")
                        End If
                        If IsDBNull(myReader2("t1_J2509")) = True Then
                        Else
                            s事業所記号(8) = myReader2("t1_J2509")
                        End If
                    End If


                    Dim s事業所記号1 As String = s事業所記号(1)
                    Dim s事業所記号2 As String = s事業所記号(2)
                    Dim s事業所記号3 As String = s事業所記号(3)
                    Dim s事業所記号4 As String = s事業所記号(4)
                    Dim s事業所記号5 As String = s事業所記号(5)
                    Dim s事業所記号6 As String = s事業所記号(6)
                    Dim s事業所記号7 As String = s事業所記号(7)
                    Dim s事業所記号8 As String = s事業所記号(8)

                    ' OUTCNT is not reset here, so each call appends columns after the ones
                    ' already in JISYFDW.
                    OUTCNT += 1

                    ' ReDim Preserve may grow only the last dimension, so the field dimension
                    ' stays fixed at 0 to 200 while the record dimension grows to OUTCNT.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps the two-digit year, so a NENDO in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(myReader1("tb1_NENDO")).ToString("yy") 'データセット年度４２	
                    JISYFDW(1, OUTCNT) = Val(myReader1("tb1_TCD")).ToString("00") '都道府県番号	JISTCD 5 2	1	10
                    JISYFDW(2, OUTCNT) = Val(myReader1("tb1_HCD")).ToString("000") 'JIS保険者番号５４	3bytes

                    JISYFDW(3, OUTCNT) = "06"

                    ' Stamps the run date as yyMMdd rather than any value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") 'ファイル作成年月日(西暦下2桁,月,日6bytes
                    ' The insurer master lookup filters on HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader1("tb1_HCD") & " and TCD=" & myReader1("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Pads J0001 with spaces until modString.LenB reports 10. For example, a value
                    ' that LenB measures as 6 gets 4 spaces. A value already at 10 or more passes
                    ' unchanged and is not cut.
                    JISYFDW(47, OUTCNT) = CType(If(modString.LenB(CType(myReader1("tb1_J0001"), String)) < 10 _
                    , myReader1("tb1_J0001") & New String(" "c, 10 - modString.LenB(CType(myReader1("tb1_J0001"), String))) _
                    , myReader1("tb1_J0001")), String) 'データ内容５０

                    ' Each amount becomes 13 characters: a sign character ("0" for zero or more,
                    ' "-" for negative) and 12 digits of the absolute value. For example, 4567
                    ' becomes "0000000004567" and -123 becomes "-000000000123". Fractions are
                    ' rounded away by the integer format.
                    JISYFDW(77, OUTCNT) = If(myReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0011"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0011"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If(myReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0012"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0012"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(myReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0013"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0013"))).ToString("000000000000"))

                    JISYFDW(80, OUTCNT) = If(myReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0014"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0014"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(myReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0015"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0015"))).ToString("000000000000"))

                    JISYFDW(82, OUTCNT) = If(myReader1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0016"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0016"))).ToString("000000000000"))

                    ' J0017 is scaled by 100000 before formatting, so 0.12345 becomes 12345 and is
                    ' written as "0000000012345".
                    JISYFDW(83, OUTCNT) = If(myReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0017") * 100000)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0017") * 100000)).ToString("000000000000"))

                    JISYFDW(84, OUTCNT) = If(myReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0018"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0018"))).ToString("000000000000"))

                    JISYFDW(85, OUTCNT) = If(myReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader1("tb1_J0019"))).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(myReader1("tb1_J0019"))).ToString("000000000000"))

                    ' The s事業所記号 strings are compared with 0 through late-bound numeric
                    ' conversion. The default "0" therefore becomes "0000000000000", and text that
                    ' is not numeric would fail in the comparison or in Decimal.Parse.
                    JISYFDW(86, OUTCNT) = If(s事業所記号1 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号1)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号1)).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If(s事業所記号2 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号2)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号2)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If(s事業所記号3 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号3)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号3)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(s事業所記号4 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号4)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号4)).ToString("000000000000"))

                    JISYFDW(90, OUTCNT) = If(s事業所記号5 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号5)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号5)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(s事業所記号6 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号6)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号6)).ToString("000000000000"))

                    JISYFDW(92, OUTCNT) = If(s事業所記号7 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号7)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号7)).ToString("000000000000"))

                    JISYFDW(93, OUTCNT) = If(s事業所記号8 >= 0, "0" & Math.Abs(Decimal.Parse(s事業所記号8)).ToString("000000000000") _
                    , "-" & Math.Abs(Decimal.Parse(s事業所記号8)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY070112F06 " & ex.Message, ex)
        Finally
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If Not myReader1 Is Nothing Then
                myReader1.Dispose()
            End If
        End Try

        ' Reached only when the loop finishes without an exception.
        DJOY070112F06 = True
    End Function
End Class
