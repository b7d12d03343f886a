' Copies selected rows of the two-dimensional work array JISYFDW2 into table JISY07011, writing
' one record per check key built from year, prefecture code and insurer code. DJIY0601211 scans
' the array row by row and keeps rows tagged "Y06012" with type "01" whose year text falls in the
' given range and whose insurer passes ワーク有. For each kept row it first runs an UPDATE matched on
' that key and falls back to an INSERT with the same values when the update reports no rows. Each
' row holds seven groups of four fields, each a code split into three parts plus a name looked up
' through Refer and three numbers, followed by four more values. IsNumericCodeText guards the
' prefecture code, which is placed into the SQL text without quotes. JISYFDW2 must be filled
' before the call, and dbj is used to run each statement.
Option Explicit On

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Any other failure, an invalid prefecture code
    ''' included, reaches the caller as an exception rather than as False. The two year bounds are
    ''' compared as text against the row's year, so they must be given in the same form that CStr
    ''' produces for a Date under the current culture.
    ''' </summary>
    Public Function DJIY0601211( _
ByVal g開始年度 As String,
ByVal g終了年度 As String,
ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim HI As Integer
        Dim SZ As Integer
        Dim qq As String
        Dim KAISYO As Integer
        Dim heikin_kai As Integer
        Dim balance As Integer
        Dim kens As Integer
        Dim i As Integer
        Dim i1 As Integer
        Dim i11 As Integer
        Dim i2 As Integer
        Dim i21 As Integer
        Dim SS As String
        Dim DT As DataTable
        Dim DT2 As DataTable
        Dim OK_FLG As Boolean
        Dim jj As Integer
        Dim kk As Integer
        Dim HOKENSYA_BANGOU As String
        Dim JISIMEI_BANGOU As String
        Dim ret As Integer
        Dim cnt As Integer
        Dim nendoStr As String
        Dim nendo As String

        ' False is the starting result, so the early exit below reports that there was nothing to
        ' work on.
        DJIY0601211 = False

        Try

            If JISYFDW2 Is Nothing Then
                DJIY0601211 = False
                Exit Function
            End If

            SS = ""
            ' The first index picks the field and the second picks the row, so GetLength(1) is the
            ' number of row slots. Field 0 is the year, 2 the insurer, 3 the type, 7 the tag, 8
            ' and 9 two totals, 10 to 37 the seven groups and 39 to 42 four more values.
            For cnt = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row whose year field is Nothing or empty ends the scan. Rows after it
                ' are never read, even if they hold data.
                If JISYFDW2(0, cnt) Is Nothing OrElse JISYFDW2(0, cnt) = "" Then Exit For

                ' The year field is an offset from 2000, so "18" gives 2018 and nendoStr
                ' "20180101". Val reads non-numeric text as 0, which gives "20000101". Because of
                ' the fixed "0000" format and "0101" suffix, nendoStr is always eight characters
                ' for years 0 to 9999.
                nendoStr = (Val(JISYFDW2(0, cnt)) + 2000).ToString("0000") & "0101"
                ' The text is reshaped as yyyy/MM/dd, parsed, and turned back into text with CStr.
                ' nendo therefore follows the current culture's date format. This same text is
                ' stored in NENDO, compared with the bounds, and used in every Refer lookup.
                nendo = CStr(Date.Parse(nendoStr.Substring(0, 4) & "/" & nendoStr.Substring(4, 2) & "/" & nendoStr.Substring(6, 2)))

                ' Only rows with tag "Y06012" in field 7 and "01" in field 3 pass. The year test
                ' is an ordinal string comparison, not a date comparison, so it orders years
                ' correctly only while the bounds share nendo's fixed-width text form. And
                ' evaluates every operand, with no short-circuit.
                If JISYFDW2(7, cnt) = "Y06012" And JISYFDW2(3, cnt) = "01" And nendo >= g開始年度 And nendo <= g終了年度 Then

                    ' This check runs only once a row has matched. With no matching row, a
                    ' non-numeric code raises nothing and the function still returns True. The
                    ' exception is caught below and rethrown wrapped.
                    If Not IsNumericCodeText(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) Then
                        Throw New ArgumentException("gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
                    End If

                    ' The prefecture code is used untrimmed. IsNumericCodeText accepts surrounding
                    ' spaces, so " 13" passes and carries its space into the key. JISIMEI_BANGOU
                    ' is fixed at 1, and the key formats it as "01".
                    HOKENSYA_BANGOU = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    JISIMEI_BANGOU = CStr(1)

                    Dim hantei As String
                    ' CHKKEY is the year, six zeros, the prefecture code, the insurer code as three
                    ' digits and "01". Year 2018, prefecture 13 and insurer 101 give
                    ' 20180000001310101. "7" and "007" yield the same key.
                    hantei = Date.Parse(nendo).ToString("yyyy") & "000000" & HOKENSYA_BANGOU & Val(JISYFDW2(2, cnt)).ToString("000") & Integer.Parse(JISIMEI_BANGOU).ToString("00")

                    Dim hosyaadd As Boolean
                    ' ワーク有 receives field 2 exactly as stored, while the key and HCD use its Val
                    ' value padded to three digits. Its condition text limits it to TCD equal to
                    ' this prefecture code and SEL=1. The row is written only when the call
                    ' returns True; otherwise it is skipped silently.
                    hosyaadd = ワーク有(JISYFDW2(2, cnt), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1")

                    If hosyaadd = True Then


                        Dim JIGNO As String
                        Dim JIG_01 As String
                        Dim JIG_02 As String
                        Dim JIG_03 As String
                        Dim JIG_04 As String
                        Dim JIG_05 As String
                        Dim JIG_06 As String

                        ' The groups start at field 10 and step by four. Each group is a code at
                        ' 10, 14 and so on up to 34, followed by three numeric fields, with the
                        ' last group ending at field 37. Holding the codes in locals lets the
                        ' UPDATE and INSERT split and look up the same text.
                        JIGNO = JISYFDW2(10, cnt)
                        JIG_01 = JISYFDW2(14, cnt)
                        JIG_02 = JISYFDW2(18, cnt)
                        JIG_03 = JISYFDW2(22, cnt)
                        JIG_04 = JISYFDW2(26, cnt)
                        JIG_05 = JISYFDW2(30, cnt)
                        JIG_06 = JISYFDW2(34, cnt)

                        ' The UPDATE matches on CHKKEY alone, so every listed column, NENDO, TCD
                        ' and HCD included, is rewritten from this row. When several array rows
                        ' share a key, each later row overwrites the earlier one and the last one
                        ' wins.
                        SS = ""
                        SS = SS & "UPDATE JISY07011"
                        SS = SS & "   SET "

                        ' NENDO and CDATE are stored as quoted date text in the current culture's
                        ' format, and CDATE is today's date. TUKI is always null and SEL always 0
                        ' in what is written, while the insurer test above looked for SEL=1.
                        SS = SS & "NENDO = '" & nendo & "'"
                        SS = SS & ",TUKI = null"
                        ' TCD is written without quotes, which is why the prefecture code has to
                        ' be digits only before any statement is built.
                        SS = SS & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is padded to three digits, so field "7" gives 007, matching the
                        ' insurer part of the key.
                        SS = SS & ",HCD = " & (Val(JISYFDW2(2, cnt))).ToString("000")
                        SS = SS & ",DIV = " & CStr(1)
                        SS = SS & ",CHKKEY = '" & hantei & "'"
                        SS = SS & ",SEL = 0"
                        SS = SS & ",CDATE = '" & CStr(Date.Today) & "'"
                        ' Val reads the leading number in the text and yields 0 for blank or
                        ' non-numeric text, so these unquoted numeric columns always receive a
                        ' number.
                        SS = SS & ",J2021 = " & Val(JISYFDW2(8, cnt))
                        SS = SS & ",J2031 = " & Val(JISYFDW2(9, cnt))
                        ' Text values are wrapped in single quotes, and every quote inside is
                        ' doubled so the literal stays closed: a'b becomes a''b.
                        SS = SS & ",J200101 = '" & Replace(JISYFDW2(10, cnt), "'", "''") & "'"
                        ' A non-blank code is cut into three two-character parts, so "123456"
                        ' gives 12, 34 and 56. The cut uses the untrimmed text, while the lookup
                        ' below uses the trimmed one. A non-blank code shorter than six characters
                        ' gives shorter or empty parts. The same holds for
                        ' the six slots that follow.
                        SS = SS & ",J200201 = '" & If(JIGNO.Trim() <> "", Replace(Mid(JIGNO, 1, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200301 = '" & If(JIGNO.Trim() <> "", Replace(Mid(JIGNO, 3, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200401 = '" & If(JIGNO.Trim() <> "", Replace(Mid(JIGNO, 5, 2), "'", "''"), "") & "'"
                        ' Because nendoStr is always eight characters, this test turns on the code
                        ' alone. A blank code skips Refer and stores an empty name. Refer is asked
                        ' for 中名称 from 附表事業名 for this year, 区分=2 and the trimmed code. The quotes
                        ' in the result are doubled before it is embedded.
                        If nendoStr.Trim() <> "" And JIGNO.Trim() <> "" Then
                            SS = SS & ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIGNO.Trim(), "'", "''") & "'"), "'", "''") & "'"
                        Else
                            SS = SS & ",J204001 = ''"
                        End If
                        ' The first numeric field of each group is stored as Val reads it, with no
                        ' scaling.
                        SS = SS & ",J204101 = " & Val(JISYFDW2(11, cnt))
                        ' The second numeric field of each group is divided by 100000, so "250000"
                        ' becomes 2.5 and "12345" becomes 0.12345. The Double quotient is turned
                        ' into text by the concatenation itself.
                        SS = SS & ",J204401 = " & Val(JISYFDW2(12, cnt)) / 100000
                        SS = SS & ",J204501 = " & Val(JISYFDW2(13, cnt))
                        ' Groups two to seven repeat the first group's pattern with their own code
                        ' and the three fields after it. Column suffixes 02 to 07 follow the group
                        ' order.
                        SS = SS & ",J200102 = '" & Replace(JISYFDW2(14, cnt), "'", "''") & "'"
                        SS = SS & ",J200202 = '" & If(JIG_01.Trim() <> "", Replace(Mid(JIG_01, 1, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200302 = '" & If(JIG_01.Trim() <> "", Replace(Mid(JIG_01, 3, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200402 = '" & If(JIG_01.Trim() <> "", Replace(Mid(JIG_01, 5, 2), "'", "''"), "") & "'"
                        If nendoStr.Trim() <> "" And JIG_01.Trim() <> "" Then
                            SS = SS & ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_01.Trim(), "'", "''") & "'"), "'", "''") & "'"
                        Else
                            SS = SS & ",J204002 = ''"
                        End If
                        SS = SS & ",J204102 = " & Val(JISYFDW2(15, cnt))
                        SS = SS & ",J204402 = " & Val(JISYFDW2(16, cnt)) / 100000
                        SS = SS & ",J204502 = " & Val(JISYFDW2(17, cnt))
                        SS = SS & ",J200103 = '" & Replace(JISYFDW2(18, cnt), "'", "''") & "'"
                        SS = SS & ",J200203 = '" & If(JIG_02.Trim() <> "", Replace(Mid(JIG_02, 1, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200303 = '" & If(JIG_02.Trim() <> "", Replace(Mid(JIG_02, 3, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200403 = '" & If(JIG_02.Trim() <> "", Replace(Mid(JIG_02, 5, 2), "'", "''"), "") & "'"
                        If nendoStr.Trim() <> "" And JIG_02.Trim() <> "" Then
                            SS = SS & ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_02.Trim(), "'", "''") & "'"), "'", "''") & "'"
                        Else
                            SS = SS & ",J204003 = ''"
                        End If
                        SS = SS & ",J204103 = " & Val(JISYFDW2(19, cnt))
                        SS = SS & ",J204403 = " & Val(JISYFDW2(20, cnt)) / 100000
                        SS = SS & ",J204503 = " & Val(JISYFDW2(21, cnt))
                        SS = SS & ",J200104 = '" & Replace(JISYFDW2(22, cnt), "'", "''") & "'"
                        SS = SS & ",J200204 = '" & If(JIG_03.Trim() <> "", Replace(Mid(JIG_03, 1, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200304 = '" & If(JIG_03.Trim() <> "", Replace(Mid(JIG_03, 3, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200404 = '" & If(JIG_03.Trim() <> "", Replace(Mid(JIG_03, 5, 2), "'", "''"), "") & "'"
                        If nendoStr.Trim() <> "" And JIG_03.Trim() <> "" Then
                            SS = SS & ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_03.Trim(), "'", "''") & "'"), "'", "''") & "'"
                        Else
                            SS = SS & ",J204004 = ''"
                        End If
                        SS = SS & ",J204104 = " & Val(JISYFDW2(23, cnt))
                        SS = SS & ",J204404 = " & Val(JISYFDW2(24, cnt)) / 100000
                        SS = SS & ",J204504 = " & Val(JISYFDW2(25, cnt))
                        SS = SS & ",J200105 = '" & Replace(JISYFDW2(26, cnt), "'", "''") & "'"
                        SS = SS & ",J200205 = '" & If(JIG_04.Trim() <> "", Replace(Mid(JIG_04, 1, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200305 = '" & If(JIG_04.Trim() <> "", Replace(Mid(JIG_04, 3, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200405 = '" & If(JIG_04.Trim() <> "", Replace(Mid(JIG_04, 5, 2), "'", "''"), "") & "'"
                        If nendoStr.Trim() <> "" And JIG_04.Trim() <> "" Then
                            SS = SS & ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_04.Trim(), "'", "''") & "'"), "'", "''") & "'"
                        Else
                            SS = SS & ",J204005 = ''"
                        End If
                        SS = SS & ",J204105 = " & Val(JISYFDW2(27, cnt))
                        SS = SS & ",J204405 = " & Val(JISYFDW2(28, cnt)) / 100000
                        SS = SS & ",J204505 = " & Val(JISYFDW2(29, cnt))
                        SS = SS & ",J200106 = '" & Replace(JISYFDW2(30, cnt), "'", "''") & "'"
                        SS = SS & ",J200206 = '" & If(JIG_05.Trim() <> "", Replace(Mid(JIG_05, 1, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200306 = '" & If(JIG_05.Trim() <> "", Replace(Mid(JIG_05, 3, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200406 = '" & If(JIG_05.Trim() <> "", Replace(Mid(JIG_05, 5, 2), "'", "''"), "") & "'"
                        If nendoStr.Trim() <> "" And JIG_05.Trim() <> "" Then
                            SS = SS & ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_05.Trim(), "'", "''") & "'"), "'", "''") & "'"
                        Else
                            SS = SS & ",J204006 = ''"
                        End If
                        SS = SS & ",J204106 = " & Val(JISYFDW2(31, cnt))
                        SS = SS & ",J204406 = " & Val(JISYFDW2(32, cnt)) / 100000
                        SS = SS & ",J204506 = " & Val(JISYFDW2(33, cnt))
                        SS = SS & ",J200107 = '" & Replace(JISYFDW2(34, cnt), "'", "''") & "'"
                        SS = SS & ",J200207 = '" & If(JIG_06.Trim() <> "", Replace(Mid(JIG_06, 1, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200307 = '" & If(JIG_06.Trim() <> "", Replace(Mid(JIG_06, 3, 2), "'", "''"), "") & "'"
                        SS = SS & ",J200407 = '" & If(JIG_06.Trim() <> "", Replace(Mid(JIG_06, 5, 2), "'", "''"), "") & "'"
                        If nendoStr.Trim() <> "" And JIG_06.Trim() <> "" Then
                            SS = SS & ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_06.Trim(), "'", "''") & "'"), "'", "''") & "'"
                        Else
                            SS = SS & ",J204007 = ''"
                        End If
                        SS = SS & ",J204107 = " & Val(JISYFDW2(35, cnt))
                        SS = SS & ",J204407 = " & Val(JISYFDW2(36, cnt)) / 100000
                        SS = SS & ",J204507 = " & Val(JISYFDW2(37, cnt))
                        ' Field 38 is not read. Fields 39 to 42 fill the four J22 columns in
                        ' order.
                        SS = SS & ",J2201 = " & Val(JISYFDW2(39, cnt))
                        SS = SS & ",J2205 = " & Val(JISYFDW2(40, cnt))
                        SS = SS & ",J2211 = " & Val(JISYFDW2(41, cnt))
                        SS = SS & ",J2215 = " & Val(JISYFDW2(42, cnt))

                        ' The WHERE clause uses the same key that the SET writes, so an updated
                        ' record keeps its key, and the INSERT below stores that key too.
                        SS = SS & " WHERE "
                        SS = SS & "CHKKEY = '" & hantei & "'"

                        ' The result of ExecuteSql5 is treated as a count of affected rows, and
                        ' zero or less falls through to the INSERT. If this call throws, the Catch
                        ' ends the whole scan, and rows already written stay written.
                        ret = dbj.ExecuteSql5(SS)
                        If ret <= 0 Then
                            SS = ""
                            ' The column list and the VALUES list are built in the same order and
                            ' must stay matched one to one. A new column has to be added to both
                            ' lists and to the UPDATE above.
                            SS = SS & "Insert Into JISY07011"
                            SS = SS & "  ("
                            SS = SS & "NENDO"
                            SS = SS & ",TUKI"
                            SS = SS & ",TCD"
                            SS = SS & ",HCD"
                            SS = SS & ",DIV"
                            SS = SS & ",CHKKEY"
                            SS = SS & ",SEL"
                            SS = SS & ",CDATE"
                            SS = SS & ",J2021"
                            SS = SS & ",J2031"
                            SS = SS & ",J200101"
                            SS = SS & ",J200201"
                            SS = SS & ",J200301"
                            SS = SS & ",J200401"
                            SS = SS & ",J204001"
                            SS = SS & ",J204101"
                            SS = SS & ",J204401"
                            SS = SS & ",J204501"
                            SS = SS & ",J200102"
                            SS = SS & ",J200202"
                            SS = SS & ",J200302"
                            SS = SS & ",J200402"
                            SS = SS & ",J204002"
                            SS = SS & ",J204102"
                            SS = SS & ",J204402"
                            SS = SS & ",J204502"
                            SS = SS & ",J200103"
                            SS = SS & ",J200203"
                            SS = SS & ",J200303"
                            SS = SS & ",J200403"
                            SS = SS & ",J204003"
                            SS = SS & ",J204103"
                            SS = SS & ",J204403"
                            SS = SS & ",J204503"
                            SS = SS & ",J200104"
                            SS = SS & ",J200204"
                            SS = SS & ",J200304"
                            SS = SS & ",J200404"
                            SS = SS & ",J204004"
                            SS = SS & ",J204104"
                            SS = SS & ",J204404"
                            SS = SS & ",J204504"
                            SS = SS & ",J200105"
                            SS = SS & ",J200205"
                            SS = SS & ",J200305"
                            SS = SS & ",J200405"
                            SS = SS & ",J204005"
                            SS = SS & ",J204105"
                            SS = SS & ",J204405"
                            SS = SS & ",J204505"
                            SS = SS & ",J200106"
                            SS = SS & ",J200206"
                            SS = SS & ",J200306"
                            SS = SS & ",J200406"
                            SS = SS & ",J204006"
                            SS = SS & ",J204106"
                            SS = SS & ",J204406"
                            SS = SS & ",J204506"
                            SS = SS & ",J200107"
                            SS = SS & ",J200207"
                            SS = SS & ",J200307"
                            SS = SS & ",J200407"
                            SS = SS & ",J204007"
                            SS = SS & ",J204107"
                            SS = SS & ",J204407"
                            SS = SS & ",J204507"
                            SS = SS & ",J2201"
                            SS = SS & ",J2205"
                            SS = SS & ",J2211"
                            SS = SS & ",J2215"
                            SS = SS & ") Values  ("
                            ' The values repeat the UPDATE's expressions, including fresh Refer
                            ' lookups, so a record gets the same content whichever statement
                            ' writes it.
                            SS = SS & " '" & nendo & "'"
                            SS = SS & ", " & "null"
                            SS = SS & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SS = SS & "," & (Val(JISYFDW2(2, cnt))).ToString("000")
                            SS = SS & "," & CStr(1)
                            SS = SS & ",'" & hantei & "'"
                            SS = SS & "," & "0"
                            SS = SS & ", '" & CStr(Date.Today) & "'"
                            SS = SS & "," & Val(JISYFDW2(8, cnt))
                            SS = SS & "," & Val(JISYFDW2(9, cnt))
                            SS = SS & ", '" & Replace(JISYFDW2(10, cnt), "'", "''") & "'" 'J200101
                            SS = SS & ",'" & If(JIGNO.Trim() <> "", Replace(Mid(JIGNO, 1, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIGNO.Trim() <> "", Replace(Mid(JIGNO, 3, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIGNO.Trim() <> "", Replace(Mid(JIGNO, 5, 2), "'", "''"), "") & "'"
                            If nendoStr.Trim() <> "" And JIGNO.Trim() <> "" Then
                                SS = SS & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIGNO.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SS = SS & ",''"
                            End If
                            SS = SS & "," & Val(JISYFDW2(11, cnt)) 'J204101
                            SS = SS & "," & Val(JISYFDW2(12, cnt)) / 100000
                            SS = SS & "," & Val(JISYFDW2(13, cnt))
                            SS = SS & ", '" & Replace(JISYFDW2(14, cnt), "'", "''") & "'"
                            SS = SS & ",'" & If(JIG_01.Trim() <> "", Replace(Mid(JIG_01, 1, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_01.Trim() <> "", Replace(Mid(JIG_01, 3, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_01.Trim() <> "", Replace(Mid(JIG_01, 5, 2), "'", "''"), "") & "'"
                            If nendoStr.Trim() <> "" And JIG_01.Trim() <> "" Then
                                SS = SS & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_01.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SS = SS & ",''"
                            End If
                            SS = SS & "," & Val(JISYFDW2(15, cnt))
                            SS = SS & "," & Val(JISYFDW2(16, cnt)) / 100000
                            SS = SS & "," & Val(JISYFDW2(17, cnt))
                            SS = SS & ", '" & Replace(JISYFDW2(18, cnt), "'", "''") & "'"
                            SS = SS & ",'" & If(JIG_02.Trim() <> "", Replace(Mid(JIG_02, 1, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_02.Trim() <> "", Replace(Mid(JIG_02, 3, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_02.Trim() <> "", Replace(Mid(JIG_02, 5, 2), "'", "''"), "") & "'"
                            If nendoStr.Trim() <> "" And JIG_02.Trim() <> "" Then
                                SS = SS & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_02.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SS = SS & ",''"
                            End If
                            SS = SS & "," & Val(JISYFDW2(19, cnt))
                            SS = SS & "," & Val(JISYFDW2(20, cnt)) / 100000
                            SS = SS & "," & Val(JISYFDW2(21, cnt))
                            SS = SS & ", '" & Replace(JISYFDW2(22, cnt), "'", "''") & "'"
                            SS = SS & ",'" & If(JIG_03.Trim() <> "", Replace(Mid(JIG_03, 1, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_03.Trim() <> "", Replace(Mid(JIG_03, 3, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_03.Trim() <> "", Replace(Mid(JIG_03, 5, 2), "'", "''"), "") & "'"
                            If nendoStr.Trim() <> "" And JIG_03.Trim() <> "" Then
                                SS = SS & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_03.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SS = SS & ",''"
                            End If
                            SS = SS & "," & Val(JISYFDW2(23, cnt))
                            SS = SS & "," & Val(JISYFDW2(24, cnt)) / 100000
                            SS = SS & "," & Val(JISYFDW2(25, cnt))
                            SS = SS & ", '" & Replace(JISYFDW2(26, cnt), "'", "''") & "'"
                            SS = SS & ",'" & If(JIG_04.Trim() <> "", Replace(Mid(JIG_04, 1, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_04.Trim() <> "", Replace(Mid(JIG_04, 3, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_04.Trim() <> "", Replace(Mid(JIG_04, 5, 2), "'", "''"), "") & "'"
                            If nendoStr.Trim() <> "" And JIG_04.Trim() <> "" Then
                                SS = SS & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_04.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SS = SS & ",''"
                            End If
                            SS = SS & "," & Val(JISYFDW2(27, cnt))
                            SS = SS & "," & Val(JISYFDW2(28, cnt)) / 100000
                            SS = SS & "," & Val(JISYFDW2(29, cnt))
                            SS = SS & ", '" & Replace(JISYFDW2(30, cnt), "'", "''") & "'"
                            SS = SS & ",'" & If(JIG_05.Trim() <> "", Replace(Mid(JIG_05, 1, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_05.Trim() <> "", Replace(Mid(JIG_05, 3, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_05.Trim() <> "", Replace(Mid(JIG_05, 5, 2), "'", "''"), "") & "'"
                            If nendoStr.Trim() <> "" And JIG_05.Trim() <> "" Then
                                SS = SS & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_05.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SS = SS & ",''"
                            End If
                            SS = SS & "," & Val(JISYFDW2(31, cnt))
                            SS = SS & "," & Val(JISYFDW2(32, cnt)) / 100000
                            SS = SS & "," & Val(JISYFDW2(33, cnt))
                            SS = SS & ", '" & Replace(JISYFDW2(34, cnt), "'", "''") & "'"
                            SS = SS & ",'" & If(JIG_06.Trim() <> "", Replace(Mid(JIG_06, 1, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_06.Trim() <> "", Replace(Mid(JIG_06, 3, 2), "'", "''"), "") & "'"
                            SS = SS & ",'" & If(JIG_06.Trim() <> "", Replace(Mid(JIG_06, 5, 2), "'", "''"), "") & "'"
                            If nendoStr.Trim() <> "" And JIG_06.Trim() <> "" Then
                                SS = SS & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & nendo & "' AND 区分=2 AND CD='" & Replace(JIG_06.Trim(), "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SS = SS & ",''"
                            End If
                            SS = SS & "," & Val(JISYFDW2(35, cnt))
                            SS = SS & "," & Val(JISYFDW2(36, cnt)) / 100000
                            SS = SS & "," & Val(JISYFDW2(37, cnt))
                            ' Field 38 is skipped here as well, so the last four values line up
                            ' with J2201 to J2215.
                            SS = SS & "," & Val(JISYFDW2(39, cnt))
                            SS = SS & "," & Val(JISYFDW2(40, cnt))
                            SS = SS & "," & Val(JISYFDW2(41, cnt))
                            SS = SS & "," & Val(JISYFDW2(42, cnt))
                            SS = SS & ")"

                            ' The INSERT's result is not checked. ret is simply overwritten by the
                            ' next row's UPDATE.
                            ret = dbj.ExecuteSql5(SS)
                        End If
                    End If
                End If
            Next


        Catch ex As Exception
            ' Every failure, the ArgumentException included, is rethrown with the method name in
            ' front and the original kept as the inner exception.
            Throw New Exception("DJIY0601211 " & ex.Message, ex)

        End Try

        ' This is reached only when the scan ends without an exception, whether or not any row was
        ' written.
        DJIY0601211 = True

    End Function

    ''' <summary>
    ''' Accepts text that, once trimmed, is non-empty and made only of the ASCII digits 0 to 9. "13"
    ''' and " 13 " pass, while "1a", "-1", "1.5", "" and Nothing fail. Full-width digits fail too,
    ''' since they lie above "9" in character order.
    ''' </summary>
    Private Shared Function IsNumericCodeText(ByVal s As String) As Boolean
        ' Nothing is tested before Trim is called, so Nothing returns False instead of throwing.
        If s Is Nothing OrElse s.Trim() = "" Then Return False
        ' The characters are compared by code value, so any character outside "0" to "9" ends the
        ' check at once with False.
        For Each c As Char In s.Trim()
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function


End Class
