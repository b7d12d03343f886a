' Copies yearly Y07043F form totals from the JISYFDW2 work array into table JISY08F42C, one row
' per CHKKEY built from year, prefecture and insurer. DJIY07043F13 walks the array's columns and
' keeps those of form Y07043F with record type 01 whose year falls in the given range. For each,
' it pulls the matching record types 02, 04, 06 and 08 through ワーク参照1 and issues an UPDATE keyed
' on CHKKEY. If that UPDATE reports no row, the same values are inserted instead. JISYFDW2 must be
' filled before the call; when it is Nothing the function returns False at once.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once the scan ends normally. Any exception inside the loop is rethrown, so
    ''' columns already written stay written and the caller gets an exception rather than False.
    ''' </summary>
    Public Function DJIY07043F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY07043F13 = False

        Try
            Dim R As Integer
            Dim wNendo As String
            Dim wDate As String
            Dim wTcd As String
            Dim wHcd As String
            Dim strSQL As String
            Dim wCHKKEY As String
            Dim DATA02() As String
            Dim DATA04() As String
            Dim DATA06() As String
            Dim DATA08() As String

            If JISYFDW2 Is Nothing Then
                DJIY07043F13 = False
                Exit Function
            End If

            strSQL = ""
            ' Each column R of JISYFDW2 is one record, and the first index selects the field: 0
            ' year, 1 TCD used in the lookups, 2 insurer code, 3 record type, 7 form id, 78 the
            ' J0151 source. The first column whose year field is Nothing or empty ends the scan,
            ' so columns after a gap are never read.
            For R = 0 To JISYFDW2.GetLength(1) - 1
                If (JISYFDW2(0, R) Is Nothing) Then Exit For
                If JISYFDW2(0, R) = "" Then Exit For
                ' The year field holds an offset from 2000: "18" gives 2018 and wNendo "20180101".
                ' A non-numeric field gives Val 0, which means year 2000.
                wNendo = (Val(JISYFDW2(0, R)) + 2000).ToString("0000") + "0101"
                ' wDate is a String, so with Option Strict Off the parsed DateTime is turned back
                ' into text in the current culture's date format. That text is what goes into
                ' NENDO and what is compared with the range bounds.
                wDate = DateTime.Parse(wNendo.Substring(0, 4) + "/" + wNendo.Substring(4, 2) + "/" + wNendo.Substring(6, 2))

                ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be written
                ' in the same format that wDate takes on this machine for the bounds to order
                ' correctly.
                If (JISYFDW2(7, R) = "Y07043F" And JISYFDW2(3, R) = "01") And (wDate >= g開始年度 And wDate <= g終了年度) Then
                    ' 登録・更新処理
                    wTcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '国保連から提供される
                    ' The DIV part of the key is always 00, which matches the DIV value written
                    ' below.
                    wHcd = "00"
                    ' This key matches rows on UPDATE and is stored on INSERT. Example: year 2018,
                    ' prefecture "13", HCD "123" gives "20180000001312300". The insurer code goes
                    ' into the key as three digits, so "5" and "005" give the same key.
                    wCHKKEY = DateTime.Parse(wDate).ToString("yyyy") & "000000" & wTcd & Val(JISYFDW2(2, R)).ToString("000") & Integer.Parse(wHcd).ToString("00")

                    ' Only insurer codes accepted by ワーク有 against 保険者マスタ with SEL=1 are written.
                    ' Other columns are passed over without error.
                    If ワーク有(JISYFDW2(2, R), "保険者マスタ", "HCD", "SEL=1") Then

                        ' The four lookups fetch record types 02, 04, 06 and 08 that share this
                        ' column's NENDO, TCD and HCD. Each result is indexed below up to position
                        ' 27 or 24, so a Nothing or shorter array throws and ends the whole run
                        ' through the Catch.
                        DATA02 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043F AND REC=02 AND NENDO=" & JISYFDW2(0, R) & " AND TCD=" & JISYFDW2(1, R) & " AND HCD=" & JISYFDW2(2, R), R + 1)
                        DATA04 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043F AND REC=04 AND NENDO=" & JISYFDW2(0, R) & " AND TCD=" & JISYFDW2(1, R) & " AND HCD=" & JISYFDW2(2, R), R + 1)
                        DATA06 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043F AND REC=06 AND NENDO=" & JISYFDW2(0, R) & " AND TCD=" & JISYFDW2(1, R) & " AND HCD=" & JISYFDW2(2, R), R + 1)
                        DATA08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07043F AND REC=08 AND NENDO=" & JISYFDW2(0, R) & " AND TCD=" & JISYFDW2(1, R) & " AND HCD=" & JISYFDW2(2, R), R + 1)

                        ' The UPDATE is tried first so that a rerun over the same year and insurer
                        ' overwrites the earlier row instead of adding a second one.
                        strSQL = ""
                        strSQL = strSQL & "UPDATE JISY08F42C"
                        strSQL = strSQL & "   SET "
                        strSQL = strSQL & "NENDO = '" & wDate & "'"
                        strSQL = strSQL & ",TUKI = null"
                        ' TCD comes from the parameter, not from field 1 of the column. Every row
                        ' written carries the caller's prefecture number, even though the lookups
                        ' above filter on field 1.
                        strSQL = strSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is written as an unquoted three-digit literal, so insurer "5"
                        ' becomes 005.
                        strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, R)).ToString("000")
                        strSQL = strSQL & ",DIV = 00"
                        ' Single quotes are doubled so the key stays one SQL string literal.
                        strSQL = strSQL & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' Field 78 is divided by 100000000, so 250000000 is stored as 2.5. The
                        ' Double result becomes text using the current culture's number format.
                        strSQL = strSQL & ",J0151 = " & Val(JISYFDW2(78, R)) / 100000000
                        ' Val turns an empty or non-numeric field into 0, so blank cells are
                        ' stored as zero rather than null.
                        strSQL = strSQL & ",J1501 = " & Val(DATA02(20))
                        strSQL = strSQL & ",J1502 = " & Val(DATA02(21))
                        strSQL = strSQL & ",J1503 = " & Val(DATA02(22))
                        strSQL = strSQL & ",J1504 = " & Val(DATA02(23))
                        strSQL = strSQL & ",J1505 = " & Val(DATA02(24))
                        strSQL = strSQL & ",J1506 = " & Val(DATA02(25))

                        ' J1507 is not set. DATA02 positions 20 to 25 feed J1501 to J1506, and
                        ' positions 26 and 27 feed J1508 and J1509. DATA04 follows the same
                        ' layout.
                        strSQL = strSQL & ",J1508 = " & Val(DATA02(26))
                        strSQL = strSQL & ",J1509 = " & Val(DATA02(27))

                        strSQL = strSQL & ",J2501 = " & Val(DATA04(20))
                        strSQL = strSQL & ",J2502 = " & Val(DATA04(21))
                        strSQL = strSQL & ",J2503 = " & Val(DATA04(22))
                        strSQL = strSQL & ",J2504 = " & Val(DATA04(23))
                        strSQL = strSQL & ",J2505 = " & Val(DATA04(24))
                        strSQL = strSQL & ",J2506 = " & Val(DATA04(25))

                        strSQL = strSQL & ",J2508 = " & Val(DATA04(26))
                        strSQL = strSQL & ",J2509 = " & Val(DATA04(27))

                        ' Record types 06 and 08 start two positions earlier. Positions 18 to 22
                        ' feed the x501 to x505 columns, and 23 and 24 feed x508 and x509.
                        strSQL = strSQL & ",J3501 = " & Val(DATA06(18))
                        strSQL = strSQL & ",J3502 = " & Val(DATA06(19))
                        strSQL = strSQL & ",J3503 = " & Val(DATA06(20))
                        strSQL = strSQL & ",J3504 = " & Val(DATA06(21))
                        strSQL = strSQL & ",J3505 = " & Val(DATA06(22))

                        strSQL = strSQL & ",J3508 = " & Val(DATA06(23))
                        strSQL = strSQL & ",J3509 = " & Val(DATA06(24))

                        strSQL = strSQL & ",J4501 = " & Val(DATA08(18))
                        strSQL = strSQL & ",J4502 = " & Val(DATA08(19))
                        strSQL = strSQL & ",J4503 = " & Val(DATA08(20))
                        strSQL = strSQL & ",J4504 = " & Val(DATA08(21))
                        strSQL = strSQL & ",J4505 = " & Val(DATA08(22))

                        strSQL = strSQL & ",J4508 = " & Val(DATA08(23))
                        strSQL = strSQL & ",J4509 = " & Val(DATA08(24))

                        ' Each UPDATE or INSERT sets SEL to 0 and CDATE to today's date, written
                        ' as culture-formatted text.
                        strSQL = strSQL & ",SEL = 0"
                        strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                        strSQL = strSQL & " WHERE "
                        strSQL = strSQL & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                        ' When ExecuteSql5's result converted to Integer is zero or less, the row
                        ' is inserted instead of updated.
                        If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then

                            strSQL = ""
                            strSQL = strSQL & "Insert Into JISY08F42C"
                            strSQL = strSQL & "  ("
                            ' The column list and the value list below are matched by position.
                            ' Adding or moving a field means editing both lists in the same order.
                            strSQL = strSQL & "NENDO"        '年度
                            strSQL = strSQL & ",TUKI"        '月
                            strSQL = strSQL & ",TCD"         '都道府県番号
                            strSQL = strSQL & ",HCD"         '保険者番号
                            strSQL = strSQL & ",DIV"         '項目番号
                            strSQL = strSQL & ",CHKKEY"      'ワーク内チェックキー
                            strSQL = strSQL & ",J0151"       '当該年度市町村合計人口数
                            strSQL = strSQL & ",J1501"       '65歳以上（第１号被保険者）（人）要介護２
                            strSQL = strSQL & ",J1502"       '65歳以上（第１号被保険者）（人）要支援１
                            strSQL = strSQL & ",J1503"       '65歳以上（第１号被保険者）（人）要支援２
                            strSQL = strSQL & ",J1504"       '65歳以上40歳以上65歳未満（第２号被保険者）（人）要介護２
                            strSQL = strSQL & ",J1505"       '65歳以上40歳以上65歳未満（第２号被保険者）（人）要支援１
                            strSQL = strSQL & ",J1506"       '65歳以上40歳以上65歳未満（第２号被保険者）（人）要支援２
                            strSQL = strSQL & ",J1508"       '65歳未満（第２号被保険者）（人）要介護２
                            strSQL = strSQL & ",J1509"       '65歳未満（第２号被保険者）（人）要支援１
                            strSQL = strSQL & ",J2501"       '要支援１（人）（現物給付）（再掲）１．介護予防通所介護（利用者数）
                            strSQL = strSQL & ",J2502"       '要支援１（人）（現物給付）（再掲）２．介護予防通所リハビリテーション（利用者数）
                            strSQL = strSQL & ",J2503"       '要支援２（人）（現物給付）（再掲）１．介護予防通所介護（利用者数）
                            strSQL = strSQL & ",J2504"       '要支援２（人）（現物給付）（再掲）２．介護予防通所リハビリテーション（利用者数）
                            strSQL = strSQL & ",J2505"       '要支援（人）（現物給付）（再掲）１．介護予防通所介護（利用者数）
                            strSQL = strSQL & ",J2506"       '要支援（人）（現物給付）（再掲）２．介護予防通所リハビリテーション（利用者数）
                            strSQL = strSQL & ",J2508"       '要支援２（人）（現物給付）（再掲）３．介護予防特定施設入居者生活介護（利用者数）
                            strSQL = strSQL & ",J2509"       '要支援（人）（現物給付）（再掲）３．介護予防特定施設入居者生活介護（利用者数）
                            strSQL = strSQL & ",J3501"       '通所介護（回）
                            strSQL = strSQL & ",J3502"       '通所リハビリテーション（回）（再掲）通所介護相当
                            strSQL = strSQL & ",J3503"       '通所リハビリテーション（回）（再掲）通所リハビリテーション相当
                            strSQL = strSQL & ",J3504"       '訪問介護（回）（再掲）訪問介護相当
                            strSQL = strSQL & ",J3505"       '訪問介護（回）（再掲）訪問入浴介護相当
                            strSQL = strSQL & ",J3508"       '訪問通所サービス（通所介護）（回）
                            strSQL = strSQL & ",J3509"       '訪問通所サービス（介護専用型通所サービス）（回）
                            strSQL = strSQL & ",J4501"       '介護老人福祉施設：単身・その他の世帯（回）
                            strSQL = strSQL & ",J4502"       '介護老人福祉施設：夫婦世帯（回）
                            strSQL = strSQL & ",J4503"       '介護老人保健施設：単身・その他の世帯（回）
                            strSQL = strSQL & ",J4504"       '介護老人保健施設：夫婦世帯（回）
                            strSQL = strSQL & ",J4505"       '介護療養型医療施設（回）
                            strSQL = strSQL & ",J4508"       '認知症対応型共同生活介護（回）
                            strSQL = strSQL & ",J4509"       '介護医療院（回）
                            strSQL = strSQL & ",SEL"
                            strSQL = strSQL & ",CDATE"
                            strSQL = strSQL & ") Values  ("
                            ' Values repeat the UPDATE's expressions one for one, so an inserted
                            ' row holds exactly what the UPDATE would have written.
                            strSQL = strSQL & " '" & wDate & "'"
                            strSQL = strSQL & ", null"
                            strSQL = strSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            strSQL = strSQL & "," & Val(JISYFDW2(2, R)).ToString("000")
                            strSQL = strSQL & "," & "00"
                            strSQL = strSQL & ",'" & wCHKKEY.Replace("'", "''") & "'"
                            strSQL = strSQL & "," & Val(JISYFDW2(78, R)) / 100000000
                            strSQL = strSQL & "," & Val(DATA02(20))
                            strSQL = strSQL & "," & Val(DATA02(21))
                            strSQL = strSQL & "," & Val(DATA02(22))
                            strSQL = strSQL & "," & Val(DATA02(23))
                            strSQL = strSQL & "," & Val(DATA02(24))
                            strSQL = strSQL & "," & Val(DATA02(25))

                            strSQL = strSQL & "," & Val(DATA02(26))
                            strSQL = strSQL & "," & Val(DATA02(27))

                            strSQL = strSQL & "," & Val(DATA04(20))
                            strSQL = strSQL & "," & Val(DATA04(21))
                            strSQL = strSQL & "," & Val(DATA04(22))
                            strSQL = strSQL & "," & Val(DATA04(23))
                            strSQL = strSQL & "," & Val(DATA04(24))
                            strSQL = strSQL & "," & Val(DATA04(25))
                            strSQL = strSQL & "," & Val(DATA04(26))
                            strSQL = strSQL & "," & Val(DATA04(27))

                            strSQL = strSQL & "," & Val(DATA06(18))
                            strSQL = strSQL & "," & Val(DATA06(19))
                            strSQL = strSQL & "," & Val(DATA06(20))
                            strSQL = strSQL & "," & Val(DATA06(21))
                            strSQL = strSQL & "," & Val(DATA06(22))
                            strSQL = strSQL & "," & Val(DATA06(23))
                            strSQL = strSQL & "," & Val(DATA06(24))

                            strSQL = strSQL & "," & Val(DATA08(18))
                            strSQL = strSQL & "," & Val(DATA08(19))
                            strSQL = strSQL & "," & Val(DATA08(20))
                            strSQL = strSQL & "," & Val(DATA08(21))
                            strSQL = strSQL & "," & Val(DATA08(22))
                            strSQL = strSQL & "," & Val(DATA08(23))
                            strSQL = strSQL & "," & Val(DATA08(24))

                            strSQL = strSQL & "," & "0"
                            strSQL = strSQL & ", '" & Date.Today & "'"
                            strSQL = strSQL & ")"

                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then

                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The original exception is kept as InnerException and its message is prefixed with
            ' the function name, so callers can tell which converter failed.
            Throw New Exception("DJIY07043F13 " & ex.Message, ex)
        End Try

        ' Reached only when the loop finishes without an exception. A JISYFDW2 with no usable
        ' columns, or none in range, also returns True.
        DJIY07043F13 = True
    End Function

End Class
