' Copies the Y06012 rows held in the two-dimensional work array JISYFDW2 into table JISY07012, one
' table row for each qualifying array row. DJIY0601212 walks the array's rows and keeps those
' whose form column is "Y06012", whose column 3 is "02" and whose year falls within the caller's
' start and end years. For each kept row whose HCD passes the ワーク有 check, it builds a key from
' year, prefecture code, HCD and division, and issues an UPDATE filtered on that key. It falls
' back to an INSERT when ExecuteSql5 reports no changed row. Seven repeated groups (a code, its
' three two-character parts, a looked-up name and three numbers) fill the table's numbered
' columns, and EscapeSqlText2 doubles quotes in every text value spliced into the SQL. Option
' Strict Off is relied on for implicit conversions: a Date and the number 1 are stored in Strings,
' and array cells are concatenated and compared without casts.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    '機能：附表読込（様式-Y06012）
    '引数：g開始年度     ：AS String   ： 〃
    '      g終了年度     ：AS String   ： 〃
    '      gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ：AS String   ：都道府県コード
    Public Function DJIY0601212(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only when the early exit below is taken; after that point a
        ' caller sees either True or an exception.
        DJIY0601212 = False

        Try

            ' Without the work array there is nothing to copy, so the function returns False
            ' without touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY0601212 = False
                Exit Function
            End If
            '       *************************
            '       ***  附表作成処理		***
            '       *************************
            Dim SQLSTR As String = ""
            ' The second dimension indexes rows and the first indexes columns, so JISYFDW2(c, I)
            ' is column c of row I.
            For I As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' Rows are read until the first one whose year cell is Nothing or empty; rows
                ' after that gap are not visited, even if filled.
                If JISYFDW2(0, I) Is Nothing Then
                    Exit For
                End If
                If JISYFDW2(0, I) = "" Then
                    Exit For
                End If
                '２年度→西暦４年度
                Dim wymd As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                ' Date.Parse rebuilds the date with slashes, and the Date is stored in a String by
                ' implicit conversion. g年度 therefore holds the current culture's short date text,
                ' for example "2030/01/01" under a yyyy/MM/dd culture. That same text goes into
                ' NENDO and the Refer filters.
                Dim g年度 As String = Date.Parse(wymd.Substring(0, 4) & "/" & wymd.Substring(4, 2) & "/" & wymd.Substring(6, 2))

                ' Only rows of form Y06012 whose column 3 is "02" and whose year lies in the
                ' inclusive range are copied. With String operands these are text comparisons, so
                ' g開始年度 and g終了年度 must use the same date text layout as g年度 to order correctly;
                ' "2030/01/01" >= "2029/01/01" holds character by character.
                If JISYFDW2(7, I) = "Y06012" And
                        JISYFDW2(3, I) = "02" And
                        g年度 >= g開始年度 And
                        g年度 <= g終了年度 Then

                    ' The key's insurer-number part is the prefecture code passed in, not a value
                    ' from the row.
                    Dim g保険者番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' A numeric literal assigned to a String under Option Strict Off: g区分 holds
                    ' "1", which Integer.Parse turns back into 1 and formats as "01" in the key.
                    Dim g区分 As String = 1
                    ' Key layout is four-digit year, six zeros, prefecture code, three-digit HCD
                    ' and two-digit division. Year 2030, prefecture "13" and HCD "5" give "2030" &
                    ' "000000" & "13" & "005" & "01" = "20300000001300501". Date.Parse re-reads
                    ' the culture-formatted year text. The key filters the UPDATE and is stored in
                    ' CHKKEY on INSERT, so both paths must build it identically.
                    Dim gCHKKEY As String = Date.Parse(g年度).ToString("yyyy") & "000000" & g保険者番号 & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(g区分).ToString("00")


                    ' Each of the seven groups starts with a code in columns 10, 14, 18, 22, 26,
                    ' 30 and 34, four apart, and the next three columns of a group hold its three
                    ' numbers. The first four codes are read here.
                    Dim wJ30021 As String = JISYFDW2(10, I)
                    Dim wJ30022 As String = JISYFDW2(14, I)
                    Dim wJ30023 As String = JISYFDW2(18, I)
                    Dim wJ30024 As String = JISYFDW2(22, I)

                    ' A row is written only when ワーク有 returns True for its HCD (column 2) under a
                    ' filter naming the prefecture code and SEL=1; otherwise the row is skipped
                    ' without any error.
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' Codes for groups five to seven are read only for rows that passed the
                        ' check above.
                        Dim wJ30025 As String = JISYFDW2(26, I)
                        Dim wJ30026 As String = JISYFDW2(30, I)
                        Dim wJ30027 As String = JISYFDW2(34, I)

                        ' The UPDATE is tried first, and CHKKEY alone decides which stored row it
                        ' changes.
                        SQLSTR = ""
                        SQLSTR += "UPDATE JISY07012"
                        SQLSTR += "   SET "
                        ' NENDO receives the culture-formatted date text in quotes, and TUKI is
                        ' cleared to null.
                        SQLSTR += "NENDO = " & "'" & g年度 & "'"
                        SQLSTR += ",TUKI = null"
                        ' TCD and HCD are written unquoted; HCD is padded to three digits, so a
                        ' cell "5" is written as 005.
                        SQLSTR += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        SQLSTR += ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        ' Division is written as the literal 1, matching the "01" built into the
                        ' key from g区分.
                        SQLSTR += ",DIV = " & 1 'g区分
                        SQLSTR += ",CHKKEY = " & "'" & EscapeSqlText2(gCHKKEY) & "'"
                        ' Val takes the leading number of the text and gives 0 for empty or
                        ' non-numeric text, so numeric columns always receive a number.
                        SQLSTR += ",J3021 = " & Val(JISYFDW2(8, I))
                        SQLSTR += ",J3031 = " & Val(JISYFDW2(9, I))
                        ' The whole code text is stored as it is and then split into three
                        ' two-character parts: "010203" gives "01", "02" and "03". A code shorter
                        ' than six characters yields short or empty parts from Mid, and an
                        ' all-blank code gives three empty strings.
                        SQLSTR += ",J300101 = " & "'" & EscapeSqlText2(JISYFDW2(10, I)) & "'"
                        SQLSTR += ",J300201 = " & "'" & EscapeSqlText2(If(wJ30021.Trim = "", "", Mid(wJ30021, 1, 2))) & "'"
                        SQLSTR += ",J300301 = " & "'" & EscapeSqlText2(If(wJ30021.Trim = "", "", Mid(wJ30021, 3, 2))) & "'"
                        SQLSTR += ",J300401 = " & "'" & EscapeSqlText2(If(wJ30021.Trim = "", "", Mid(wJ30021, 5, 2))) & "'"
                        ' wymd is always an eight-character string here, so the lookup depends
                        ' only on whether the code is blank. Refer reads the name from 附表事業名 for
                        ' the same NENDO text, 区分=2 and the trimmed code; a blank code stores an
                        ' empty name.
                        If wymd.Trim <> "" And wJ30021.Trim <> "" Then
                            SQLSTR += ",J304001 = " & "'" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30021.Trim) & "'")) & "'"
                        Else
                            SQLSTR += ",J304001 = ''"
                        End If
                        SQLSTR += ",J304101 = " & Val(JISYFDW2(11, I))
                        ' The second number of each group is scaled down by 100000: a cell of
                        ' 1234567 is written as 12.34567.
                        SQLSTR += ",J304401 = " & Val(JISYFDW2(12, I)) / 100000
                        SQLSTR += ",J304501 = " & Val(JISYFDW2(13, I))
                        ' Groups two to seven repeat the first group's pattern with their own code
                        ' variable and columns, each group four columns further on.
                        SQLSTR += ",J300102 = " & "'" & EscapeSqlText2(JISYFDW2(14, I)) & "'"
                        SQLSTR += ",J300202 = " & "'" & EscapeSqlText2(If(wJ30022.Trim = "", "", Mid(wJ30022, 1, 2))) & "'"
                        SQLSTR += ",J300302 = " & "'" & EscapeSqlText2(If(wJ30022.Trim = "", "", Mid(wJ30022, 3, 2))) & "'"
                        SQLSTR += ",J300402 = " & "'" & EscapeSqlText2(If(wJ30022.Trim = "", "", Mid(wJ30022, 5, 2))) & "'"
                        If wymd.Trim <> "" And wJ30022.Trim <> "" Then
                            SQLSTR += ",J304002 = " & "'" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30022.Trim) & "'")) & "'"
                        Else
                            SQLSTR += ",J304002 = ''"
                        End If
                        SQLSTR += ",J304102 = " & Val(JISYFDW2(15, I))
                        SQLSTR += ",J304402 = " & Val(JISYFDW2(16, I)) / 100000
                        SQLSTR += ",J304502 = " & Val(JISYFDW2(17, I))
                        SQLSTR += ",J300103 = " & "'" & EscapeSqlText2(JISYFDW2(18, I)) & "'"
                        SQLSTR += ",J300203 = " & "'" & EscapeSqlText2(If(wJ30023.Trim = "", "", Mid(wJ30023, 1, 2))) & "'"
                        SQLSTR += ",J300303 = " & "'" & EscapeSqlText2(If(wJ30023.Trim = "", "", Mid(wJ30023, 3, 2))) & "'"
                        SQLSTR += ",J300403 = " & "'" & EscapeSqlText2(If(wJ30023.Trim = "", "", Mid(wJ30023, 5, 2))) & "'"
                        If wymd.Trim <> "" And wJ30023.Trim <> "" Then
                            SQLSTR += ",J304003 = " & "'" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30023.Trim) & "'")) & "'"
                        Else
                            SQLSTR += ",J304003 = ''"
                        End If
                        SQLSTR += ",J304103 = " & Val(JISYFDW2(19, I))
                        SQLSTR += ",J304403 = " & Val(JISYFDW2(20, I)) / 100000
                        SQLSTR += ",J304503 = " & Val(JISYFDW2(21, I))
                        SQLSTR += ",J300104 = " & "'" & EscapeSqlText2(JISYFDW2(22, I)) & "'"
                        SQLSTR += ",J300204 = " & "'" & EscapeSqlText2(If(wJ30024.Trim = "", "", Mid(wJ30024, 1, 2))) & "'"
                        SQLSTR += ",J300304 = " & "'" & EscapeSqlText2(If(wJ30024.Trim = "", "", Mid(wJ30024, 3, 2))) & "'"
                        SQLSTR += ",J300404 = " & "'" & EscapeSqlText2(If(wJ30024.Trim = "", "", Mid(wJ30024, 5, 2))) & "'"
                        If wymd.Trim <> "" And wJ30024.Trim <> "" Then
                            SQLSTR += ",J304004 = " & "'" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30024.Trim) & "'")) & "'"
                        Else
                            SQLSTR += ",J304004 = ''"
                        End If
                        SQLSTR += ",J304104 = " & Val(JISYFDW2(23, I))
                        SQLSTR += ",J304404 = " & Val(JISYFDW2(24, I)) / 100000
                        SQLSTR += ",J304504 = " & Val(JISYFDW2(25, I))
                        ' Groups five to seven use the codes read inside the ワーク有 branch.
                        SQLSTR += ",J300105 = " & "'" & EscapeSqlText2(JISYFDW2(26, I)) & "'"
                        SQLSTR += ",J300205 = " & "'" & EscapeSqlText2(If(wJ30025.Trim = "", "", Mid(wJ30025, 1, 2))) & "'"
                        SQLSTR += ",J300305 = " & "'" & EscapeSqlText2(If(wJ30025.Trim = "", "", Mid(wJ30025, 3, 2))) & "'"
                        SQLSTR += ",J300405 = " & "'" & EscapeSqlText2(If(wJ30025.Trim = "", "", Mid(wJ30025, 5, 2))) & "'"
                        If wymd.Trim <> "" And wJ30025.Trim <> "" Then
                            SQLSTR += ",J304005 = " & "'" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30025.Trim) & "'")) & "'"
                        Else
                            SQLSTR += ",J304005 = ''"
                        End If
                        SQLSTR += ",J304105 = " & Val(JISYFDW2(27, I))
                        SQLSTR += ",J304405 = " & Val(JISYFDW2(28, I)) / 100000
                        SQLSTR += ",J304505 = " & Val(JISYFDW2(29, I))
                        SQLSTR += ",J300106 = " & "'" & EscapeSqlText2(JISYFDW2(30, I)) & "'"
                        SQLSTR += ",J300206 = " & "'" & EscapeSqlText2(If(wJ30026.Trim = "", "", Mid(wJ30026, 1, 2))) & "'"
                        SQLSTR += ",J300306 = " & "'" & EscapeSqlText2(If(wJ30026.Trim = "", "", Mid(wJ30026, 3, 2))) & "'"
                        SQLSTR += ",J300406 = " & "'" & EscapeSqlText2(If(wJ30026.Trim = "", "", Mid(wJ30026, 5, 2))) & "'"
                        If wymd.Trim <> "" And wJ30026.Trim <> "" Then
                            SQLSTR += ",J304006 = " & "'" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30026.Trim) & "'")) & "'"
                        Else
                            SQLSTR += ",J304006 = ''"
                        End If
                        SQLSTR += ",J304106 = " & Val(JISYFDW2(31, I))
                        SQLSTR += ",J304406 = " & Val(JISYFDW2(32, I)) / 100000
                        SQLSTR += ",J304506 = " & Val(JISYFDW2(33, I))
                        SQLSTR += ",J300107 = " & "'" & EscapeSqlText2(JISYFDW2(34, I)) & "'"
                        SQLSTR += ",J300207 = " & "'" & EscapeSqlText2(If(wJ30027.Trim = "", "", Mid(wJ30027, 1, 2))) & "'"
                        SQLSTR += ",J300307 = " & "'" & EscapeSqlText2(If(wJ30027.Trim = "", "", Mid(wJ30027, 3, 2))) & "'"
                        SQLSTR += ",J300407 = " & "'" & EscapeSqlText2(If(wJ30027.Trim = "", "", Mid(wJ30027, 5, 2))) & "'"
                        If wymd.Trim <> "" And wJ30027.Trim <> "" Then
                            SQLSTR += ",J304007 = " & "'" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30027.Trim) & "'")) & "'"
                        Else
                            SQLSTR += ",J304007 = ''"
                        End If
                        SQLSTR += ",J304107 = " & Val(JISYFDW2(35, I))
                        SQLSTR += ",J304407 = " & Val(JISYFDW2(36, I)) / 100000
                        SQLSTR += ",J304507 = " & Val(JISYFDW2(37, I))
                        ' J2191 is not taken from the current row. ワーク参照2 fetches DATA31 from the
                        ' JISYFDW2 work data where the form is Y06012, REC is 01, and NENDO, TCD
                        ' and HCD equal columns 0, 1 and 2 of this row. Unlike the TCD written
                        ' above, this filter uses the row's own column 1, not gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
                        SQLSTR += ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA31", "様式=Y06012 AND REC=01 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))
                        ' Columns 38 to 45 map in order onto the eight trailing numeric fields.
                        SQLSTR += ",J3191 = " & Val(JISYFDW2(38, I))
                        SQLSTR += ",J3201 = " & Val(JISYFDW2(39, I))
                        SQLSTR += ",J3205 = " & Val(JISYFDW2(40, I))
                        SQLSTR += ",J3211 = " & Val(JISYFDW2(41, I))
                        SQLSTR += ",J3215 = " & Val(JISYFDW2(42, I))
                        SQLSTR += ",J5191 = " & Val(JISYFDW2(43, I))
                        SQLSTR += ",J5211 = " & Val(JISYFDW2(44, I))
                        SQLSTR += ",J5215 = " & Val(JISYFDW2(45, I))
                        ' SEL is reset to 0, and CDATE is set to today's date as culture-formatted
                        ' text on every write.
                        SQLSTR += ",SEL = " & 0
                        SQLSTR += ",CDATE = " & "'" & Date.Today & "'"
                        SQLSTR += " WHERE "
                        SQLSTR += "CHKKEY = " & "'" & EscapeSqlText2(gCHKKEY) & "'"
                        ' When ExecuteSql5 returns zero or less, no row is taken to carry that
                        ' CHKKEY, and the same values are inserted instead. The UPDATE string is
                        ' cleared before the INSERT is built.
                        If dbj.ExecuteSql5(SQLSTR) <= 0 Then
                            SQLSTR = ""
                            ' The column list and the value list must keep the same order and
                            ' count. A field added to one needs a matching entry in the other and
                            ' in the UPDATE above.
                            SQLSTR += "Insert Into JISY07012"
                            SQLSTR += "  ("
                            SQLSTR += "NENDO"
                            SQLSTR += ",TUKI"
                            SQLSTR += ",TCD"
                            SQLSTR += ",HCD"
                            SQLSTR += ",DIV"
                            SQLSTR += ",CHKKEY"
                            SQLSTR += ",J3021"
                            SQLSTR += ",J3031"
                            SQLSTR += ",J300101"
                            SQLSTR += ",J300201"
                            SQLSTR += ",J300301"
                            SQLSTR += ",J300401"
                            SQLSTR += ",J304001"
                            SQLSTR += ",J304101"
                            SQLSTR += ",J304401"
                            SQLSTR += ",J304501"
                            SQLSTR += ",J300102"
                            SQLSTR += ",J300202"
                            SQLSTR += ",J300302"
                            SQLSTR += ",J300402"
                            SQLSTR += ",J304002"
                            SQLSTR += ",J304102"
                            SQLSTR += ",J304402"
                            SQLSTR += ",J304502"
                            SQLSTR += ",J300103"
                            SQLSTR += ",J300203"
                            SQLSTR += ",J300303"
                            SQLSTR += ",J300403"
                            SQLSTR += ",J304003"
                            SQLSTR += ",J304103"
                            SQLSTR += ",J304403"
                            SQLSTR += ",J304503"
                            SQLSTR += ",J300104"
                            SQLSTR += ",J300204"
                            SQLSTR += ",J300304"
                            SQLSTR += ",J300404"
                            SQLSTR += ",J304004"
                            SQLSTR += ",J304104"
                            SQLSTR += ",J304404"
                            SQLSTR += ",J304504"
                            SQLSTR += ",J300105"
                            SQLSTR += ",J300205"
                            SQLSTR += ",J300305"
                            SQLSTR += ",J300405"
                            SQLSTR += ",J304005"
                            SQLSTR += ",J304105"
                            SQLSTR += ",J304405"
                            SQLSTR += ",J304505"
                            SQLSTR += ",J300106"
                            SQLSTR += ",J300206"
                            SQLSTR += ",J300306"
                            SQLSTR += ",J300406"
                            SQLSTR += ",J304006"
                            SQLSTR += ",J304106"
                            SQLSTR += ",J304406"
                            SQLSTR += ",J304506"
                            SQLSTR += ",J300107"
                            SQLSTR += ",J300207"
                            SQLSTR += ",J300307"
                            SQLSTR += ",J300407"
                            SQLSTR += ",J304007"
                            SQLSTR += ",J304107"
                            SQLSTR += ",J304407"
                            SQLSTR += ",J304507"
                            SQLSTR += ",J2191"
                            SQLSTR += ",J3191"
                            SQLSTR += ",J3201"
                            SQLSTR += ",J3205"
                            SQLSTR += ",J3211"
                            SQLSTR += ",J3215"
                            SQLSTR += ",J5191"
                            SQLSTR += ",J5211"
                            SQLSTR += ",J5215"
                            SQLSTR += ",SEL"
                            SQLSTR += ",CDATE"
                            SQLSTR += ") Values  ("
                            ' Values follow the column list one for one and reuse the UPDATE's
                            ' expressions. The Refer and ワーク参照2 lookups therefore run a second
                            ' time on this path.
                            SQLSTR += " " & "'" & g年度 & "'"
                            SQLSTR += ", " & "null"
                            SQLSTR += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQLSTR += "," & Val(JISYFDW2(2, I)).ToString("000")
                            SQLSTR += "," & 1 'g区分
                            SQLSTR += ",'" & EscapeSqlText2(gCHKKEY) & "'"
                            SQLSTR += "," & Val(JISYFDW2(8, I))
                            SQLSTR += "," & Val(JISYFDW2(9, I))
                            SQLSTR += ", '" & EscapeSqlText2(JISYFDW2(10, I)) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30021.Trim = "", "", Mid(wJ30021, 1, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30021.Trim = "", "", Mid(wJ30021, 3, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30021.Trim = "", "", Mid(wJ30021, 5, 2))) & "'"
                            If wymd.Trim <> "" And wJ30021.Trim <> "" Then
                                SQLSTR += ", '" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30021.Trim) & "'")) & "'"
                            Else
                                SQLSTR += ",''"
                            End If
                            SQLSTR += "," & Val(JISYFDW2(11, I))
                            ' Scaled by 100000 exactly as in the UPDATE, so both paths store the
                            ' same value.
                            SQLSTR += "," & Val(JISYFDW2(12, I)) / 100000
                            SQLSTR += "," & Val(JISYFDW2(13, I))
                            SQLSTR += ", '" & EscapeSqlText2(JISYFDW2(14, I)) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30022.Trim = "", "", Mid(wJ30022, 1, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30022.Trim = "", "", Mid(wJ30022, 3, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30022.Trim = "", "", Mid(wJ30022, 5, 2))) & "'"
                            If wymd.Trim <> "" And wJ30022.Trim <> "" Then
                                SQLSTR += ", '" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30022.Trim) & "'")) & "'"
                            Else
                                SQLSTR += ",''"
                            End If
                            SQLSTR += "," & Val(JISYFDW2(15, I))
                            SQLSTR += "," & Val(JISYFDW2(16, I)) / 100000
                            SQLSTR += "," & Val(JISYFDW2(17, I))
                            SQLSTR += ", '" & EscapeSqlText2(JISYFDW2(18, I)) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30023.Trim = "", "", Mid(wJ30023, 1, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30023.Trim = "", "", Mid(wJ30023, 3, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30023.Trim = "", "", Mid(wJ30023, 5, 2))) & "'"
                            If wymd.Trim <> "" And wJ30023.Trim <> "" Then
                                SQLSTR += ", '" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30023.Trim) & "'")) & "'"
                            Else
                                SQLSTR += ",''"
                            End If
                            SQLSTR += "," & Val(JISYFDW2(19, I))
                            SQLSTR += "," & Val(JISYFDW2(20, I)) / 100000
                            SQLSTR += "," & Val(JISYFDW2(21, I))
                            SQLSTR += ", '" & EscapeSqlText2(JISYFDW2(22, I)) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30024.Trim = "", "", Mid(wJ30024, 1, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30024.Trim = "", "", Mid(wJ30024, 3, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30024.Trim = "", "", Mid(wJ30024, 5, 2))) & "'"
                            If wymd.Trim <> "" And wJ30024.Trim <> "" Then
                                SQLSTR += ", '" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30024.Trim) & "'")) & "'"
                            Else
                                SQLSTR += ",''"
                            End If
                            SQLSTR += "," & Val(JISYFDW2(23, I))
                            SQLSTR += "," & Val(JISYFDW2(24, I)) / 100000
                            SQLSTR += "," & Val(JISYFDW2(25, I))
                            SQLSTR += ", '" & EscapeSqlText2(JISYFDW2(26, I)) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30025.Trim = "", "", Mid(wJ30025, 1, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30025.Trim = "", "", Mid(wJ30025, 3, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30025.Trim = "", "", Mid(wJ30025, 5, 2))) & "'"
                            If wymd.Trim <> "" And wJ30025.Trim <> "" Then
                                SQLSTR += ", '" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30025.Trim) & "'")) & "'"
                            Else
                                SQLSTR += ",''"
                            End If
                            SQLSTR += "," & Val(JISYFDW2(27, I))
                            SQLSTR += "," & Val(JISYFDW2(28, I)) / 100000
                            SQLSTR += "," & Val(JISYFDW2(29, I))
                            SQLSTR += ", '" & EscapeSqlText2(JISYFDW2(30, I)) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30026.Trim = "", "", Mid(wJ30026, 1, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30026.Trim = "", "", Mid(wJ30026, 3, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30026.Trim = "", "", Mid(wJ30026, 5, 2))) & "'"
                            If wymd.Trim <> "" And wJ30026.Trim <> "" Then
                                SQLSTR += ", '" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30026.Trim) & "'")) & "'"
                            Else
                                SQLSTR += ",''"
                            End If
                            SQLSTR += "," & Val(JISYFDW2(31, I))
                            SQLSTR += "," & Val(JISYFDW2(32, I)) / 100000
                            SQLSTR += "," & Val(JISYFDW2(33, I))
                            SQLSTR += ", '" & EscapeSqlText2(JISYFDW2(34, I)) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30027.Trim = "", "", Mid(wJ30027, 1, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30027.Trim = "", "", Mid(wJ30027, 3, 2))) & "'"
                            SQLSTR += ",'" & EscapeSqlText2(If(wJ30027.Trim = "", "", Mid(wJ30027, 5, 2))) & "'"
                            If wymd.Trim <> "" And wJ30027.Trim <> "" Then
                                SQLSTR += ", '" & EscapeSqlText2(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & EscapeSqlText2(wJ30027.Trim) & "'")) & "'"
                            Else
                                SQLSTR += ",''"
                            End If
                            SQLSTR += "," & Val(JISYFDW2(35, I))
                            SQLSTR += "," & Val(JISYFDW2(36, I)) / 100000
                            SQLSTR += "," & Val(JISYFDW2(37, I))
                            ' Same J2191 lookup as in the UPDATE, keyed on this row's columns 0, 1
                            ' and 2.
                            SQLSTR += "," & Val(ワーク参照2("JISYFDW2", "DATA31", "様式=Y06012 AND REC=01 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), 1))
                            SQLSTR += "," & Val(JISYFDW2(38, I))
                            SQLSTR += "," & Val(JISYFDW2(39, I))
                            SQLSTR += "," & Val(JISYFDW2(40, I))
                            SQLSTR += "," & Val(JISYFDW2(41, I))
                            SQLSTR += "," & Val(JISYFDW2(42, I))
                            SQLSTR += "," & Val(JISYFDW2(43, I))
                            SQLSTR += "," & Val(JISYFDW2(44, I))
                            SQLSTR += "," & Val(JISYFDW2(45, I))
                            SQLSTR += "," & "0"
                            SQLSTR += ", '" & Date.Today & "'" 'CDATE
                            SQLSTR += ")"
                            ' The INSERT's return value is not examined; an exception from it
                            ' reaches the Catch below.
                            dbj.ExecuteSql5(SQLSTR)
                        End If
                    End If
                End If
            Next I

        Catch ex As Exception
            ' Any failure, including a Date.Parse error on a malformed year cell, is rethrown with
            ' the function name prefixed to the message and the original kept as the inner
            ' exception.
            Throw New Exception("DJIY0601212 " & ex.Message, ex)
        End Try

        ' Reached once the loop ends, either at the first blank year cell or after the last row.
        DJIY0601212 = True

        Exit Function
    End Function

    ''' <summary>
    ''' Turns any value into text and doubles each single quote so it can sit inside a quoted SQL
    ''' literal: "A'B" becomes "A''B". Concatenating with "" turns Nothing into an empty string, so
    ''' a null cell is written as ''.
    ''' </summary>
    Private Shared Function EscapeSqlText2(ByVal value As Object) As String
        Return (value & "").Replace("'", "''")
    End Function
End Class
