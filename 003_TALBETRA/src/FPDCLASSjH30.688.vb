' Builds fixed-width output rows for the insurers of one prefecture over a range of years. It
' appends each row to the shared array JISYFDW and advances the shared counter OUTCNT. An outer
' query picks the DIV=8 rows of JISY08F41C that pass the master-table checks. For each such row,
' two lookups with the same year, prefecture and insurer keys fetch the DIV=9 row of JISY08F41C
' and the matching JISY08F42C row. Header fields, the outer row's amounts and the looked-up
' amounts are then formatted into fixed numbered columns of the new row.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The years are compared as quoted strings, with single quotes doubled. The two numbers pass
    ''' through Val, so "07" becomes 7 and text that is not a number becomes 0. An empty insurer
    ''' number selects every insurer of the prefecture, and any other value narrows the query to one
    ''' insurer.
    ''' </summary>
    Public Function DJOY07043F02(g開始年度 As String,
                          g終了年度 As String,
                          gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                          gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' readFH is the outer reader and stays open for the whole loop, while the lookup queries
        ' run through readFH2.
        Dim readFH As OdbcDataReader = Nothing
        ' readFH2 is shared by both lookups. It is disposed before each reassignment, so at most
        ' one lookup reader is open at a time.
        Dim readFH2 As OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim wSQL As String = ""

        sSQL = "Select "
        sSQL += " tb1.NENDO As tb1_NENDO"
        sSQL += ", tb1.TCD As tb1_TCD"
        sSQL += ", tb1.HCD As tb1_HCD"
        sSQL += ", tb1.J0001 As tb1_J0001"
        sSQL += ", tb1.J0011 As tb1_J0011"
        sSQL += ", tb1.J0012 As tb1_J0012"
        sSQL += ", tb1.J0013 As tb1_J0013"
        sSQL += ", tb1.J0014 As tb1_J0014"
        sSQL += ", tb1.J0015 As tb1_J0015"
        sSQL += ", tb1.J0016 As tb1_J0016"
        sSQL += ", tb1.J0017 As tb1_J0017"
        sSQL += ", tb1.J0018 As tb1_J0018"
        sSQL += ", tb1.J0019 As tb1_J0019"

        sSQL += ", tb1.NENDO  As tb1_NENDO "
        sSQL += ", tb1.TCD  As tb1_TCD "
        sSQL += ", tb1.HCD  As tb1_HCD "
        sSQL += " from JISY08F41C As tb1 "
        ' Both branches keep only DIV=8 rows whose insurer exists in 保険者マスタ and whose 報告マスタ row
        ' has J_FPD=1. Insurer codes 901 to 914 are always excluded, and the branches differ only
        ' by the extra HCD filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                               "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                               " and   tb1.DIV=8" &
                               " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                               " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and " &
                               " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            sSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                               "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                               "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                               "  and   tb1.DIV=8" &
                               " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                               " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & " and " &
                               " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' This False is never returned, because every failure leaves through the rethrow in the
        ' Catch block.
        DJOY07043F02 = False

        Try
            readFH = dbj.ExecuteSql2(sSQL)

            If readFH.HasRows Then

                ' Each outer row adds exactly one output row, even when neither lookup finds a
                ' match.
                While readFH.Read()
                    ' NendoW rebuilds the year key for the lookups. A NENDO of 2015/04/01 becomes
                    ' '2015/04/01'; the "/" in the format is the current culture's date separator.
                    Dim NendoW As Date = CType(readFH("tb1_NENDO"), Date)

                    'Update 2016/08/23

                    wSQL = ""
                    wSQL += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    wSQL += " FROM JISY08F41C As t1"
                    ' The lookup uses the outer row's own NENDO, TCD and HCD values, so it reads
                    ' the companion record of the same year and insurer.
                    wSQL = wSQL & " WHERE  t1.NENDO='" & NendoW.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & readFH("tb1_TCD") & " AND t1.HCD=" & readFH("tb1_HCD")
                    ' DIV is written as 1+8, so this query reads the DIV=9 record, not the DIV=8
                    ' record the outer query returned.
                    wSQL += " AND t1.DIV=1+8"

                    If readFH2 IsNot Nothing Then readFH2.Dispose()
                    readFH2 = dbj.ExecuteSql2(wSQL)

                    ' Slots 0 to 9 are filled. A slot keeps its start value ("0" for the amounts)
                    ' when the row is missing or the column is null.
                    Dim p(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        p(k) = "0"
                    Next
                    ' Only the first matching row is read. If the lookup finds nothing, p keeps
                    ' the start values set just above.
                    If readFH2.HasRows AndAlso readFH2.Read() Then


                        If Not IsDBNull(readFH2("t1_J0001")) Then
                            p(0) = readFH2("t1_J0001")
                        End If
                        If Not IsDBNull(readFH2("t1_J0011")) Then
                            p(1) = readFH2("t1_J0011")
                        End If
                        If Not IsDBNull(readFH2("t1_J0012")) Then
                            p(2) = readFH2("t1_J0012")
                        End If
                        If Not IsDBNull(readFH2("t1_J0013")) Then
                            p(3) = readFH2("t1_J0013")
                        End If
                        If Not IsDBNull(readFH2("t1_J0014")) Then
                            p(4) = readFH2("t1_J0014")
                        End If
                        If Not IsDBNull(readFH2("t1_J0015")) Then
                            p(5) = readFH2("t1_J0015")
                        End If
                        If Not IsDBNull(readFH2("t1_J0016")) Then
                            p(6) = readFH2("t1_J0016")
                        End If
                        If Not IsDBNull(readFH2("t1_J0017")) Then
                            p(7) = readFH2("t1_J0017")
                        End If
                        If Not IsDBNull(readFH2("t1_J0018")) Then
                            p(8) = readFH2("t1_J0018")
                        End If
                        If Not IsDBNull(readFH2("t1_J0019")) Then
                            p(9) = readFH2("t1_J0019")
                        End If

                    End If

                    ' The second lookup has no DIV condition and reads the JISY08F42C row for the
                    ' same year, prefecture and insurer.
                    wSQL = ""
                    wSQL += "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    wSQL += " FROM JISY08F42C As t1"
                    wSQL = wSQL & " WHERE  t1.NENDO='" & NendoW.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & readFH("tb1_TCD") & " AND t1.HCD=" & readFH("tb1_HCD")

                    If readFH2 IsNot Nothing Then readFH2.Dispose()
                    readFH2 = dbj.ExecuteSql2(wSQL)

                    ' Eight values are kept in slots 0 to 7. J1507 is not selected, so q(6) holds
                    ' J1508 and q(7) holds J1509.
                    Dim q(8) As String
                    ' Every q slot starts as "0", so a missing row or a null column is written as
                    ' a zero amount.
                    For k As Integer = 0 To 7
                        q(k) = "0"
                    Next
                    If readFH2.HasRows AndAlso readFH2.Read() Then
                        If Not IsDBNull(readFH2("t1_J1501")) Then
                            q(0) = readFH2("t1_J1501")
                        End If
                        If Not IsDBNull(readFH2("t1_J1502")) Then
                            q(1) = readFH2("t1_J1502")
                        End If
                        If Not IsDBNull(readFH2("t1_J1503")) Then
                            q(2) = readFH2("t1_J1503")
                        End If
                        If Not IsDBNull(readFH2("t1_J1504")) Then
                            q(3) = readFH2("t1_J1504")
                        End If
                        If Not IsDBNull(readFH2("t1_J1505")) Then
                            q(4) = readFH2("t1_J1505")
                        End If
                        If Not IsDBNull(readFH2("t1_J1506")) Then
                            q(5) = readFH2("t1_J1506")
                        End If
                        If Not IsDBNull(readFH2("t1_J1508")) Then
                            q(6) = readFH2("t1_J1508")
                        End If
                        If Not IsDBNull(readFH2("t1_J1509")) Then
                            q(7) = readFH2("t1_J1509")
                        End If

                    End If

                    ' x1 to x10 carry the DIV=9 values into output columns 48 and 86 to 94. x21 to
                    ' x28 carry the JISY08F42C values into columns 95 to 102.
                    Dim x1 As String = p(0)
                    Dim x2 As String = p(1)
                    Dim x3 As String = p(2)
                    Dim x4 As String = p(3)
                    Dim x5 As String = p(4)
                    Dim x6 As String = p(5)
                    Dim x7 As String = p(6)
                    Dim x8 As String = p(7)
                    Dim x9 As String = p(8)
                    Dim x10 As String = p(9)

                    Dim x21 As String = q(0)
                    Dim x22 As String = q(1)
                    Dim x23 As String = q(2)
                    Dim x24 As String = q(3)
                    Dim x25 As String = q(4)
                    Dim x26 As String = q(5)
                    Dim x27 As String = q(6)
                    Dim x28 As String = q(7)

                    ' OUTCNT is shared state and is incremented before use. Rows from earlier
                    ' calls are kept, and a counter that starts at 0 puts the first row at index
                    ' 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, so rows lie along the
                    ' second index. Columns 0 to 200 stay fixed.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' A NENDO of 2015/04/01 becomes "15".
                    JISYFDW(0, OUTCNT) = Date.Parse(readFH("tb1_NENDO")).ToString("yy")  '集計年度　　　２

                    ' The prefecture is zero-padded to two digits, so 7 becomes "07".
                    JISYFDW(1, OUTCNT) = Val(readFH("tb1_TCD")).ToString("00")           '都道府県　　　２

                    ' The insurer is zero-padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(readFH("tb1_HCD")).ToString("000")           '保険者番号　　３

                    JISYFDW(3, OUTCNT) = "02"                                            '医療費track　　　２

                    ' Each row is stamped with the run date as yyMMdd, not with a value from the
                    ' data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Refer2's result for this insurer's DIV goes through Val and is written as
                    ' one digit. An empty or non-numeric result therefore becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readFH("tb1_HCD") & " and TCD=" & readFH("tb1_TCD"))).ToString("0")           '地域区分　　１

                    ' Column 6 is a block of 84 spaces. Columns between the ones set here are left
                    ' unassigned by this method.
                    JISYFDW(6, OUTCNT) = New String(Chr(32), 84)           'ブランク　　８+７６


                    'Update 2016/08/23
                    JISYFDW(47, OUTCNT) = If(LenB(readFH("tb1_J0001")) < 10, readFH("tb1_J0001") & New String(Chr(32), 10 - LenB(readFH("tb1_J0001"))), readFH("tb1_J0001"))  'State ID
                    ' Each amount becomes a 13-character field: a sign character, "0" or "-",
                    ' followed by 12 digits of the absolute value. So 1234 gives "0000000001234"
                    ' and -1234 gives "-000000001234".
                    JISYFDW(77, OUTCNT) = If(readFH("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0011"))).ToString("000000000000"))  'gene_t
                    JISYFDW(78, OUTCNT) = If(readFH("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0012"))).ToString("000000000000"))  'gene_r
                    JISYFDW(79, OUTCNT) = If(readFH("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0013"))).ToString("000000000000"))  'shin_h
                    JISYFDW(80, OUTCNT) = If(readFH("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0014"))).ToString("000000000000"))  'shin_t
                    JISYFDW(81, OUTCNT) = If(readFH("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0015"))).ToString("000000000000"))  'shin_r
                    JISYFDW(82, OUTCNT) = If(readFH("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0016"))).ToString("000000000000"))  'juishi_n
                    ' This value is multiplied by 100000 before formatting, which turns five
                    ' decimal places into whole digits. For example, 0.12345 gives
                    ' "0000000012345", and anything past the fifth decimal is cut off by the
                    ' "000000000000" format.
                    JISYFDW(83, OUTCNT) = If(readFH("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0017") * 100000)).ToString("000000000000"))  'juishi_r
                    JISYFDW(84, OUTCNT) = If(readFH("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0018"))).ToString("000000000000"))  'juishi_t
                    JISYFDW(85, OUTCNT) = If(readFH("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(readFH("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readFH("tb1_J0019"))).ToString("000000000000"))  'juishi_h

                    'Update 2016/08/23
                    JISYFDW(48, OUTCNT) = If(LenB(x1) < 10, x1 & New String(Chr(32), 10 - LenB(x1)), x1)

                    ' A value not filled earlier is still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(x2 >= 0, "0" & Math.Abs(Decimal.Parse(x2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x2)).ToString("000000000000")) ' kaigo_n
                    ' Columns 86 to 102 use the same 13-character signed layout as columns 77 to
                    ' 85.
                    JISYFDW(87, OUTCNT) = If(x3 >= 0, "0" & Math.Abs(Decimal.Parse(x3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x3)).ToString("000000000000")) ' kaigo_t
                    JISYFDW(88, OUTCNT) = If(x4 >= 0, "0" & Math.Abs(Decimal.Parse(x4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x4)).ToString("000000000000")) ' kairyo_n
                    JISYFDW(89, OUTCNT) = If(x5 >= 0, "0" & Math.Abs(Decimal.Parse(x5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x5)).ToString("000000000000")) ' kairyo_t
                    JISYFDW(90, OUTCNT) = If(x6 >= 0, "0" & Math.Abs(Decimal.Parse(x6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x6)).ToString("000000000000")) ' jyusei_n
                    JISYFDW(91, OUTCNT) = If(x7 >= 0, "0" & Math.Abs(Decimal.Parse(x7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x7)).ToString("000000000000")) ' jyusei_h
                    ' This is the same ×100000 scaling as column 83: 0.5 becomes 50000 and is
                    ' written as "0000000050000".
                    JISYFDW(92, OUTCNT) = If(x8 >= 0, "0" & Math.Abs(Decimal.Parse(x8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x8 * 100000)).ToString("000000000000")) ' jyusei_r
                    JISYFDW(93, OUTCNT) = If(x9 >= 0, "0" & Math.Abs(Decimal.Parse(x9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x9)).ToString("000000000000")) ' dokurei_n
                    JISYFDW(94, OUTCNT) = If(x10 >= 0, "0" & Math.Abs(Decimal.Parse(x10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x10)).ToString("000000000000")) ' doryei_t
                    JISYFDW(95, OUTCNT) = If(x21 >= 0, "0" & Math.Abs(Decimal.Parse(x21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x21)).ToString("000000000000")) ' kyotaku_n
                    JISYFDW(96, OUTCNT) = If(x22 >= 0, "0" & Math.Abs(Decimal.Parse(x22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x22)).ToString("000000000000")) ' kyotaku_t
                    JISYFDW(97, OUTCNT) = If(x23 >= 0, "0" & Math.Abs(Decimal.Parse(x23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x23)).ToString("000000000000")) ' rougai_n
                    JISYFDW(98, OUTCNT) = If(x24 >= 0, "0" & Math.Abs(Decimal.Parse(x24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x24)).ToString("000000000000")) ' rougai_t
                    JISYFDW(99, OUTCNT) = If(x25 >= 0, "0" & Math.Abs(Decimal.Parse(x25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x25)).ToString("000000000000")) ' kanomi_n
                    JISYFDW(100, OUTCNT) = If(x26 >= 0, "0" & Math.Abs(Decimal.Parse(x26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x26)).ToString("000000000000")) ' kanomi_t
                    JISYFDW(101, OUTCNT) = If(x27 >= 0, "0" & Math.Abs(Decimal.Parse(x27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x27)).ToString("000000000000")) ' kurou_n
                    JISYFDW(102, OUTCNT) = If(x28 >= 0, "0" & Math.Abs(Decimal.Parse(x28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x28)).ToString("000000000000")) ' kurou_t
                End While

            End If

        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception. Callers see failures only as exceptions, never as a False
            ' return.
            Throw New Exception("DJOY07043F02 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and on failure. The lookup reader goes first,
            ' then the outer one.
            If readFH2 IsNot Nothing Then readFH2.Dispose()
            ' The readers are closed here.
            If readFH IsNot Nothing Then
                readFH.Dispose()
            End If
        End Try

        ' True is returned whenever the loop finishes, including when the outer query matches no
        ' rows and nothing is appended.
        DJOY07043F02 = True
        Exit Function

    End Function


End Class
