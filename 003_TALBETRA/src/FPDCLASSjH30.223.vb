' Moves the Y08021FZ figures held in the two-dimensional string array JISYFDW2, which must be
' filled before DJIY08021FZ11 runs, into table JISY09F21B. Each array column is one source record.
' A header column with record type 01 and a year inside the requested range yields up to nine
' rows, one per division 1 to 9. Divisions 1 to 7 take their values from that column, and
' divisions 8 and 9 from a record-02 array fetched through ワーク参照1. Each row is written as an
' UPDATE matched on a composite CHKKEY, followed by an INSERT of the same values when the update
' reports no rows.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Optimization
Imports System.Web.Security
Imports System.Web.ModelBinding
Imports System.Security.Principal
Imports System.Security.Claims
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security

Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.DataVisualization.Charting
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Net.Mail
Imports KLJISMG.KLJISMG.KLJISMG

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise it returns True once all columns are
    ''' processed. Any failure is rethrown rather than returned as False. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into
    ''' the SQL unquoted, so it is expected to be a numeric literal.
    ''' </summary>
    Function DJIY08021FZ11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim wkARR() As String
        Dim strSQL As String = ""
        Dim intRet As Integer

        ' Preset so the early exit below returns False; True is set only at the very end.
        DJIY08021FZ11 = False

        Try

            If JISYFDW2 Is Nothing Then
                DJIY08021FZ11 = False
                Exit Function
            End If

            'Y08021FZ:介護予防・日常生活支援総合事業(介護予防ケアマネジメント)の費用額
            For ii As Integer = 1 To 9
                ' The outer loop over ii rescans every column once per division, so a qualifying
                ' column is visited nine times and produces one row per division.
                For ir As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' An empty year cell in row 0 marks the end of the filled columns; Exit For
                    ' leaves only the ir loop, so the next division starts again from column 0.
                    If JISYFDW2(0, ir) Is Nothing OrElse JISYFDW2(0, ir) = "" Then
                        Exit For
                    End If

                    ' Rows 8 to 87 become wkARR(0) to wkARR(79) in blocks of ten: division n from
                    ' 1 to 7 reads wkARR((n-1)*10) to wkARR((n-1)*10+9), so indices 70 to 79 are
                    ' not read here.
                    wkARR = {JISYFDW2(8, ir), JISYFDW2(9, ir), JISYFDW2(10, ir), JISYFDW2(11, ir), JISYFDW2(12, ir), JISYFDW2(13, ir), JISYFDW2(14, ir), JISYFDW2(15, ir), JISYFDW2(16, ir), JISYFDW2(17, ir),
                             JISYFDW2(18, ir), JISYFDW2(19, ir), JISYFDW2(20, ir), JISYFDW2(21, ir), JISYFDW2(22, ir), JISYFDW2(23, ir), JISYFDW2(24, ir), JISYFDW2(25, ir), JISYFDW2(26, ir), JISYFDW2(27, ir),
                             JISYFDW2(28, ir), JISYFDW2(29, ir), JISYFDW2(30, ir), JISYFDW2(31, ir), JISYFDW2(32, ir), JISYFDW2(33, ir), JISYFDW2(34, ir), JISYFDW2(35, ir), JISYFDW2(36, ir), JISYFDW2(37, ir),
                             JISYFDW2(38, ir), JISYFDW2(39, ir), JISYFDW2(40, ir), JISYFDW2(41, ir), JISYFDW2(42, ir), JISYFDW2(43, ir), JISYFDW2(44, ir), JISYFDW2(45, ir), JISYFDW2(46, ir), JISYFDW2(47, ir),
                             JISYFDW2(48, ir), JISYFDW2(49, ir), JISYFDW2(50, ir), JISYFDW2(51, ir), JISYFDW2(52, ir), JISYFDW2(53, ir), JISYFDW2(54, ir), JISYFDW2(55, ir), JISYFDW2(56, ir), JISYFDW2(57, ir),
                             JISYFDW2(58, ir), JISYFDW2(59, ir), JISYFDW2(60, ir), JISYFDW2(61, ir), JISYFDW2(62, ir), JISYFDW2(63, ir), JISYFDW2(64, ir), JISYFDW2(65, ir), JISYFDW2(66, ir), JISYFDW2(67, ir),
                             JISYFDW2(68, ir), JISYFDW2(69, ir), JISYFDW2(70, ir), JISYFDW2(71, ir), JISYFDW2(72, ir), JISYFDW2(73, ir), JISYFDW2(74, ir), JISYFDW2(75, ir), JISYFDW2(76, ir), JISYFDW2(77, ir),
                             JISYFDW2(78, ir), JISYFDW2(79, ir), JISYFDW2(80, ir), JISYFDW2(81, ir), JISYFDW2(82, ir), JISYFDW2(83, ir), JISYFDW2(84, ir), JISYFDW2(85, ir), JISYFDW2(86, ir), JISYFDW2(87, ir)}
                    ' Row 0 holds a year offset from 2000: "23" gives 23 + 2000, formatted as
                    ' "2023", which yields "20230101". The result is never blank, so the J0010
                    ' test below turns only on the class code.
                    Dim strサービス実施年月 As String = (Val(JISYFDW2(0, ir)) + 2000).ToString("0000") & "0101"
                    ' The parsed Date is converted implicitly to String, so str年度 holds the date
                    ' in the current culture's default format. That text feeds the range test,
                    ' NENDO and the name lookup.
                    Dim str年度 As String = Date.Parse(strサービス実施年月.Substring(0, 4) & "/" & strサービス実施年月.Substring(4, 2) & "/" & strサービス実施年月.Substring(6, 2))

                    'ヘッダーレコード
                    If JISYFDW2(7, ir) = "Y08021FZ" And JISYFDW2(3, ir) = "01" And str年度 >= g開始年度 And str年度 <= g終了年度 Then
                        ' The enclosing test keeps columns with Y08021FZ in row 7 and 01 in row 3
                        ' whose year text lies between the bounds by string comparison.
                        Dim strTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim strDIV As String = ii
                        ' For year 2023, prefecture "13", insurer "5" and division 1, the key is
                        ' "2023" & "000000" & "13" & "005" & "01" = "20230000001300501". Because
                        ' the division is part of the key, each division gets its own row.
                        Dim strCHKKEY As String = Date.Parse(str年度).ToString("yyyy") & "000000" & strTCD & Val(JISYFDW2(2, ir)).ToString("000") & Integer.Parse(strDIV).ToString("00")
                        ' Nothing is written for this column and division unless ワーク有 returns True
                        ' for the row-2 insurer code against 保険者マスタ with SEL=1.
                        If ワーク有(JISYFDW2(2, ir), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Divisions 8 and 9 read elements 0 to 9 and 10 to 19 of this array,
                            ' in the same block layout as wkARR.
                            Dim wkJISYFDW2F2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y08021FZ" & " AND REC=" & "02" & " AND NENDO=" & JISYFDW2(0, ir) &
                                                                             " AND TCD=" & JISYFDW2(1, ir) & " AND HCD=" & JISYFDW2(2, ir), ir + 1)
                            'キー項目がすべて一致する場合は同一レコード->UPDATE、ない場合はINSERT
                            Dim wkJ類型 As String = If(strDIV = 1, wkARR(00), If(strDIV = 2, wkARR(10), If(strDIV = 3, wkARR(20), If(strDIV = 4, wkARR(30), If(strDIV = 5, wkARR(40),
                                                       If(strDIV = 6, wkARR(50), If(strDIV = 7, wkARR(60), If(strDIV = 8, wkJISYFDW2F2(0), If(strDIV = 9, wkJISYFDW2F2(10), " "))))))))) '類型

                            ' wkJ類型, chosen just above, is the first value of the division's
                            ' block: wkARR(0), wkARR(10) and so on up to wkARR(60), or element 0
                            ' or 10 of wkJISYFDW2F2.
                            strSQL = ""
                            ' The UPDATE rewrites every column of the row matched by CHKKEY.
                            ' Rerunning the same year therefore overwrites earlier values instead
                            ' of adding rows.
                            strSQL += "UPDATE JISY09F21B"
                            strSQL += "   SET "
                            strSQL += "NENDO = '" & str年度 & "'"
                            strSQL += ",TUKI = null"
                            strSQL += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' The insurer code is reformatted to three digits, so "5" becomes
                            ' "005", matching its segment in CHKKEY.
                            strSQL += ",HCD = " & Val(JISYFDW2(2, ir)).ToString("000")
                            strSQL += ",DIV = " & ii
                            ' Because ii only runs from 1 to 9, only the 1-to-6 range can match:
                            ' divisions 1 to 6 map to 10 to 15 (ii+9) and 7 to 9 map to 1 to 3
                            ' (ii-6). For example, ii=4 gives 13 and ii=8 gives 2. The INSERT
                            ' repeats this expression, so both must change together.
                            strSQL += ",DIVY7 = " & If(((ii >= 1 And ii <= 6) Or (ii >= 16 And ii <= 21) Or (ii >= 31 And ii <= 36) Or (ii >= 46 And ii <= 51)), ii + 9, ii - 6)


                            ' Offset 0 of the block goes to J0001 as text, and offsets 1 to 9 go
                            ' to J0011 to J0019 through Val, which yields 0 for blank text. J0002
                            ' to J0004 are two-character pieces of the class code at positions 1,
                            ' 3 and 5: "A1B2C3" gives "A1", "B2" and "C3". Mid returns "" past the
                            ' end of a shorter code. J0017 alone is divided by 100000, so
                            ' "1250000" is stored as 12.5.
                            strSQL += ",CHKKEY = '" & SqlText08021FZ(strCHKKEY) & "'"

                            'J0001
                            strSQL += ",J0001 = " & "'" & SqlText08021FZ(If(strDIV = 1, wkARR(00), If(strDIV = 2, wkARR(10), If(strDIV = 3, wkARR(20), If(strDIV = 4, wkARR(30), If(strDIV = 5, wkARR(40),
                                                       If(strDIV = 6, wkARR(50), If(strDIV = 7, wkARR(60), If(strDIV = 8, wkJISYFDW2F2(0), If(strDIV = 9, wkJISYFDW2F2(10), " "))))))))).Trim()) & "'"
                            'J0002
                            strSQL += ",J0002 = " & "'" & SqlText08021FZ(If(wkJ類型.Trim <> "", Mid(wkJ類型, 1, 2).Trim, "")) & "'"
                            'J0003
                            strSQL += ",J0003 = " & "'" & SqlText08021FZ(If(wkJ類型.Trim <> "", Mid(wkJ類型, 3, 2).Trim, "")) & "'"
                            'J0004
                            strSQL += ",J0004 = " & "'" & SqlText08021FZ(If(wkJ類型.Trim <> "", Mid(wkJ類型, 5, 2).Trim, "")) & "'"
                            'J0010
                            If strサービス実施年月.Trim <> "" And wkJ類型.Trim <> "" Then
                                ' The name comes from 附表事業名.中名称 for the same year text, 区分=2 and
                                ' the trimmed class code. A Nothing result becomes "" through
                                ' Convert.ToString.
                                strSQL += ",J0010 = " & "'" & SqlText08021FZ(Convert.ToString(Refer("附表事業名", "中名称", "NENDO='" & str年度 & "' AND 区分=2 AND CD='" & SqlText08021FZ(wkJ類型.Trim) & "'"))) & "'"
                            Else
                                strSQL += ",J0010 = " & "''"
                            End If
                            'J0011
                            strSQL += ",J0011 = " & If(strDIV = 1, Val(wkARR(01)), If(strDIV = 2, Val(wkARR(11)), If(strDIV = 3, Val(wkARR(21)), If(strDIV = 4, Val(wkARR(31)), If(strDIV = 5, Val(wkARR(41)),
                                                  If(strDIV = 6, Val(wkARR(51)), If(strDIV = 7, Val(wkARR(61)), If(strDIV = 8, Val(wkJISYFDW2F2(1)), If(strDIV = 9, Val(wkJISYFDW2F2(11)), 0)))))))))
                            'J0012
                            strSQL += ",J0012 = " & If(strDIV = 1, Val(wkARR(02)), If(strDIV = 2, Val(wkARR(12)), If(strDIV = 3, Val(wkARR(22)), If(strDIV = 4, Val(wkARR(32)), If(strDIV = 5, Val(wkARR(42)),
                                                  If(strDIV = 6, Val(wkARR(52)), If(strDIV = 7, Val(wkARR(62)), If(strDIV = 8, Val(wkJISYFDW2F2(2)), If(strDIV = 9, Val(wkJISYFDW2F2(12)), 0)))))))))
                            'J0013
                            strSQL += ",J0013 = " & If(strDIV = 1, Val(wkARR(03)), If(strDIV = 2, Val(wkARR(13)), If(strDIV = 3, Val(wkARR(23)), If(strDIV = 4, Val(wkARR(33)), If(strDIV = 5, Val(wkARR(43)),
                                                  If(strDIV = 6, Val(wkARR(53)), If(strDIV = 7, Val(wkARR(63)), If(strDIV = 8, Val(wkJISYFDW2F2(3)), If(strDIV = 9, Val(wkJISYFDW2F2(13)), 0)))))))))
                            'J0014
                            strSQL += ",J0014 = " & If(strDIV = 1, Val(wkARR(04)), If(strDIV = 2, Val(wkARR(14)), If(strDIV = 3, Val(wkARR(24)), If(strDIV = 4, Val(wkARR(34)), If(strDIV = 5, Val(wkARR(44)),
                                                  If(strDIV = 6, Val(wkARR(54)), If(strDIV = 7, Val(wkARR(64)), If(strDIV = 8, Val(wkJISYFDW2F2(4)), If(strDIV = 9, Val(wkJISYFDW2F2(14)), 0)))))))))
                            'J0015
                            strSQL += ",J0015 = " & If(strDIV = 1, Val(wkARR(05)), If(strDIV = 2, Val(wkARR(15)), If(strDIV = 3, Val(wkARR(25)), If(strDIV = 4, Val(wkARR(35)), If(strDIV = 5, Val(wkARR(45)),
                                                  If(strDIV = 6, Val(wkARR(55)), If(strDIV = 7, Val(wkARR(65)), If(strDIV = 8, Val(wkJISYFDW2F2(5)), If(strDIV = 9, Val(wkJISYFDW2F2(15)), 0)))))))))
                            'J0016
                            strSQL += ",J0016 = " & If(strDIV = 1, Val(wkARR(06)), If(strDIV = 2, Val(wkARR(16)), If(strDIV = 3, Val(wkARR(26)), If(strDIV = 4, Val(wkARR(36)), If(strDIV = 5, Val(wkARR(46)),
                                                  If(strDIV = 6, Val(wkARR(56)), If(strDIV = 7, Val(wkARR(66)), If(strDIV = 8, Val(wkJISYFDW2F2(6)), If(strDIV = 9, Val(wkJISYFDW2F2(16)), 0)))))))))
                            'J0017
                            strSQL += ",J0017 = " & If(strDIV = 1, Val(wkARR(07)) / 100000, If(strDIV = 2, Val(wkARR(17)) / 100000, If(strDIV = 3, Val(wkARR(27)) / 100000, If(strDIV = 4, Val(wkARR(37)) / 100000, If(strDIV = 5, Val(wkARR(47)) / 100000,
                                                  If(strDIV = 6, Val(wkARR(57)) / 100000, If(strDIV = 7, Val(wkARR(67)) / 100000, If(strDIV = 8, Val(wkJISYFDW2F2(7)) / 100000, If(strDIV = 9, Val(wkJISYFDW2F2(17)) / 100000, 0)))))))))
                            'J0018
                            strSQL += ",J0018 = " & If(strDIV = 1, Val(wkARR(08)), If(strDIV = 2, Val(wkARR(18)), If(strDIV = 3, Val(wkARR(28)), If(strDIV = 4, Val(wkARR(38)), If(strDIV = 5, Val(wkARR(48)),
                                                  If(strDIV = 6, Val(wkARR(58)), If(strDIV = 7, Val(wkARR(68)), If(strDIV = 8, Val(wkJISYFDW2F2(8)), If(strDIV = 9, Val(wkJISYFDW2F2(18)), 0)))))))))
                            'J0019
                            strSQL += ",J0019 = " & If(strDIV = 1, Val(wkARR(09)), If(strDIV = 2, Val(wkARR(19)), If(strDIV = 3, Val(wkARR(29)), If(strDIV = 4, Val(wkARR(39)), If(strDIV = 5, Val(wkARR(49)),
                                                  If(strDIV = 6, Val(wkARR(59)), If(strDIV = 7, Val(wkARR(69)), If(strDIV = 8, Val(wkJISYFDW2F2(9)), If(strDIV = 9, Val(wkJISYFDW2F2(19)), 0)))))))))

                            ' SEL is reset to 0 on every write, and CDATE receives today's date as
                            ' quoted text in the implicit format.
                            strSQL += ",SEL = 0"
                            strSQL += ",CDATE = '" & Date.Today & "'"

                            strSQL += " WHERE "
                            ' Only CHKKEY is matched, so it must be unique per year, prefecture,
                            ' insurer and division for update-then-insert to avoid duplicate rows.
                            strSQL += "CHKKEY = '" & SqlText08021FZ(strCHKKEY) & "'"

                            intRet = dbj.ExecuteSql5(strSQL)
                            ' A result of zero or less from ExecuteSql5 leads to inserting the
                            ' same values; a positive result skips the INSERT.
                            If intRet <= 0 Then

                                strSQL = ""
                                ' The column list and the values are positional, with 23 entries
                                ' each in the same order. A column added to one must also be added
                                ' to the other and to the UPDATE.
                                strSQL += "Insert Into JISY09F21B"
                                strSQL += "  ("
                                strSQL += "NENDO"
                                strSQL += ",TUKI"
                                strSQL += ",TCD"
                                strSQL += ",HCD"
                                strSQL += ",DIV"
                                strSQL += ",DIVY7"
                                strSQL += ",CHKKEY"
                                strSQL += ",J0001"
                                strSQL += ",J0002"
                                strSQL += ",J0003"
                                strSQL += ",J0004"
                                strSQL += ",J0010"
                                strSQL += ",J0011"
                                strSQL += ",J0012"
                                strSQL += ",J0013"
                                strSQL += ",J0014"
                                strSQL += ",J0015"
                                strSQL += ",J0016"
                                strSQL += ",J0017"
                                strSQL += ",J0018"
                                strSQL += ",J0019"
                                strSQL += ",SEL"
                                strSQL += ",CDATE"
                                strSQL += ") Values  ("
                                ' Each value repeats the UPDATE's expression for the same column,
                                ' so an inserted row equals what an update would have written.
                                strSQL += " '" & str年度 & "'"
                                strSQL += ", null"
                                strSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                strSQL += "," & Val(JISYFDW2(2, ir)).ToString("000")
                                strSQL += "," & ii
                                strSQL += "," & If(((ii >= 1 And ii <= 6) Or (ii >= 16 And ii <= 21) Or (ii >= 31 And ii <= 36) Or (ii >= 46 And ii <= 51)), ii + 9, ii - 6)


                                strSQL += ",'" & SqlText08021FZ(strCHKKEY) & "'"

                                'J0001
                                strSQL += ", '" & SqlText08021FZ(If(strDIV = 1, wkARR(00), If(strDIV = 2, wkARR(10), If(strDIV = 3, wkARR(20), If(strDIV = 4, wkARR(30), If(strDIV = 5, wkARR(40),
                                                   If(strDIV = 6, wkARR(50), If(strDIV = 7, wkARR(60), If(strDIV = 8, wkJISYFDW2F2(0), If(strDIV = 9, wkJISYFDW2F2(10), " "))))))))).Trim) & "'"
                                'J0002
                                strSQL += ",'" & SqlText08021FZ(If(wkJ類型.Trim <> "", Mid(wkJ類型, 1, 2).Trim, "")) & "'"
                                'J0003
                                strSQL += ",'" & SqlText08021FZ(If(wkJ類型.Trim <> "", Mid(wkJ類型, 3, 2).Trim, "")) & "'"
                                'J0004
                                strSQL += ",'" & SqlText08021FZ(If(wkJ類型.Trim <> "", Mid(wkJ類型, 5, 2).Trim, "")) & "'"
                                'J0010
                                If strサービス実施年月.Trim <> "" And wkJ類型.Trim <> "" Then
                                    strSQL += ", '" & SqlText08021FZ(Convert.ToString(Refer("附表事業名", "中名称", "NENDO='" & str年度 & "' AND 区分=2 AND CD='" & SqlText08021FZ(wkJ類型.Trim) & "'"))) & "'"
                                Else
                                    strSQL += ",''"
                                End If
                                'J0011
                                strSQL += "," & If(strDIV = 1, Val(wkARR(01)), If(strDIV = 2, Val(wkARR(11)), If(strDIV = 3, Val(wkARR(21)), If(strDIV = 4, Val(wkARR(31)), If(strDIV = 5, Val(wkARR(41)),
                                                      If(strDIV = 6, Val(wkARR(51)), If(strDIV = 7, Val(wkARR(61)), If(strDIV = 8, Val(wkJISYFDW2F2(1)), If(strDIV = 9, Val(wkJISYFDW2F2(11)), 0)))))))))
                                'J0012
                                strSQL += "," & If(strDIV = 1, Val(wkARR(02)), If(strDIV = 2, Val(wkARR(12)), If(strDIV = 3, Val(wkARR(22)), If(strDIV = 4, Val(wkARR(32)), If(strDIV = 5, Val(wkARR(42)),
                                                      If(strDIV = 6, Val(wkARR(52)), If(strDIV = 7, Val(wkARR(62)), If(strDIV = 8, Val(wkJISYFDW2F2(2)), If(strDIV = 9, Val(wkJISYFDW2F2(12)), 0)))))))))
                                'J0013
                                strSQL += "," & If(strDIV = 1, Val(wkARR(03)), If(strDIV = 2, Val(wkARR(13)), If(strDIV = 3, Val(wkARR(23)), If(strDIV = 4, Val(wkARR(33)), If(strDIV = 5, Val(wkARR(43)),
                                                      If(strDIV = 6, Val(wkARR(53)), If(strDIV = 7, Val(wkARR(63)), If(strDIV = 8, Val(wkJISYFDW2F2(3)), If(strDIV = 9, Val(wkJISYFDW2F2(13)), 0)))))))))
                                'J0014
                                strSQL += "," & If(strDIV = 1, Val(wkARR(04)), If(strDIV = 2, Val(wkARR(14)), If(strDIV = 3, Val(wkARR(24)), If(strDIV = 4, Val(wkARR(34)), If(strDIV = 5, Val(wkARR(44)),
                                                      If(strDIV = 6, Val(wkARR(54)), If(strDIV = 7, Val(wkARR(64)), If(strDIV = 8, Val(wkJISYFDW2F2(4)), If(strDIV = 9, Val(wkJISYFDW2F2(14)), 0)))))))))
                                'J0015
                                strSQL += "," & If(strDIV = 1, Val(wkARR(05)), If(strDIV = 2, Val(wkARR(15)), If(strDIV = 3, Val(wkARR(25)), If(strDIV = 4, Val(wkARR(35)), If(strDIV = 5, Val(wkARR(45)),
                                                      If(strDIV = 6, Val(wkARR(55)), If(strDIV = 7, Val(wkARR(65)), If(strDIV = 8, Val(wkJISYFDW2F2(5)), If(strDIV = 9, Val(wkJISYFDW2F2(15)), 0)))))))))
                                'J0016
                                strSQL += "," & If(strDIV = 1, Val(wkARR(06)), If(strDIV = 2, Val(wkARR(16)), If(strDIV = 3, Val(wkARR(26)), If(strDIV = 4, Val(wkARR(36)), If(strDIV = 5, Val(wkARR(46)),
                                                      If(strDIV = 6, Val(wkARR(56)), If(strDIV = 7, Val(wkARR(66)), If(strDIV = 8, Val(wkJISYFDW2F2(6)), If(strDIV = 9, Val(wkJISYFDW2F2(16)), 0)))))))))
                                'J0017
                                strSQL += "," & If(strDIV = 1, Val(wkARR(07)) / 100000, If(strDIV = 2, Val(wkARR(17)) / 100000, If(strDIV = 3, Val(wkARR(27)) / 100000, If(strDIV = 4, Val(wkARR(37)) / 100000, If(strDIV = 5, Val(wkARR(47)) / 100000,
                                                      If(strDIV = 6, Val(wkARR(57)) / 100000, If(strDIV = 7, Val(wkARR(67)) / 100000, If(strDIV = 8, Val(wkJISYFDW2F2(7)) / 100000, If(strDIV = 9, Val(wkJISYFDW2F2(17)) / 100000, 0)))))))))
                                'J0018
                                strSQL += "," & If(strDIV = 1, Val(wkARR(08)), If(strDIV = 2, Val(wkARR(18)), If(strDIV = 3, Val(wkARR(28)), If(strDIV = 4, Val(wkARR(38)), If(strDIV = 5, Val(wkARR(48)),
                                                      If(strDIV = 6, Val(wkARR(58)), If(strDIV = 7, Val(wkARR(68)), If(strDIV = 8, Val(wkJISYFDW2F2(8)), If(strDIV = 9, Val(wkJISYFDW2F2(18)), 0)))))))))
                                'J0019
                                strSQL += "," & If(strDIV = 1, Val(wkARR(09)), If(strDIV = 2, Val(wkARR(19)), If(strDIV = 3, Val(wkARR(29)), If(strDIV = 4, Val(wkARR(39)), If(strDIV = 5, Val(wkARR(49)),
                                                      If(strDIV = 6, Val(wkARR(59)), If(strDIV = 7, Val(wkARR(69)), If(strDIV = 8, Val(wkJISYFDW2F2(9)), If(strDIV = 9, Val(wkJISYFDW2F2(19)), 0)))))))))

                                strSQL += "," & 0
                                strSQL += ", '" & Date.Today & "'"
                                strSQL += ")"
                                intRet = dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as the inner
            ' exception; the remaining columns and divisions are not processed.
            Throw New Exception("DJIY08021FZ11 " & ex.Message, ex)
        End Try

        ' Reached only when every division and column has run without an exception.
        DJIY08021FZ11 = True

    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal: Nothing becomes "", and each quote is
    ''' doubled, so "O'Neil" becomes "O''Neil". Numeric values and the year text are concatenated
    ''' without this step.
    ''' </summary>
    Private Function SqlText08021FZ(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

End Class
