' Appends fixed-layout records of kind "09" to the class's JISYFDW table, one for each row of
' JISY08KF711 that passes the filters. The function first builds a filtered query on JISY08KF711.
' For each returned row it reads the matching JISY08KF712 row by year, prefecture, insurer and
' KBN, then formats both rows' amounts into fixed-width strings. It relies on class members
' defined outside this file: the dbj query helper, Refer2, the OUTCNT counter and the JISYFDW
' array. It grows that array but never resets it, so repeated calls keep appending.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared with BETWEEN as quoted strings, gKBN must match exactly, and
    ''' the prefecture number is required. An empty insurer number means every insurer in the
    ''' prefecture. The function returns True whenever it returns normally; failures reach the
    ''' caller as exceptions, not as False.
    ''' </summary>
    Public Function DJOY070111F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' cn1 walks the main rows and cn2 is reopened for each of them; the Finally block disposes
        ' both.
        Dim cn1 As Odbc.OdbcDataReader = Nothing
        Dim cn2 As Odbc.OdbcDataReader = Nothing
        Dim 実行SQL As String = ""
        Dim 実行SQL2 As String = ""

        実行SQL = "Select "
        実行SQL += " tb1.NENDO As tb1_NENDO" '//年度
        実行SQL += ", tb1.TCD As tb1_TCD" '//都道府県番号
        実行SQL += ", tb1.HCD As tb1_HCD" '//保険者番号
        実行SQL += ", tb1.J0001 As tb1_J0001" '//事業所数
        実行SQL += ", tb1.J0011 As tb1_J0011" '//口座振込による給付の件数
        実行SQL += ", tb1.J0012 As tb1_J0012" '//口座振込による給付の費用額
        実行SQL += ", tb1.J0013 As tb1_J0013" '//子会計に充てられた費用額
        実行SQL += ", tb1.J0014 As tb1_J0014" '//還元保険料
        実行SQL += ", tb1.J0015 As tb1_J0015" '//拠出金の納付額
        実行SQL += ", tb1.J0017 As tb1_J0017" '//電子計算機借り上げ代計の額
        実行SQL += ", tb1.J0018 As tb1_J0018" '//再保険に係る給付の額
        実行SQL += ", tb1.J0019 As tb1_J0019" '//契約者払戻金の額

        実行SQL += ", tb1.NENDO  As tb1_NENDO "
        実行SQL += ", tb1.TCD  As tb1_TCD "
        実行SQL += ", tb1.HCD  As tb1_HCD "
        実行SQL += ", tb1.KBN As tb1_KBN"
        実行SQL += " from JISY08KF711 As tb1 "
        ' An empty insurer number drops the HCD filter; otherwise HCD must match too. Both
        ' branches pass numbers through Long.Parse, so leading zeros are lost ("01" becomes 1),
        ' and a non-numeric value throws here, before the Try, without the method-name prefix.
        ' Rows also need DIV=45, an entry in 保険者マスタ, J_FPD=1 in 報告マスタ, and an HCD outside '901' to
        ' '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            実行SQL += " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                   & "  and " _
                   & "  tb1.DIV=45" _
                   & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                   & "  and " _
                   & "  HCD=tb1.HCD)=1" _
                   & "" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                   & "  and " _
                   & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            実行SQL += " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                   & "  and " _
                   & "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                   & "  and " _
                   & "  tb1.DIV=45" _
                   & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                   & "  and " _
                   & "  HCD=tb1.HCD)=1" _
                   & "" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                   & "  and " _
                   & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' This False is overwritten by the Return True at the end; the function leaves early only
        ' by throwing.
        DJOY070111F09 = False

        Try
            ' The reader returned here is disposed in the Finally block whether or not the loop
            ' completes.
            cn1 = dbj.ExecuteSql2(実行SQL)

            If cn1.HasRows Then

                Dim S_NENDO As DateTime
                ' Each pass reads one main row and adds exactly one output record, so records
                ' follow the order in which the query returns rows.
                Do Until cn1.Read = False

                    ' NENDO is held as a DateTime and rewritten as yyyy/MM/dd, so the detail query
                    ' hits the same year row; TCD, HCD and KBN come straight from the main row,
                    ' with KBN's quotes doubled.
                    S_NENDO = cn1("tb1_NENDO")
                    実行SQL2 = ""
                    実行SQL2 &= "SELECT t1.J3501 As t1_J3501,"
                    実行SQL2 &= "t1.J3502 As t1_J3502,"
                    実行SQL2 &= "t1.J3503 As t1_J3503,"
                    実行SQL2 &= "t1.J3504 As t1_J3504,"
                    実行SQL2 &= "t1.J3505 As t1_J3505,"
                    実行SQL2 &= "t1.J3508 As t1_J3508,"
                    実行SQL2 &= "t1.J3509 As t1_J3509"
                    実行SQL2 &= " FROM JISY08KF712 As t1"
                    実行SQL2 &= " WHERE " _
                             & " t1.NENDO='" & S_NENDO.ToString("yyyy/MM/dd") & "'" _
                             & " AND t1.TCD=" & cn1("tb1_TCD") _
                             & " AND t1.HCD=" & cn1("tb1_HCD") _
                             & " AND t1.KBN   = '" & Replace(cn1("tb1_KBN").ToString, "'", "''") & "'"

                    ' cn2 is reused on every pass, so the previous row's detail reader is released
                    ' before a new one is opened.
                    If cn2 IsNot Nothing Then cn2.Dispose()
                    cn2 = dbj.ExecuteSql2(実行SQL2)

                    ' Slots 0 to 6 hold J3501 to J3509 in select order. A slot keeps "0" when
                    ' there is no row or the column is DBNull.
                    Dim toi(7) As String
                    ' The slots are reset to "0" on every pass, so a row without detail data never
                    ' inherits the previous row's amounts.
                    For k As Integer = 0 To 6
                        toi(k) = "0"
                    Next
                    ' Only the first detail row is read; when there is none, all seven amounts
                    ' stay "0" and are written as zero fields.
                    If cn2.HasRows AndAlso cn2.Read() Then
                        If IsDBNull(cn2("t1_J3501")) = False Then
                            toi(0) = cn2("t1_J3501")
                        End If
                        If IsDBNull(cn2("t1_J3502")) = False Then
                            toi(1) = cn2("t1_J3502")
                        End If
                        If IsDBNull(cn2("t1_J3503")) = False Then
                            toi(2) = cn2("t1_J3503")
                        End If
                        If IsDBNull(cn2("t1_J3504")) = False Then
                            toi(3) = cn2("t1_J3504")
                        End If
                        If IsDBNull(cn2("t1_J3505")) = False Then
                            toi(4) = cn2("t1_J3505")
                        End If
                        If IsDBNull(cn2("t1_J3508")) = False Then
                            toi(5) = cn2("t1_J3508")
                        End If
                        If IsDBNull(cn2("t1_J3509")) = False Then
                            toi(6) = cn2("t1_J3509")
                        End If
                    End If
                    ' With Option Strict Off, these strings are converted to numbers in the >= 0
                    ' tests below, so "-25" takes the negative branch.
                    Dim toi0 = toi(0)
                    Dim toi1 = toi(1)
                    Dim toi2 = toi(2)
                    Dim toi3 = toi(3)
                    Dim toi4 = toi(4)
                    Dim toi5 = toi(5)
                    ' Each amount below becomes a sign character, "0" or "-", followed by the
                    ' absolute value in 12 digits: -1234 gives "-000000001234" and 1234 gives
                    ' "0000000001234". J0017 is first multiplied by 100000, so 1.5 gives
                    ' "0000000150000". Values longer than 12 digits print every digit and widen
                    ' the field.
                    Dim toi6 = toi(6)

                    ' OUTCNT is advanced before the array grows, so the new record lands at the
                    ' index just past the previous one; both live outside this method and carry
                    ' over between calls.
                    OUTCNT += 1

                    ' ReDim Preserve can change only the last dimension, so the 201 field slots
                    ' stay fixed and only the record count grows. Slots this method does not set
                    ' stay unset. The header fields are built as follows. The year is written as
                    ' two digits, so a 2023 date gives "23". The prefecture is zero-padded to 2
                    ' digits and the insurer to 3. The creation date is today as yyMMdd. The DIV
                    ' value is looked up in 保険者マスタ through Refer2. The spare field is 84 spaces.
                    ' J0001 is right-padded with spaces to a LenB of 10; if it is already 10 or
                    ' longer, it is kept as is.
                    ReDim Preserve JISYFDW(200, 0 To OUTCNT)
                    '//1.年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(cn1("tb1_NENDO")).ToString("yy")
                    '//2.都道府県番号
                    JISYFDW(1, OUTCNT) = Val(cn1("tb1_TCD")).ToString("00")
                    '//3.保険者番号
                    JISYFDW(2, OUTCNT) = Val(cn1("tb1_HCD")).ToString("000")
                    '//4.レコード区分
                    JISYFDW(3, OUTCNT) = "09"
                    '//5.CSV作成日付
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    '//6.共済組合分類
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cn1("tb1_HCD") & " and TCD=" & cn1("tb1_TCD"))).ToString("0")
                    '//7.（予備）
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)
                    '//48.金額_事業所数 -> tb1.J0001
                    JISYFDW(47, OUTCNT) = If(LenB(cn1("tb1_J0001")) < 10, _
                                       cn1("tb1_J0001") & New String(CChar(" "), 10 - LenB(cn1("tb1_J0001"))), cn1("tb1_J0001"))
                    '//78.金額_口座振込による給付の件数_計 -> tb1.J0011
                    JISYFDW(77, OUTCNT) = If(cn1("tb1_J0011") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0011"))).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0011"))).ToString("000000000000"))
                    '//79.金額_口座振込による給付費用_計 -> tb1.J0012
                    JISYFDW(78, OUTCNT) = If(cn1("tb1_J0012") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0012"))).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0012"))).ToString("000000000000"))
                    '//80.金額_子会計に充てられた費用額_費用_計 -> tb1.J0013
                    JISYFDW(79, OUTCNT) = If(cn1("tb1_J0013") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0013"))).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0013"))).ToString("000000000000"))
                    '//81.金額_還元保険料_費用_計 -> tb1.J0014
                    JISYFDW(80, OUTCNT) = If(cn1("tb1_J0014") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0014"))).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0014"))).ToString("000000000000"))
                    '//82.金額_拠出金の納付額_費用_計 -> tb1.J0015
                    JISYFDW(81, OUTCNT) = If(cn1("tb1_J0015") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0015"))).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0015"))).ToString("000000000000"))
                    '//83.金額_電子計算機借り上げ代計の額_計 -> tb1.J0017
                    JISYFDW(82, OUTCNT) = If(cn1("tb1_J0017") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '//84.金額_再保険に係る給付の額_計 -> tb1.J0018
                    JISYFDW(83, OUTCNT) = If(cn1("tb1_J0018") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0018"))).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0018"))).ToString("000000000000"))
                    '//85.金額_契約者払戻金の額_計 -> tb1.J0019
                    JISYFDW(84, OUTCNT) = If(cn1("tb1_J0019") >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0019"))).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(cn1("tb1_J0019"))).ToString("000000000000"))


                    '//86.金額_第一号(第2条第1項第1号被保険者)_計 -> t1.J3501
                    JISYFDW(85, OUTCNT) = If(toi0 >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(toi0)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(toi0)).ToString("000000000000"))
                    '//87.金額_第二号(第2条第1項第2号被保険者)_計 -> t1.J3502
                    JISYFDW(86, OUTCNT) = If(toi1 >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(toi1)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(toi1)).ToString("000000000000"))
                    '//88.金額_第二号(第2条第1項第3号被保険者)_計 -> t1.J3503
                    JISYFDW(87, OUTCNT) = If(toi2 >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(toi2)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(toi2)).ToString("000000000000"))
                    '//89.金額_医療分_計 -> t1.J3504
                    JISYFDW(88, OUTCNT) = If(toi3 >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(toi3)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(toi3)).ToString("000000000000"))
                    '//90.金額_支援分_計 -> t1.J3505
                    JISYFDW(89, OUTCNT) = If(toi4 >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(toi4)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(toi4)).ToString("000000000000"))
                    '//91.金額_計_単一加入者分及び財政安定化基金分 -> t1.J3508
                    JISYFDW(90, OUTCNT) = If(toi5 >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(toi5)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(toi5)).ToString("000000000000"))
                    '//92.金額_計_特定健診等_計 -> t1.J3509
                    JISYFDW(91, OUTCNT) = If(toi6 >= 0, "0" & _
                                       Math.Abs(Decimal.Parse(toi6)).ToString("000000000000"), "-" & _
                                       Math.Abs(Decimal.Parse(toi6)).ToString("000000000000"))


                Loop

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as the inner
            ' exception. Parse errors raised while building the SQL above do not pass through
            ' here.
            Throw New Exception("DJOY070111F09 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure, so both readers are closed even when a parse or
            ' format step throws partway through the loop.
            If cn2 IsNot Nothing Then cn2.Dispose()
            If cn1 IsNot Nothing Then
                cn1.Dispose()
            End If
        End Try


        ' This is also reached when the main query returns no rows, in which case nothing is
        ' appended and OUTCNT is unchanged.
        Return True

    End Function

End Class
