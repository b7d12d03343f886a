' Writes one summary row per qualifying insurer into table JISY08KF742, built from the shared
' two-dimensional work array JISYFDW2, which must be filled before the call. Each column of that
' array is one source record, and the loop stops at the first column with an empty row 0. A column
' qualifies when its form and record type match, its year falls in the requested range, and ワーク有
' accepts its row-2 code. Four companion records (REC 02, 04, 06 and 08) are fetched through
' ワーク参照1, and their fields become the J-columns. Each row is written through dbj as an UPDATE
' keyed on KBN and CHKKEY, with an INSERT used only when the update changes no row.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. It returns True once the loop ends, even if no
    ''' column qualified. Any failure inside the loop is rethrown instead of returned as False.
    ''' </summary>
    Public Function DJIY070411F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal g様式 As String, ByVal g区分 As String) As Boolean

        Dim sSQL As String = ""
        Dim rno As Integer

        ' Gives the early exit below its False result.
        DJIY070411F13 = False

        Try
            If JISYFDW2 Is Nothing Then
                Return DJIY070411F13
            End If

            sSQL = ""

            ' Walks the second dimension, so i picks a record and the first index picks a field
            ' within it.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' Treats the first empty or Nothing row-0 cell as the end of the data, so later
                ' columns are never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Row 0 holds a two-digit year offset from 2000. For example, "23" becomes 2023
                ' and then "20230101". A non-numeric value gives Val 0 and so "20000101".
                Dim w和暦 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' A Date is assigned to a String here, which Option Strict Off allows, so the
                ' stored text is the current culture's short date for January 1st of that year.
                Dim w年度 As String = Date.Parse(w和暦.Substring(0, 4) & "/" & w和暦.Substring(4, 2) & "/" & w和暦.Substring(6, 2))   '年度

                ' The year test compares strings, not dates, so the start and end arguments must
                ' use the same text format as w年度. Only records whose row 3 is "01" and whose row
                ' 7 equals the form argument are taken.
                If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And w年度 >= g開始年度 And w年度 <= g終了年度 Then
                    Dim w保険者番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim w事業所番号 As String = "00"
                    Dim w区分 As String = g区分
                    ' Builds the lookup key from the year, six zeros, the prefecture argument as
                    ' given, the row-2 code padded to three digits and "00". For example, year
                    ' 2023, prefecture "13" and code "5" give "20230000001300500".
                    Dim wKEY As String = Date.Parse(w年度).ToString("yyyy") & "000000" & w保険者番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w事業所番号).ToString("00")

                    ' Rows are written only for codes that ワーク有 accepts against 保険者マスタ with SEL=1.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' The four lookups differ only in REC. Each one is filtered by form, year,
                        ' TCD and HCD from this same column, and each is passed i + 1. An array
                        ' shorter than the highest index used below throws, and the Catch reports
                        ' that throw.
                        Dim w和暦開始年月 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w和暦年月 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w開始年月 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w年月 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        sSQL = ""
                        sSQL = sSQL & "UPDATE JISY08KF742"
                        sSQL = sSQL & "   SET "
                        sSQL = sSQL & "NENDO = '" & w年度 & "'"                                                   '年度
                        ' TUKI is always null, so each row covers a whole year rather than a
                        ' month.
                        sSQL = sSQL & ",TUKI = null"                                                              '年月
                        sSQL = sSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is written without quotes, so the zero-padded text such as "005"
                        ' reaches the database as a numeric literal.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")                     '保険者
                        sSQL = sSQL & ",DIV = 00"
                        sSQL = sSQL & ",KBN = '" & Replace(g区分, "'", "''") & "'"                                                   '区分
                        sSQL = sSQL & ",CHKKEY = '" & Replace(wKEY, "'", "''") & "'"                                                   'wKEY
                        ' Row 78 is divided by 100,000,000 before storing. For example, 250000000
                        ' becomes 2.5.
                        sSQL = sSQL & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000
                        ' The REC 02 and REC 04 arrays supply indexes 20 through 27 to the J1 and
                        ' J2 columns, and index 26 maps to the ...08 column.
                        sSQL = sSQL & ",J1501 = " & Val(w和暦開始年月(20))
                        sSQL = sSQL & ",J1502 = " & Val(w和暦開始年月(21))
                        sSQL = sSQL & ",J1503 = " & Val(w和暦開始年月(22))
                        sSQL = sSQL & ",J1504 = " & Val(w和暦開始年月(23))
                        sSQL = sSQL & ",J1505 = " & Val(w和暦開始年月(24))
                        sSQL = sSQL & ",J1506 = " & Val(w和暦開始年月(25))
                        sSQL = sSQL & ",J1508 = " & Val(w和暦開始年月(26))
                        sSQL = sSQL & ",J1509 = " & Val(w和暦開始年月(27))
                        sSQL = sSQL & ",J2501 = " & Val(w和暦年月(20))
                        sSQL = sSQL & ",J2502 = " & Val(w和暦年月(21))
                        sSQL = sSQL & ",J2503 = " & Val(w和暦年月(22))
                        sSQL = sSQL & ",J2504 = " & Val(w和暦年月(23))
                        sSQL = sSQL & ",J2505 = " & Val(w和暦年月(24))
                        sSQL = sSQL & ",J2506 = " & Val(w和暦年月(25))
                        sSQL = sSQL & ",J2508 = " & Val(w和暦年月(26))
                        sSQL = sSQL & ",J2509 = " & Val(w和暦年月(27))
                        ' The REC 06 and REC 08 arrays supply indexes 18 through 24 to the J3 and
                        ' J4 columns.
                        sSQL = sSQL & ",J3501 = " & Val(w開始年月(18))
                        sSQL = sSQL & ",J3502 = " & Val(w開始年月(19))
                        sSQL = sSQL & ",J3503 = " & Val(w開始年月(20))
                        sSQL = sSQL & ",J3504 = " & Val(w開始年月(21))
                        sSQL = sSQL & ",J3505 = " & Val(w開始年月(22))
                        sSQL = sSQL & ",J3508 = " & Val(w開始年月(23))
                        sSQL = sSQL & ",J3509 = " & Val(w開始年月(24))
                        sSQL = sSQL & ",J4501 = " & Val(w年月(18))
                        sSQL = sSQL & ",J4502 = " & Val(w年月(19))
                        sSQL = sSQL & ",J4503 = " & Val(w年月(20))
                        sSQL = sSQL & ",J4504 = " & Val(w年月(21))
                        sSQL = sSQL & ",J4505 = " & Val(w年月(22))
                        sSQL = sSQL & ",J4508 = " & Val(w年月(23))
                        sSQL = sSQL & ",J4509 = " & Val(w年月(24))
                        sSQL = sSQL & ",SEL = 0"
                        ' CDATE receives today's date as culture-formatted text in quotes.
                        sSQL = sSQL & ",CDATE = '" & Date.Today & "'"
                        ' KBN and CHKKEY together identify the row, so a rerun for the same year,
                        ' prefecture, code and KBN overwrites the row instead of adding another.
                        sSQL = sSQL & " WHERE "
                        sSQL = sSQL & "KBN = '" & Replace(w区分, "'", "''") & "'"     '区分
                        sSQL = sSQL & " AND CHKKEY = '" & Replace(wKEY, "'", "''") & "'"    'wKEY

                        ' The result decides whether the row already existed.
                        rno = dbj.ExecuteSql5(sSQL)
                        ' A result of zero or less means the update matched nothing, so the same
                        ' values are inserted. The column order here must stay in step with the
                        ' Values list below.
                        If rno <= 0 Then
                            sSQL = ""
                            sSQL = sSQL & "Insert Into JISY08KF742"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",KBN"
                            sSQL = sSQL & ",CHKKEY"
                            sSQL = sSQL & ",J0151"
                            sSQL = sSQL & ",J1501"
                            sSQL = sSQL & ",J1502"
                            sSQL = sSQL & ",J1503"
                            sSQL = sSQL & ",J1504"
                            sSQL = sSQL & ",J1505"
                            sSQL = sSQL & ",J1506"
                            sSQL = sSQL & ",J1508"
                            sSQL = sSQL & ",J1509"
                            sSQL = sSQL & ",J2501"
                            sSQL = sSQL & ",J2502"
                            sSQL = sSQL & ",J2503"
                            sSQL = sSQL & ",J2504"
                            sSQL = sSQL & ",J2505"
                            sSQL = sSQL & ",J2506"
                            sSQL = sSQL & ",J2508"
                            sSQL = sSQL & ",J2509"
                            sSQL = sSQL & ",J3501"
                            sSQL = sSQL & ",J3502"
                            sSQL = sSQL & ",J3503"
                            sSQL = sSQL & ",J3504"
                            sSQL = sSQL & ",J3505"
                            sSQL = sSQL & ",J3508"
                            sSQL = sSQL & ",J3509"
                            sSQL = sSQL & ",J4501"
                            sSQL = sSQL & ",J4502"
                            sSQL = sSQL & ",J4503"
                            sSQL = sSQL & ",J4504"
                            sSQL = sSQL & ",J4505"
                            sSQL = sSQL & ",J4508"
                            sSQL = sSQL & ",J4509"
                            sSQL = sSQL & ",SEL"
                            sSQL = sSQL & ",CDATE"
                            sSQL = sSQL & ") Values  ("
                            ' The values follow the column list one for one and repeat the
                            ' UPDATE's expressions, so any change to one statement must be made in
                            ' the other.
                            sSQL = sSQL & " '" & w年度 & "'"
                            sSQL = sSQL & ", null"
                            sSQL = sSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sSQL = sSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sSQL = sSQL & "," & "00"
                            sSQL = sSQL & ", '" & Replace(g区分, "'", "''") & "'"
                            sSQL = sSQL & ",'" & Replace(wKEY, "'", "''") & "'"
                            sSQL = sSQL & "," & Val(JISYFDW2(78, i)) / 100000000
                            sSQL = sSQL & "," & Val(w和暦開始年月(20))
                            sSQL = sSQL & "," & Val(w和暦開始年月(21))
                            sSQL = sSQL & "," & Val(w和暦開始年月(22))
                            sSQL = sSQL & "," & Val(w和暦開始年月(23))
                            sSQL = sSQL & "," & Val(w和暦開始年月(24))
                            sSQL = sSQL & "," & Val(w和暦開始年月(25))
                            sSQL = sSQL & "," & Val(w和暦開始年月(26))
                            sSQL = sSQL & "," & Val(w和暦開始年月(27))
                            sSQL = sSQL & "," & Val(w和暦年月(20))
                            sSQL = sSQL & "," & Val(w和暦年月(21))
                            sSQL = sSQL & "," & Val(w和暦年月(22))
                            sSQL = sSQL & "," & Val(w和暦年月(23))
                            sSQL = sSQL & "," & Val(w和暦年月(24))
                            sSQL = sSQL & "," & Val(w和暦年月(25))
                            sSQL = sSQL & "," & Val(w和暦年月(26))
                            sSQL = sSQL & "," & Val(w和暦年月(27))
                            sSQL = sSQL & "," & Val(w開始年月(18))
                            sSQL = sSQL & "," & Val(w開始年月(19))
                            sSQL = sSQL & "," & Val(w開始年月(20))
                            sSQL = sSQL & "," & Val(w開始年月(21))
                            sSQL = sSQL & "," & Val(w開始年月(22))
                            sSQL = sSQL & "," & Val(w開始年月(23))
                            sSQL = sSQL & "," & Val(w開始年月(24))
                            sSQL = sSQL & "," & Val(w年月(18))
                            sSQL = sSQL & "," & Val(w年月(19))
                            sSQL = sSQL & "," & Val(w年月(20))
                            sSQL = sSQL & "," & Val(w年月(21))
                            sSQL = sSQL & "," & Val(w年月(22))
                            sSQL = sSQL & "," & Val(w年月(23))
                            sSQL = sSQL & "," & Val(w年月(24))
                            ' SEL starts at 0, the same value the update sets.
                            sSQL = sSQL & "," & "0"
                            sSQL = sSQL & ", '" & Date.Today & "'"
                            sSQL = sSQL & ")"
                            ' The insert result is not checked, and the loop continues with the
                            ' next column either way.
                            rno = dbj.ExecuteSql5(sSQL)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Wraps any failure with the function name and the KBN value, and keeps the original
            ' exception as the inner one.
            Throw New Exception("DJIY070411F13(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached after the loop ends normally, whether or not any row was written.
        Return True

    End Function

End Class
