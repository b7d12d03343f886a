' Copies qualifying records from the two-dimensional work array JISYFDW2 into table JISY07002
' through DJIY0600312, which belongs to the partial class FPDCLASSjH30. Records are read in order
' until the first one with an empty field 0. A record goes on only if its form field is "Y06003",
' field 3 is "03" and its derived year text lies between the two year arguments. For each such
' record the method reads more item data through ワーク参照1 and ワーク参照2 and resolves names through
' Refer. It then writes one row keyed by CHKKEY, running an UPDATE first and falling back to an
' INSERT with the same values when the update changes nothing. JISYFDW2 and dbj are not local, so
' they must hold the work data and a database object before the call.
Imports Microsoft.AspNet.Identity


Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.log

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and True once the loop has run to its end. An
    ''' exception raised while a record is handled is rethrown with the method name in front, so the
    ''' caller gets an exception rather than False. g開始年度 and g終了年度 are compared as text with each
    ''' record's year string. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is placed into the SQL unquoted, into TCD and into the
    ''' key, exactly as passed.
    ''' </summary>
    Public Function DJIY0600312(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result starts as False and is set to True only after the Try block ends normally, so
        ' the True value always means every record before the first blank one was processed.
        DJIY0600312 = False

        ' Indexing past the bounds of JISYFDW2 or ItmDat, a Nothing text field, a date that cannot
        ' be parsed and database errors all raise inside this block. The Catch at the end turns
        ' each of them into a single exception that names this method.
        Try
            'DATAがなければ抜ける
            If JISYFDW2 Is Nothing Then
                ' Without a work array there is nothing to copy, so the method returns False at
                ' once and sends no SQL.
                Return False
            End If

            '------------------------------------------------------------------------
            '地方公共団体総括票ワークからT13テーブルを生成する
            '------------------------------------------------------------------------
            Dim sSQL As String = ""

            '地方公共団体総括票保健事業状況ワーク読込み
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' JISYFDW2 is indexed as (field, record), so GetLength(1) is the number of
                ' records. The first record whose field 0 is Nothing or empty ends the loop.
                ' Records stored after such a gap are never read, even if they hold data.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Field 0 is read with Val, has 2000 added, is padded to four digits and gets a
                ' January 1 suffix. Example: "18" gives 2018, so town7 is "20180101". A
                ' non-numeric field 0 makes Val return 0, which gives "20000101" instead of an
                ' error.
                Dim town7 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                ' town7 is cut into yyyy/MM/dd text and parsed. Because ad7 is declared As String,
                ' the Date is converted back to text in the current culture's date format. That
                ' text is used in the range test, written to NENDO and passed to every Refer
                ' lookup, so the parameters and the NENDO values in 附表事業名 have to use the same
                ' text form to match.
                Dim ad7 As String = Date.Parse(town7.Substring(0, 4) & "/" & town7.Substring(4, 2) & "/" & town7.Substring(6, 2))

                ' Only records with form "Y06003" in field 7 and "03" in field 3 are copied. The
                ' range test compares ad7 with the two arguments as strings, not as dates, so the
                ' bounds are inclusive only while all three are written in the same fixed-width
                ' format. Records that fail any condition are skipped without a message.
                If JISYFDW2(7, i) = "Y06003" And JISYFDW2(3, i) = "03" And
                    ad7 >= g開始年度 And ad7 <= g終了年度 Then

                    ' The prefecture code always comes from the argument, not from the record. The
                    ' record's own field 1 is used only in the filters passed to ワーク参照1 and
                    ' ワーク参照2.
                    Dim pTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Assigning CInt(2) to a String stores the text "2". The key below parses it
                    ' back and pads it to "02", while the DIV column receives the plain number 2.
                    Dim pDIV As String = CInt(2)
                    ' The key is the four-digit year of ad7, six zeros, the prefecture code, field
                    ' 2 padded to three digits and DIV padded to two. Example: year 2018,
                    ' prefecture "13" and field 2 "5" give "2018"+"000000"+"13"+"005"+"02" =
                    ' "20180000001300502". The same key is the WHERE condition of the UPDATE and
                    ' the value given to the INSERT, so both statements must keep using it.
                    Dim pCHKKEY As String = Date.Parse(ad7).ToString("yyyy") & "000000" & pTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(pDIV).ToString("00")

                    '事業評価票保健事業コード
                    Dim l事業評価票保健事業コード As String = JISYFDW2(10, i)
                    ' Fields 10, 14, 18 and 22 each hold a code that is written whole, cut into
                    ' two-character pieces and looked up for a name. Each code is followed by
                    ' three numeric fields: 11–13 after 10, 15–17 after 14, and so on.
                    Dim l事業評価票保健事業区分 As String = JISYFDW2(14, i)
                    Dim l事業評価票健康増進事業コード As String = JISYFDW2(18, i)
                    Dim l事業評価票中長期目標疾患 As String = JISYFDW2(22, i)

                    ' The record is written only when ワーク有 returns True for its field 2 under a
                    ' filter built from the prefecture argument and SEL=1. Otherwise nothing is
                    ' written for it and the loop goes on to the next record.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' Fields 26, 30, 34, 38 and 42 are five more codes handled like the four
                        ' above, each followed by its own three numeric fields. This continues the
                        ' layout up to field 45.
                        Dim l事業内容別ＤＡＴＡ計A As String = JISYFDW2(26, i)
                        Dim l事業内容別ＤＡＴＡ計B As String = JISYFDW2(30, i)
                        Dim l事業内容別ＤＡＴＡ計C As String = JISYFDW2(34, i)
                        Dim l事業内容別ＤＡＴＡ計D As String = JISYFDW2(38, i)
                        Dim l事業内容別ＤＡＴＡ計E As String = JISYFDW2(42, i)

                        '事業評価票様式 項目別ＤＡＴＡ
                        Dim ItmDat() As String
                        ' ワーク参照1 is asked for the DATA array of the REC=04 row of form Y06003 that
                        ' has the same raw NENDO, TCD and HCD values as this record. The record's
                        ' position plus one is passed as the last argument. The code reads indexes
                        ' up to 45 from the result, so a shorter array raises an exception that
                        ' ends the whole run.
                        ItmDat = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06003 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' Indexes 2, 6, 10 and so on up to 34, four apart, are the nine codes of
                        ' the second block. The three entries after each code are its numbers, the
                        ' same layout that fields 10–45 of the record use for the first block.
                        Dim l一覧事業内容 As String = ItmDat(2)
                        Dim l一覧事業_サービス及びその内容 As String = ItmDat(6)
                        Dim l一覧その他仕事始めの朝食 As String = ItmDat(10)
                        Dim l一覧その他睡眠による休養 As String = ItmDat(14)
                        Dim l一覧その他禁煙 As String = ItmDat(18)
                        Dim l一覧その他歯の健康 As String = ItmDat(22)
                        Dim l一覧その他飲酒 As String = ItmDat(26)
                        Dim l一覧その他運動習慣 As String = ItmDat(30)
                        Dim l一覧その他３食きちんと食べる As String = ItmDat(34)

                        '# T13
                        sSQL = ""
                        sSQL = sSQL & "UPDATE JISY07002"
                        sSQL = sSQL & "   SET "
                        ' NENDO gets the culture-formatted ad7 text as a quoted literal, and TUKI
                        ' is set to null on every update, which clears any earlier month value.
                        sSQL = sSQL & "NENDO = '" & ad7 & "'"               '-■年度
                        sSQL = sSQL & ",TUKI = null"                            '-■情報出力月
                        ' The prefecture code and the padded insurer code are written without
                        ' quotes, so the SQL carries them as bare values. Example: field 2 "5" is
                        ' written as 005.
                        sSQL = sSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ         '-■都道府県コード
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")               '-■保険者コード
                        sSQL = sSQL & ",DIV = " & CInt(2)                       '-■区分
                        sSQL = sSQL & ",CHKKEY = '" & pCHKKEY & "'"         '-■内部キー
                        ' Numeric fields go through Val, so blank or non-numeric text becomes 0
                        ' and text such as "12abc" becomes 12 instead of raising an error.
                        sSQL = sSQL & ",J3021 = " & Val(JISYFDW2(8, i))
                        sSQL = sSQL & ",J3031 = " & Val(JISYFDW2(9, i))
                        ' Each code group writes the raw code with single quotes doubled so it
                        ' stays inside the SQL literal. It then writes the pieces at characters
                        ' 1–2, 3–4 and 5–6. Example: "010203" gives "01", "02" and "03", while
                        ' "0102" gives "01", "02" and "" because Mid returns only what remains. A
                        ' Nothing code field makes .Trim throw, which ends the run through the
                        ' Catch.
                        sSQL = sSQL & ",J300101 = '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                        ' The pieces are cut from the code as stored, while the name lookup uses
                        ' the trimmed code. A code that is blank after trimming gives three empty
                        ' pieces.
                        sSQL = sSQL & ",J300201 = '" & If(l事業評価票保健事業コード.Trim <> "", Mid(l事業評価票保健事業コード, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300301 = '" & If(l事業評価票保健事業コード.Trim <> "", Mid(l事業評価票保健事業コード, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300401 = '" & If(l事業評価票保健事業コード.Trim <> "", Mid(l事業評価票保健事業コード, 5, 2).Replace("'", "''"), "") & "'"
                        ' The name column is filled only when the code is not blank after
                        ' trimming; otherwise it gets an empty string and Refer is not called.
                        If town7.Trim <> "" And l事業評価票保健事業コード.Trim <> "" Then
                            ' Refer reads 中名称 from 附表事業名 where NENDO equals the ad7 text, 区分 is 2
                            ' and CD is the trimmed code with quotes doubled. The returned name
                            ' has its own quotes doubled before it goes into the literal.
                            sSQL = sSQL & ",J304001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票保健事業コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304001 = ''"
                        End If
                        sSQL = sSQL & ",J304101 = " & Val(JISYFDW2(11, i))
                        ' The middle numeric field of each group is divided by 10^5 before it is
                        ' written. Example: 1234567 becomes 12.34567 and 500 becomes 0.005. The
                        ' Double is turned into text by concatenation, so its written form follows
                        ' the current culture.
                        sSQL = sSQL & ",J304401 = " & (Val(JISYFDW2(12, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304501 = " & Val(JISYFDW2(13, i))
                        ' Second group: code in field 14, numbers in fields 15–17, columns ending
                        ' in 02. The pattern is the same as the first group.
                        sSQL = sSQL & ",J300102 = '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300202 = '" & If(l事業評価票保健事業区分.Trim <> "", Mid(l事業評価票保健事業区分, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300302 = '" & If(l事業評価票保健事業区分.Trim <> "", Mid(l事業評価票保健事業区分, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300402 = '" & If(l事業評価票保健事業区分.Trim <> "", Mid(l事業評価票保健事業区分, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業評価票保健事業区分.Trim <> "" Then
                            sSQL = sSQL & ",J304002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票保健事業区分.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304002 = ''"
                        End If
                        sSQL = sSQL & ",J304102 = " & Val(JISYFDW2(15, i))
                        sSQL = sSQL & ",J304402 = " & (Val(JISYFDW2(16, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304502 = " & Val(JISYFDW2(17, i))
                        ' Third group: code in field 18, numbers in fields 19–21, columns ending
                        ' in 03.
                        sSQL = sSQL & ",J300103 = '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300203 = '" & If(l事業評価票健康増進事業コード.Trim <> "", Mid(l事業評価票健康増進事業コード, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300303 = '" & If(l事業評価票健康増進事業コード.Trim <> "", Mid(l事業評価票健康増進事業コード, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300403 = '" & If(l事業評価票健康増進事業コード.Trim <> "", Mid(l事業評価票健康増進事業コード, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業評価票健康増進事業コード.Trim <> "" Then
                            sSQL = sSQL & ",J304003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票健康増進事業コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304003 = ''"
                        End If
                        sSQL = sSQL & ",J304103 = " & Val(JISYFDW2(19, i))
                        sSQL = sSQL & ",J304403 = " & (Val(JISYFDW2(20, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304503 = " & Val(JISYFDW2(21, i))
                        ' Fourth group: code in field 22, numbers in fields 23–25, columns ending
                        ' in 04.
                        sSQL = sSQL & ",J300104 = '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300204 = '" & If(l事業評価票中長期目標疾患.Trim <> "", Mid(l事業評価票中長期目標疾患, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300304 = '" & If(l事業評価票中長期目標疾患.Trim <> "", Mid(l事業評価票中長期目標疾患, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300404 = '" & If(l事業評価票中長期目標疾患.Trim <> "", Mid(l事業評価票中長期目標疾患, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業評価票中長期目標疾患.Trim <> "" Then
                            sSQL = sSQL & ",J304004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票中長期目標疾患.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304004 = ''"
                        End If
                        sSQL = sSQL & ",J304104 = " & Val(JISYFDW2(23, i))
                        sSQL = sSQL & ",J304404 = " & (Val(JISYFDW2(24, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304504 = " & Val(JISYFDW2(25, i))
                        ' Fifth group: code in field 26, numbers in fields 27–29, columns ending
                        ' in 05. Groups five to nine take their codes from the five variables
                        ' filled inside the ワーク有 branch.
                        sSQL = sSQL & ",J300105 = '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300205 = '" & If(l事業内容別ＤＡＴＡ計A.Trim <> "", Mid(l事業内容別ＤＡＴＡ計A, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300305 = '" & If(l事業内容別ＤＡＴＡ計A.Trim <> "", Mid(l事業内容別ＤＡＴＡ計A, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300405 = '" & If(l事業内容別ＤＡＴＡ計A.Trim <> "", Mid(l事業内容別ＤＡＴＡ計A, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業内容別ＤＡＴＡ計A.Trim <> "" Then
                            sSQL = sSQL & ",J304005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計A.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304005 = ''"
                        End If
                        sSQL = sSQL & ",J304105 = " & Val(JISYFDW2(27, i))
                        sSQL = sSQL & ",J304405 = " & (Val(JISYFDW2(28, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304505 = " & Val(JISYFDW2(29, i))
                        ' Sixth group: code in field 30, numbers in fields 31–33, columns ending
                        ' in 06.
                        sSQL = sSQL & ",J300106 = '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300206 = '" & If(l事業内容別ＤＡＴＡ計B.Trim <> "", Mid(l事業内容別ＤＡＴＡ計B, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300306 = '" & If(l事業内容別ＤＡＴＡ計B.Trim <> "", Mid(l事業内容別ＤＡＴＡ計B, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300406 = '" & If(l事業内容別ＤＡＴＡ計B.Trim <> "", Mid(l事業内容別ＤＡＴＡ計B, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業内容別ＤＡＴＡ計B.Trim <> "" Then
                            sSQL = sSQL & ",J304006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計B.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304006 = ''"
                        End If
                        sSQL = sSQL & ",J304106 = " & Val(JISYFDW2(31, i))
                        sSQL = sSQL & ",J304406 = " & (Val(JISYFDW2(32, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304506 = " & Val(JISYFDW2(33, i))
                        ' Seventh group: code in field 34, numbers in fields 35–37, columns ending
                        ' in 07.
                        sSQL = sSQL & ",J300107 = '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300207 = '" & If(l事業内容別ＤＡＴＡ計C.Trim <> "", Mid(l事業内容別ＤＡＴＡ計C, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300307 = '" & If(l事業内容別ＤＡＴＡ計C.Trim <> "", Mid(l事業内容別ＤＡＴＡ計C, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300407 = '" & If(l事業内容別ＤＡＴＡ計C.Trim <> "", Mid(l事業内容別ＤＡＴＡ計C, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業内容別ＤＡＴＡ計C.Trim <> "" Then
                            sSQL = sSQL & ",J304007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計C.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304007 = ''"
                        End If
                        sSQL = sSQL & ",J304107 = " & Val(JISYFDW2(35, i))
                        sSQL = sSQL & ",J304407 = " & (Val(JISYFDW2(36, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304507 = " & Val(JISYFDW2(37, i))
                        ' Eighth group: code in field 38, numbers in fields 39–41, columns ending
                        ' in 08.
                        sSQL = sSQL & ",J300108 = '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300208 = '" & If(l事業内容別ＤＡＴＡ計D.Trim <> "", Mid(l事業内容別ＤＡＴＡ計D, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300308 = '" & If(l事業内容別ＤＡＴＡ計D.Trim <> "", Mid(l事業内容別ＤＡＴＡ計D, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300408 = '" & If(l事業内容別ＤＡＴＡ計D.Trim <> "", Mid(l事業内容別ＤＡＴＡ計D, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業内容別ＤＡＴＡ計D.Trim <> "" Then
                            sSQL = sSQL & ",J304008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計D.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304008 = ''"
                        End If
                        sSQL = sSQL & ",J304108 = " & Val(JISYFDW2(39, i))
                        sSQL = sSQL & ",J304408 = " & (Val(JISYFDW2(40, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304508 = " & Val(JISYFDW2(41, i))
                        ' Ninth group: code in field 42, numbers in fields 43–45, columns ending
                        ' in 09. This is the last code group taken from the record itself.
                        sSQL = sSQL & ",J300109 = '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                        sSQL = sSQL & ",J300209 = '" & If(l事業内容別ＤＡＴＡ計E.Trim <> "", Mid(l事業内容別ＤＡＴＡ計E, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300309 = '" & If(l事業内容別ＤＡＴＡ計E.Trim <> "", Mid(l事業内容別ＤＡＴＡ計E, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J300409 = '" & If(l事業内容別ＤＡＴＡ計E.Trim <> "", Mid(l事業内容別ＤＡＴＡ計E, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l事業内容別ＤＡＴＡ計E.Trim <> "" Then
                            sSQL = sSQL & ",J304009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計E.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J304009 = ''"
                        End If
                        sSQL = sSQL & ",J304109 = " & Val(JISYFDW2(43, i))
                        sSQL = sSQL & ",J304409 = " & (Val(JISYFDW2(44, i)) / 10 ^ 5)
                        sSQL = sSQL & ",J304509 = " & Val(JISYFDW2(45, i))
                        ' Fields 47–50 are copied as plain numbers into J3201–J3215. Field 46 is
                        ' kept back and written further down into J3191.
                        sSQL = sSQL & ",J3201 = " & Val(JISYFDW2(47, i))
                        sSQL = sSQL & ",J3205 = " & Val(JISYFDW2(48, i))
                        sSQL = sSQL & ",J3211 = " & Val(JISYFDW2(49, i))
                        sSQL = sSQL & ",J3215 = " & Val(JISYFDW2(50, i))
                        ' The J4 columns repeat the J3 layout but take their values from ItmDat
                        ' instead of the record. Indexes 0 and 1 are the two leading numbers,
                        ' followed by nine code groups of four entries from index 2 to index 37.
                        sSQL = sSQL & ",J4021 = " & Val(ItmDat(0))
                        sSQL = sSQL & ",J4031 = " & Val(ItmDat(1))
                        ' ItmDat(2) is written here directly, while its pieces and name come from
                        ' l一覧事業内容. Both point to the same array entry, so they always agree.
                        sSQL = sSQL & ",J400101 = '" & Replace(ItmDat(2), "'", "''") & "'"
                        sSQL = sSQL & ",J400201 = '" & If(l一覧事業内容.Trim <> "", Mid(l一覧事業内容, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400301 = '" & If(l一覧事業内容.Trim <> "", Mid(l一覧事業内容, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400401 = '" & If(l一覧事業内容.Trim <> "", Mid(l一覧事業内容, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧事業内容.Trim <> "" Then
                            sSQL = sSQL & ",J404001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧事業内容.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404001 = ''"
                        End If
                        sSQL = sSQL & ",J404101 = " & Val(ItmDat(3))
                        ' The same 10^5 scaling is applied to the middle number of every J4 group.
                        ' Example: ItmDat(4) "250000" is written as 2.5.
                        sSQL = sSQL & ",J404401 = " & (Val(ItmDat(4)) / 10 ^ 5)
                        sSQL = sSQL & ",J404501 = " & Val(ItmDat(5))
                        sSQL = sSQL & ",J400102 = '" & Replace(ItmDat(6), "'", "''") & "'"
                        sSQL = sSQL & ",J400202 = '" & If(l一覧事業_サービス及びその内容.Trim <> "", Mid(l一覧事業_サービス及びその内容, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400302 = '" & If(l一覧事業_サービス及びその内容.Trim <> "", Mid(l一覧事業_サービス及びその内容, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400402 = '" & If(l一覧事業_サービス及びその内容.Trim <> "", Mid(l一覧事業_サービス及びその内容, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧事業_サービス及びその内容.Trim <> "" Then
                            sSQL = sSQL & ",J404002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧事業_サービス及びその内容.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404002 = ''"
                        End If
                        sSQL = sSQL & ",J404102 = " & Val(ItmDat(7))
                        sSQL = sSQL & ",J404402 = " & (Val(ItmDat(8)) / 10 ^ 5)
                        sSQL = sSQL & ",J404502 = " & Val(ItmDat(9))
                        sSQL = sSQL & ",J400103 = '" & Replace(ItmDat(10), "'", "''") & "'"
                        sSQL = sSQL & ",J400203 = '" & If(l一覧その他仕事始めの朝食.Trim <> "", Mid(l一覧その他仕事始めの朝食, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400303 = '" & If(l一覧その他仕事始めの朝食.Trim <> "", Mid(l一覧その他仕事始めの朝食, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400403 = '" & If(l一覧その他仕事始めの朝食.Trim <> "", Mid(l一覧その他仕事始めの朝食, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧その他仕事始めの朝食.Trim <> "" Then
                            sSQL = sSQL & ",J404003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他仕事始めの朝食.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404003 = ''"
                        End If
                        sSQL = sSQL & ",J404103 = " & Val(ItmDat(11))
                        sSQL = sSQL & ",J404403 = " & (Val(ItmDat(12)) / 10 ^ 5)
                        sSQL = sSQL & ",J404503 = " & Val(ItmDat(13))
                        sSQL = sSQL & ",J400104 = '" & Replace(ItmDat(14), "'", "''") & "'"
                        sSQL = sSQL & ",J400204 = '" & If(l一覧その他睡眠による休養.Trim <> "", Mid(l一覧その他睡眠による休養, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400304 = '" & If(l一覧その他睡眠による休養.Trim <> "", Mid(l一覧その他睡眠による休養, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400404 = '" & If(l一覧その他睡眠による休養.Trim <> "", Mid(l一覧その他睡眠による休養, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧その他睡眠による休養.Trim <> "" Then
                            sSQL = sSQL & ",J404004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他睡眠による休養.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404004 = ''"
                        End If
                        sSQL = sSQL & ",J404104 = " & Val(ItmDat(15))
                        sSQL = sSQL & ",J404404 = " & (Val(ItmDat(16)) / 10 ^ 5)
                        sSQL = sSQL & ",J404504 = " & Val(ItmDat(17))
                        sSQL = sSQL & ",J400105 = '" & Replace(ItmDat(18), "'", "''") & "'"
                        sSQL = sSQL & ",J400205 = '" & If(l一覧その他禁煙.Trim <> "", Mid(l一覧その他禁煙, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400305 = '" & If(l一覧その他禁煙.Trim <> "", Mid(l一覧その他禁煙, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400405 = '" & If(l一覧その他禁煙.Trim <> "", Mid(l一覧その他禁煙, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧その他禁煙.Trim <> "" Then
                            sSQL = sSQL & ",J404005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他禁煙.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404005 = ''"
                        End If
                        sSQL = sSQL & ",J404105 = " & Val(ItmDat(19))
                        sSQL = sSQL & ",J404405 = " & (Val(ItmDat(20)) / 10 ^ 5)
                        sSQL = sSQL & ",J404505 = " & Val(ItmDat(21))
                        sSQL = sSQL & ",J400106 = '" & Replace(ItmDat(22), "'", "''") & "'"
                        sSQL = sSQL & ",J400206 = '" & If(l一覧その他歯の健康.Trim <> "", Mid(l一覧その他歯の健康, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400306 = '" & If(l一覧その他歯の健康.Trim <> "", Mid(l一覧その他歯の健康, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400406 = '" & If(l一覧その他歯の健康.Trim <> "", Mid(l一覧その他歯の健康, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧その他歯の健康.Trim <> "" Then
                            sSQL = sSQL & ",J404006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他歯の健康.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404006 = ''"
                        End If
                        sSQL = sSQL & ",J404106 = " & Val(ItmDat(23))
                        sSQL = sSQL & ",J404406 = " & (Val(ItmDat(24)) / 10 ^ 5)
                        sSQL = sSQL & ",J404506 = " & Val(ItmDat(25))
                        sSQL = sSQL & ",J400107 = '" & Replace(ItmDat(26), "'", "''") & "'"
                        sSQL = sSQL & ",J400207 = '" & If(l一覧その他飲酒.Trim <> "", Mid(l一覧その他飲酒, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400307 = '" & If(l一覧その他飲酒.Trim <> "", Mid(l一覧その他飲酒, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400407 = '" & If(l一覧その他飲酒.Trim <> "", Mid(l一覧その他飲酒, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧その他飲酒.Trim <> "" Then
                            sSQL = sSQL & ",J404007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他飲酒.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404007 = ''"
                        End If
                        sSQL = sSQL & ",J404107 = " & Val(ItmDat(27))
                        sSQL = sSQL & ",J404407 = " & (Val(ItmDat(28)) / 10 ^ 5)
                        sSQL = sSQL & ",J404507 = " & Val(ItmDat(29))
                        sSQL = sSQL & ",J400108 = '" & Replace(ItmDat(30), "'", "''") & "'"
                        sSQL = sSQL & ",J400208 = '" & If(l一覧その他運動習慣.Trim <> "", Mid(l一覧その他運動習慣, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400308 = '" & If(l一覧その他運動習慣.Trim <> "", Mid(l一覧その他運動習慣, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400408 = '" & If(l一覧その他運動習慣.Trim <> "", Mid(l一覧その他運動習慣, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧その他運動習慣.Trim <> "" Then
                            sSQL = sSQL & ",J404008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他運動習慣.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404008 = ''"
                        End If
                        sSQL = sSQL & ",J404108 = " & Val(ItmDat(31))
                        sSQL = sSQL & ",J404408 = " & (Val(ItmDat(32)) / 10 ^ 5)
                        sSQL = sSQL & ",J404508 = " & Val(ItmDat(33))
                        sSQL = sSQL & ",J400109 = '" & Replace(ItmDat(34), "'", "''") & "'"
                        sSQL = sSQL & ",J400209 = '" & If(l一覧その他３食きちんと食べる.Trim <> "", Mid(l一覧その他３食きちんと食べる, 1, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400309 = '" & If(l一覧その他３食きちんと食べる.Trim <> "", Mid(l一覧その他３食きちんと食べる, 3, 2).Replace("'", "''"), "") & "'"
                        sSQL = sSQL & ",J400409 = '" & If(l一覧その他３食きちんと食べる.Trim <> "", Mid(l一覧その他３食きちんと食べる, 5, 2).Replace("'", "''"), "") & "'"
                        If town7.Trim <> "" And l一覧その他３食きちんと食べる.Trim <> "" Then
                            sSQL = sSQL & ",J404009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他３食きちんと食べる.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            sSQL = sSQL & ",J404009 = ''"
                        End If
                        sSQL = sSQL & ",J404109 = " & Val(ItmDat(35))
                        sSQL = sSQL & ",J404409 = " & (Val(ItmDat(36)) / 10 ^ 5)
                        sSQL = sSQL & ",J404509 = " & Val(ItmDat(37))
                        ' ItmDat indexes 39–42 go to J4201–J4215, matching how fields 47–50 fill
                        ' J3201–J3215. Index 38 is held back for J4191.
                        sSQL = sSQL & ",J4201 = " & Val(ItmDat(39))
                        sSQL = sSQL & ",J4205 = " & Val(ItmDat(40))
                        sSQL = sSQL & ",J4211 = " & Val(ItmDat(41))
                        sSQL = sSQL & ",J4215 = " & Val(ItmDat(42))
                        ' J1191 and J2191 come from other rows of the same form. ワーク参照2 returns
                        ' DATA63 of the REC=01 row and DATA39 of the REC=02 row for this record's
                        ' NENDO, TCD and HCD. Val turns blank or non-numeric results into 0.
                        sSQL = sSQL & ",J1191 = " & Val(ワーク参照2("JISYFDW2", "DATA63", "様式=Y06003 AND REC=01 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        sSQL = sSQL & ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06003 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        sSQL = sSQL & ",J3191 = " & Val(JISYFDW2(46, i))  '-合計被保険者数
                        sSQL = sSQL & ",J4191 = " & Val(ItmDat(38))
                        ' Indexes 43–45 fill J5191, J5211 and J5215. Together with the reads
                        ' above, this means ItmDat must have at least 46 entries.
                        sSQL = sSQL & ",J5191 = " & Val(ItmDat(43))
                        sSQL = sSQL & ",J5211 = " & Val(ItmDat(44))
                        sSQL = sSQL & ",J5215 = " & Val(ItmDat(45))
                        ' This load always sets SEL to 0, on the update path here and on the
                        ' insert path below.
                        sSQL = sSQL & ",SEL = 0"             '-■選択(0:入力不可,1:見込み可)
                        ' CDATE gets today's date as culture-formatted text. Because it is written
                        ' on every update as well as on insert, it holds the date of the latest
                        ' load, not the date the row was first made.
                        sSQL = sSQL & ",CDATE = '" & Date.Today & "'"       '-作成日付
                        sSQL = sSQL & " WHERE "
                        ' CHKKEY alone selects the row, so every row with this key gets the same
                        ' values.
                        sSQL = sSQL & "CHKKEY = '" & pCHKKEY & "'"

                        'sqlのupdate文を実行(JISY07002テーブル)
                        If CInt(dbj.ExecuteSql5(sSQL)) <= 0 Then
                            ' This point is reached when the UPDATE result, read as a number, is
                            ' zero or less, meaning no row with this CHKKEY was changed. The SQL
                            ' text is rebuilt from an empty string to insert a new row with the
                            ' values the UPDATE used.
                            sSQL = ""
                            sSQL = sSQL & "Insert Into JISY07002"
                            sSQL = sSQL & "  ("
                            ' The column list here and the Values list below must keep the same
                            ' order and length. Adding a column means changing the UPDATE, this
                            ' list and the Values list together.
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",CHKKEY"
                            sSQL = sSQL & ",J3021"
                            sSQL = sSQL & ",J3031"
                            ' Columns follow the UPDATE order. Each code group lists the raw code,
                            ' the three pieces, the looked-up name and then its three numbers.
                            sSQL = sSQL & ",J300101"
                            sSQL = sSQL & ",J300201"
                            sSQL = sSQL & ",J300301"
                            sSQL = sSQL & ",J300401"
                            sSQL = sSQL & ",J304001"
                            sSQL = sSQL & ",J304101"
                            sSQL = sSQL & ",J304401"
                            sSQL = sSQL & ",J304501"
                            sSQL = sSQL & ",J300102"
                            sSQL = sSQL & ",J300202"
                            sSQL = sSQL & ",J300302"
                            sSQL = sSQL & ",J300402"
                            sSQL = sSQL & ",J304002"
                            sSQL = sSQL & ",J304102"
                            sSQL = sSQL & ",J304402"
                            sSQL = sSQL & ",J304502"
                            sSQL = sSQL & ",J300103"
                            sSQL = sSQL & ",J300203"
                            sSQL = sSQL & ",J300303"
                            sSQL = sSQL & ",J300403"
                            sSQL = sSQL & ",J304003"
                            sSQL = sSQL & ",J304103"
                            sSQL = sSQL & ",J304403"
                            sSQL = sSQL & ",J304503"
                            sSQL = sSQL & ",J300104"
                            sSQL = sSQL & ",J300204"
                            sSQL = sSQL & ",J300304"
                            sSQL = sSQL & ",J300404"
                            sSQL = sSQL & ",J304004"
                            sSQL = sSQL & ",J304104"
                            sSQL = sSQL & ",J304404"
                            sSQL = sSQL & ",J304504"
                            sSQL = sSQL & ",J300105"
                            sSQL = sSQL & ",J300205"
                            sSQL = sSQL & ",J300305"
                            sSQL = sSQL & ",J300405"
                            sSQL = sSQL & ",J304005"
                            sSQL = sSQL & ",J304105"
                            sSQL = sSQL & ",J304405"
                            sSQL = sSQL & ",J304505"
                            sSQL = sSQL & ",J300106"
                            sSQL = sSQL & ",J300206"
                            sSQL = sSQL & ",J300306"
                            sSQL = sSQL & ",J300406"
                            sSQL = sSQL & ",J304006"
                            sSQL = sSQL & ",J304106"
                            sSQL = sSQL & ",J304406"
                            sSQL = sSQL & ",J304506"
                            sSQL = sSQL & ",J300107"
                            sSQL = sSQL & ",J300207"
                            sSQL = sSQL & ",J300307"
                            sSQL = sSQL & ",J300407"
                            sSQL = sSQL & ",J304007"
                            sSQL = sSQL & ",J304107"
                            sSQL = sSQL & ",J304407"
                            sSQL = sSQL & ",J304507"
                            sSQL = sSQL & ",J300108"
                            sSQL = sSQL & ",J300208"
                            sSQL = sSQL & ",J300308"
                            sSQL = sSQL & ",J300408"
                            sSQL = sSQL & ",J304008"
                            sSQL = sSQL & ",J304108"
                            sSQL = sSQL & ",J304408"
                            sSQL = sSQL & ",J304508"
                            sSQL = sSQL & ",J300109"
                            sSQL = sSQL & ",J300209"
                            sSQL = sSQL & ",J300309"
                            sSQL = sSQL & ",J300409"
                            sSQL = sSQL & ",J304009"
                            sSQL = sSQL & ",J304109"
                            sSQL = sSQL & ",J304409"
                            sSQL = sSQL & ",J304509"
                            ' J3201–J3215 come directly after the ninth J3 group. J3191 is placed
                            ' much later, with the other columns ending in 191, so its value must
                            ' be added at that same later position.
                            sSQL = sSQL & ",J3201"
                            sSQL = sSQL & ",J3205"
                            sSQL = sSQL & ",J3211"
                            sSQL = sSQL & ",J3215"
                            ' The ItmDat columns start here with J4021 and J4031, followed by the
                            ' nine J4 code groups in the same order the UPDATE used.
                            sSQL = sSQL & ",J4021"
                            sSQL = sSQL & ",J4031"
                            sSQL = sSQL & ",J400101"
                            sSQL = sSQL & ",J400201"
                            sSQL = sSQL & ",J400301"
                            sSQL = sSQL & ",J400401"
                            sSQL = sSQL & ",J404001"
                            sSQL = sSQL & ",J404101"
                            sSQL = sSQL & ",J404401"
                            sSQL = sSQL & ",J404501"
                            sSQL = sSQL & ",J400102"
                            sSQL = sSQL & ",J400202"
                            sSQL = sSQL & ",J400302"
                            sSQL = sSQL & ",J400402"
                            sSQL = sSQL & ",J404002"
                            sSQL = sSQL & ",J404102"
                            sSQL = sSQL & ",J404402"
                            sSQL = sSQL & ",J404502"
                            sSQL = sSQL & ",J400103"
                            sSQL = sSQL & ",J400203"
                            sSQL = sSQL & ",J400303"
                            sSQL = sSQL & ",J400403"
                            sSQL = sSQL & ",J404003"
                            sSQL = sSQL & ",J404103"
                            sSQL = sSQL & ",J404403"
                            sSQL = sSQL & ",J404503"
                            sSQL = sSQL & ",J400104"
                            sSQL = sSQL & ",J400204"
                            sSQL = sSQL & ",J400304"
                            sSQL = sSQL & ",J400404"
                            sSQL = sSQL & ",J404004"
                            sSQL = sSQL & ",J404104"
                            sSQL = sSQL & ",J404404"
                            sSQL = sSQL & ",J404504"
                            sSQL = sSQL & ",J400105"
                            sSQL = sSQL & ",J400205"
                            sSQL = sSQL & ",J400305"
                            sSQL = sSQL & ",J400405"
                            sSQL = sSQL & ",J404005"
                            sSQL = sSQL & ",J404105"
                            sSQL = sSQL & ",J404405"
                            sSQL = sSQL & ",J404505"
                            sSQL = sSQL & ",J400106"
                            sSQL = sSQL & ",J400206"
                            sSQL = sSQL & ",J400306"
                            sSQL = sSQL & ",J400406"
                            sSQL = sSQL & ",J404006"
                            sSQL = sSQL & ",J404106"
                            sSQL = sSQL & ",J404406"
                            sSQL = sSQL & ",J404506"
                            sSQL = sSQL & ",J400107"
                            sSQL = sSQL & ",J400207"
                            sSQL = sSQL & ",J400307"
                            sSQL = sSQL & ",J400407"
                            sSQL = sSQL & ",J404007"
                            sSQL = sSQL & ",J404107"
                            sSQL = sSQL & ",J404407"
                            sSQL = sSQL & ",J404507"
                            sSQL = sSQL & ",J400108"
                            sSQL = sSQL & ",J400208"
                            sSQL = sSQL & ",J400308"
                            sSQL = sSQL & ",J400408"
                            sSQL = sSQL & ",J404008"
                            sSQL = sSQL & ",J404108"
                            sSQL = sSQL & ",J404408"
                            sSQL = sSQL & ",J404508"
                            sSQL = sSQL & ",J400109"
                            sSQL = sSQL & ",J400209"
                            sSQL = sSQL & ",J400309"
                            sSQL = sSQL & ",J400409"
                            sSQL = sSQL & ",J404009"
                            sSQL = sSQL & ",J404109"
                            sSQL = sSQL & ",J404409"
                            sSQL = sSQL & ",J404509"
                            ' J4201–J4215 end the J4 block. The columns ending in 191 and the J5
                            ' columns follow, and SEL and CDATE come last.
                            sSQL = sSQL & ",J4201"
                            sSQL = sSQL & ",J4205"
                            sSQL = sSQL & ",J4211"
                            sSQL = sSQL & ",J4215"
                            sSQL = sSQL & ",J1191"
                            sSQL = sSQL & ",J2191"
                            sSQL = sSQL & ",J3191"
                            sSQL = sSQL & ",J4191"
                            sSQL = sSQL & ",J5191"
                            sSQL = sSQL & ",J5211"
                            sSQL = sSQL & ",J5215"
                            sSQL = sSQL & ",SEL"                '-■選択(0:入力不可,1:見込み可)
                            sSQL = sSQL & ",CDATE"              '-作成日付
                            ' Values start here and are added in the column order above. ad7 is
                            ' written as a quoted literal and TUKI as null.
                            sSQL = sSQL & ") Values  ("
                            sSQL = sSQL & " '" & ad7 & "'"
                            sSQL = sSQL & ", " & "null"
                            ' The prefecture code and the padded insurer code are unquoted here as
                            ' well, the same as in the UPDATE.
                            sSQL = sSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sSQL = sSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sSQL = sSQL & "," & CInt(2)
                            ' This is the same key the UPDATE searched for, so a later run for
                            ' this record finds this row and updates it instead of inserting
                            ' again.
                            sSQL = sSQL & ",'" & pCHKKEY & "'"
                            sSQL = sSQL & "," & Val(JISYFDW2(8, i))
                            sSQL = sSQL & "," & Val(JISYFDW2(9, i))

                            ' First code group for the insert. Its expressions are the same as the
                            ' UPDATE's, so a change to one must be made to the other.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票保健事業コード.Trim <> "", Mid(l事業評価票保健事業コード, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票保健事業コード.Trim <> "", Mid(l事業評価票保健事業コード, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票保健事業コード.Trim <> "", Mid(l事業評価票保健事業コード, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業評価票保健事業コード.Trim <> "" Then
                                ' Refer is called again here because the UPDATE text was thrown
                                ' away. Its table, column and filter must stay the same as for
                                ' J304001 so the two paths write the same name.
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票保健事業コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(11, i))
                            ' Same 10^5 scaling as J304401, so the inserted and updated rows hold
                            ' the same value.
                            sSQL = sSQL & "," & (Val(JISYFDW2(12, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(13, i))

                            ' Second group from fields 14–17, for the columns ending in 02.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票保健事業区分.Trim <> "", Mid(l事業評価票保健事業区分, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票保健事業区分.Trim <> "", Mid(l事業評価票保健事業区分, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票保健事業区分.Trim <> "", Mid(l事業評価票保健事業区分, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業評価票保健事業区分.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票保健事業区分.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(15, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(16, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(17, i))

                            ' Third group from fields 18–21, for the columns ending in 03.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票健康増進事業コード.Trim <> "", Mid(l事業評価票健康増進事業コード, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票健康増進事業コード.Trim <> "", Mid(l事業評価票健康増進事業コード, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票健康増進事業コード.Trim <> "", Mid(l事業評価票健康増進事業コード, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業評価票健康増進事業コード.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票健康増進事業コード.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(19, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(20, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(21, i))

                            ' Fourth group from fields 22–25, for the columns ending in 04.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票中長期目標疾患.Trim <> "", Mid(l事業評価票中長期目標疾患, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票中長期目標疾患.Trim <> "", Mid(l事業評価票中長期目標疾患, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業評価票中長期目標疾患.Trim <> "", Mid(l事業評価票中長期目標疾患, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業評価票中長期目標疾患.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業評価票中長期目標疾患.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(23, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(24, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(25, i))

                            ' Fifth group from fields 26–29, for the columns ending in 05.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計A.Trim <> "", Mid(l事業内容別ＤＡＴＡ計A, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計A.Trim <> "", Mid(l事業内容別ＤＡＴＡ計A, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計A.Trim <> "", Mid(l事業内容別ＤＡＴＡ計A, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業内容別ＤＡＴＡ計A.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計A.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(27, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(28, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(29, i))

                            ' Sixth group from fields 30–33, for the columns ending in 06.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計B.Trim <> "", Mid(l事業内容別ＤＡＴＡ計B, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計B.Trim <> "", Mid(l事業内容別ＤＡＴＡ計B, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計B.Trim <> "", Mid(l事業内容別ＤＡＴＡ計B, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業内容別ＤＡＴＡ計B.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計B.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(31, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(32, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(33, i))

                            ' Seventh group from fields 34–37, for the columns ending in 07.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計C.Trim <> "", Mid(l事業内容別ＤＡＴＡ計C, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計C.Trim <> "", Mid(l事業内容別ＤＡＴＡ計C, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計C.Trim <> "", Mid(l事業内容別ＤＡＴＡ計C, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業内容別ＤＡＴＡ計C.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計C.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(35, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(36, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(37, i))

                            ' Eighth group from fields 38–41, for the columns ending in 08.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計D.Trim <> "", Mid(l事業内容別ＤＡＴＡ計D, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計D.Trim <> "", Mid(l事業内容別ＤＡＴＡ計D, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計D.Trim <> "", Mid(l事業内容別ＤＡＴＡ計D, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業内容別ＤＡＴＡ計D.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計D.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(39, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(40, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(41, i))

                            ' Ninth group from fields 42–45, for the columns ending in 09.
                            sSQL = sSQL & ", '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計E.Trim <> "", Mid(l事業内容別ＤＡＴＡ計E, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計E.Trim <> "", Mid(l事業内容別ＤＡＴＡ計E, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l事業内容別ＤＡＴＡ計E.Trim <> "", Mid(l事業内容別ＤＡＴＡ計E, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l事業内容別ＤＡＴＡ計E.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l事業内容別ＤＡＴＡ計E.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(JISYFDW2(43, i))
                            sSQL = sSQL & "," & (Val(JISYFDW2(44, i)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(JISYFDW2(45, i))

                            ' Fields 47–50 in the order J3201, J3205, J3211, J3215.
                            sSQL = sSQL & "," & Val(JISYFDW2(47, i))
                            sSQL = sSQL & "," & Val(JISYFDW2(48, i))
                            sSQL = sSQL & "," & Val(JISYFDW2(49, i))
                            sSQL = sSQL & "," & Val(JISYFDW2(50, i))

                            ' ItmDat values start here: indexes 0 and 1 for J4021 and J4031.
                            sSQL = sSQL & "," & Val(ItmDat(0))
                            sSQL = sSQL & "," & Val(ItmDat(1))

                            ' Nine code groups from ItmDat, four entries each from index 2 to
                            ' index 37, filling J400101 through J404509 in column order.
                            sSQL = sSQL & ", '" & Replace(ItmDat(2), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧事業内容.Trim <> "", Mid(l一覧事業内容, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧事業内容.Trim <> "", Mid(l一覧事業内容, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧事業内容.Trim <> "", Mid(l一覧事業内容, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧事業内容.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧事業内容.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(3))
                            sSQL = sSQL & "," & (Val(ItmDat(4)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(5))

                            sSQL = sSQL & ", '" & Replace(ItmDat(6), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧事業_サービス及びその内容.Trim <> "", Mid(l一覧事業_サービス及びその内容, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧事業_サービス及びその内容.Trim <> "", Mid(l一覧事業_サービス及びその内容, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧事業_サービス及びその内容.Trim <> "", Mid(l一覧事業_サービス及びその内容, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧事業_サービス及びその内容.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧事業_サービス及びその内容.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(7))
                            sSQL = sSQL & "," & (Val(ItmDat(8)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(9))

                            sSQL = sSQL & ", '" & Replace(ItmDat(10), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他仕事始めの朝食.Trim <> "", Mid(l一覧その他仕事始めの朝食, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他仕事始めの朝食.Trim <> "", Mid(l一覧その他仕事始めの朝食, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他仕事始めの朝食.Trim <> "", Mid(l一覧その他仕事始めの朝食, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧その他仕事始めの朝食.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他仕事始めの朝食.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(11))
                            sSQL = sSQL & "," & (Val(ItmDat(12)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(13))

                            sSQL = sSQL & ", '" & Replace(ItmDat(14), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他睡眠による休養.Trim <> "", Mid(l一覧その他睡眠による休養, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他睡眠による休養.Trim <> "", Mid(l一覧その他睡眠による休養, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他睡眠による休養.Trim <> "", Mid(l一覧その他睡眠による休養, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧その他睡眠による休養.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他睡眠による休養.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(15))
                            sSQL = sSQL & "," & (Val(ItmDat(16)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(17))

                            sSQL = sSQL & ", '" & Replace(ItmDat(18), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他禁煙.Trim <> "", Mid(l一覧その他禁煙, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他禁煙.Trim <> "", Mid(l一覧その他禁煙, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他禁煙.Trim <> "", Mid(l一覧その他禁煙, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧その他禁煙.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他禁煙.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(19))
                            sSQL = sSQL & "," & (Val(ItmDat(20)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(21))

                            sSQL = sSQL & ", '" & Replace(ItmDat(22), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他歯の健康.Trim <> "", Mid(l一覧その他歯の健康, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他歯の健康.Trim <> "", Mid(l一覧その他歯の健康, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他歯の健康.Trim <> "", Mid(l一覧その他歯の健康, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧その他歯の健康.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他歯の健康.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(23))
                            sSQL = sSQL & "," & (Val(ItmDat(24)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(25))

                            sSQL = sSQL & ", '" & Replace(ItmDat(26), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他飲酒.Trim <> "", Mid(l一覧その他飲酒, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他飲酒.Trim <> "", Mid(l一覧その他飲酒, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他飲酒.Trim <> "", Mid(l一覧その他飲酒, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧その他飲酒.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他飲酒.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(27))
                            sSQL = sSQL & "," & (Val(ItmDat(28)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(29))

                            sSQL = sSQL & ", '" & Replace(ItmDat(30), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他運動習慣.Trim <> "", Mid(l一覧その他運動習慣, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他運動習慣.Trim <> "", Mid(l一覧その他運動習慣, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他運動習慣.Trim <> "", Mid(l一覧その他運動習慣, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧その他運動習慣.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他運動習慣.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(31))
                            sSQL = sSQL & "," & (Val(ItmDat(32)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(33))

                            sSQL = sSQL & ", '" & Replace(ItmDat(34), "'", "''") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他３食きちんと食べる.Trim <> "", Mid(l一覧その他３食きちんと食べる, 1, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他３食きちんと食べる.Trim <> "", Mid(l一覧その他３食きちんと食べる, 3, 2).Replace("'", "''"), "") & "'"
                            sSQL = sSQL & ",'" & If(l一覧その他３食きちんと食べる.Trim <> "", Mid(l一覧その他３食きちんと食べる, 5, 2).Replace("'", "''"), "") & "'"
                            If town7.Trim <> "" And l一覧その他３食きちんと食べる.Trim <> "" Then
                                sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & ad7 & "' AND 区分=2 AND CD='" & l一覧その他３食きちんと食べる.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                sSQL = sSQL & ",''"
                            End If
                            sSQL = sSQL & "," & Val(ItmDat(35))
                            sSQL = sSQL & "," & (Val(ItmDat(36)) / 10 ^ 5)
                            sSQL = sSQL & "," & Val(ItmDat(37))

                            ' Indexes 39–42 for J4201–J4215. Index 38 is skipped here because its
                            ' column sits after J3191.
                            sSQL = sSQL & "," & Val(ItmDat(39))
                            sSQL = sSQL & "," & Val(ItmDat(40))
                            sSQL = sSQL & "," & Val(ItmDat(41))
                            sSQL = sSQL & "," & Val(ItmDat(42))
                            ' ワーク参照2 is called again with the same arguments the UPDATE used, so
                            ' the inserted J1191 and J2191 match what an update would have
                            ' written.
                            sSQL = sSQL & "," & Val(ワーク参照2("JISYFDW2", "DATA63", "様式=Y06003 AND REC=01 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                            sSQL = sSQL & "," & Val(ワーク参照2("JISYFDW2", "DATA39", "様式=Y06003 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))

                            ' Field 46 fills J3191. Its place between J2191 and J4191 follows the
                            ' column list, not the field order.
                            sSQL = sSQL & "," & Val(JISYFDW2(46, i))
                            sSQL = sSQL & "," & Val(ItmDat(38))
                            ' ItmDat indexes 43–45 for J5191, J5211 and J5215.
                            sSQL = sSQL & "," & Val(ItmDat(43))
                            sSQL = sSQL & "," & Val(ItmDat(44))
                            sSQL = sSQL & "," & Val(ItmDat(45))

                            ' New rows also start with SEL 0, the same as updated rows.
                            sSQL = sSQL & "," & "0"                             '-選択セット
                            ' The creation date text, formatted the same way as in the UPDATE.
                            sSQL = sSQL & ", '" & Date.Today & "'"     '-CDATE
                            ' The INSERT's return value is not examined. A database error that
                            ' raises an exception is rethrown through the Catch; any other outcome
                            ' lets the loop go on to the next record.
                            sSQL = sSQL & ")"
                            'sqlのinsert文を実行(JISY07002テーブル)
                            dbj.ExecuteSql5(sSQL)
                        End If
                        '# T13[end]

                    End If
                End If

            Next
        Catch ex As Exception
            ' Every failure, from a bad index to a database error, is rethrown with the method
            ' name in front of the message and the original exception kept as the inner exception.
            ' This method issues no rollback, so rows written for earlier records are not undone
            ' by it.
            Throw New Exception("DJIY0600312 " & ex.Message, ex)
        End Try
        ' Reached only when the loop stops at a blank record or at the end of the array without an
        ' exception.
        DJIY0600312 = True

    End Function


End Class
