' Loads rows of form Y07013F, record 07, from the in-memory array JISYFDW2 into table JISY08F11C,
' writing one record per qualifying row for each slot number from 31 to 45. Slots 31–37 take their
' nine-field block from the row's own columns, slots 38–44 from the matching record 08 row, and
' slot 45 from record 09. Slots 43–45 also take an input flag from record 13. ワーク参照1 finds these
' companion rows by the same year, TCD and HCD. Each record is first updated by its CHKKEY and
' inserted only when the update affects no row, so a rerun overwrites records instead of adding
' new ones.
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports System.Drawing.SystemIcons
Imports System.Data.OleDb

Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30
#Region "１３．都道府県保健所数及び都道府県業務状況"

    ''' <summary>
    ''' 社会医療診療行為別調べ
    ''' <para name="g開始年度">DBのNENDO項目用</para>
    ''' <para name="g終了年度">DBのNENDO項目用</para>
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJIY07013F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False only when JISYFDW2 is Nothing; every other way out either sets True after
        ' both loops or throws.
        Dim rtn As Boolean = False
        Try
            ' With no array there is nothing to load, so the method returns False without running
            ' any SQL.
            If JISYFDW2 Is Nothing Then
                rtn = False
                GoTo AfterProc
            End If

            Dim xspName As String = ""
            Dim UPDATE_Sql As String
            Dim INSERT_Sql As String
            Dim UPDATE_CNT As Integer
            Dim INSERT_CNT As Integer

            '★★必須
            Dim wHCD As String
            Dim wDIV As String
            Dim wNENDO As String
            Dim w年度日付 As String
            Dim wCHKKEY As String

            ' The slot loop encloses the row loop, so the whole array is scanned fifteen times and
            ' each qualifying row's lookups are repeated for every slot.
            For j As Integer = 31 To 45

                ' JISYFDW2 is indexed as (column, row): the second dimension counts rows and the
                ' first holds the fields of a row.
                For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row with an empty year column ends the scan, so rows must be
                    ' packed from index 0 with no gaps; anything after a blank row is ignored.
                    If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then Exit For
                    ' Column 0 holds a year offset from 2000, e.g. "18" gives 18 + 2000 = 2018,
                    ' formatted as "2018" & "0101" = "20180101"; non-numeric text reads as 0
                    ' through Val and gives "20000101".
                    wNENDO = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                    w年度日付 = Date.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2))

                    ' Both bounds are Strings, so the range check compares text, not dates; g開始年度
                    ' and g終了年度 must be in the same text format as w年度日付 for the order to hold.
                    ' Column 7 selects form Y07013F and column 3 selects record 07, the row that
                    ' carries slots 31–37.
                    If JISYFDW2(7, I) = "Y07013F" And JISYFDW2(3, I) = "07" And w年度日付 >= g開始年度 And w年度日付 <= g終了年度 Then
                        ' The prefecture number comes from the parameter, not from column 1 of the
                        ' row, so rows that differ only in column 1 produce the same CHKKEY and
                        ' the row processed later overwrites the earlier record.
                        wHCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' wDIV holds the slot number as text, e.g. "31"; it is written unquoted
                        ' into the SQL and compared through Val in every selection below.
                        wDIV = j
                        ' CHKKEY is the only match key for the UPDATE. Example: year 2018,
                        ' prefecture "13", HCD "001" and slot 31 give "2018" & "000000" & "13" &
                        ' "001" & "31" = "20180000001300131". The insurer code goes into the key as
                        ' three digits, so "5" and "005" give the same key.
                        wCHKKEY = Date.Parse(w年度日付).ToString("yyyy") & "000000" & wHCD & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(wDIV).ToString("00")


                        ' When the check fails, nothing is looked up or written for this row and
                        ' slot, and the loop moves on to the next row.
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then 'HCDｺｰﾄﾞが保険者マスタ参照してないもの表のデータは取込まない
                            ' qDATA(k) is column k + 8 of the row, so qDATA covers columns 8 to
                            ' 87. Slot blocks are nine fields wide: slot 31 starts at qDATA(0),
                            ' slot 32 at qDATA(9), up to slot 37 at qDATA(54); slot 34, for
                            ' example, reads its code from qDATA(27), which is column 35.
                            Dim qDATA As String() = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I), JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I), JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I), JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}
                            Dim pDATA_08 As String()
                            Dim pDATA_09 As String()
                            Dim pDATA_13 As String()
                            ' These three lookups fetch the DATA fields of the record 08, 09 and
                            ' 13 rows with this row's year, TCD and HCD, and pass I + 1 as the
                            ' last argument. The arrays are indexed below without checks, so they
                            ' must reach index 62 for record 08 and index 8 for records 09 and 13.
                            pDATA_08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07013F" & " AND REC=" & "08" & " AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            pDATA_09 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07013F" & " AND REC=" & "09" & " AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            pDATA_13 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07013F" & " AND REC=" & "13" & " AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)


                            ' Field 0 of the slot's block is the business code. Slots 38–44 read
                            ' pDATA_08 at (slot − 38) × 9, so slot 40 uses pDATA_08(18), and slot
                            ' 45 uses pDATA_09(0). Because j only runs from 31 to 45, the " "
                            ' fallback is never reached.
                            Dim w事業存在 As String = If(Val(wDIV) = 31, qDATA(0), If(Val(wDIV) = 32, qDATA(9), If(Val(wDIV) = 33, qDATA(18), If(Val(wDIV) = 34, qDATA(27), If(Val(wDIV) = 35, qDATA(36), If(Val(wDIV) = 36, qDATA(45), If(Val(wDIV) = 37, qDATA(54), If(Val(wDIV) = 38, pDATA_08(0), If(Val(wDIV) = 39, pDATA_08(9), If(Val(wDIV) = 40, pDATA_08(18), If(Val(wDIV) = 41, pDATA_08(27), If(Val(wDIV) = 42, pDATA_08(36), If(Val(wDIV) = 43, pDATA_08(45), If(Val(wDIV) = 44, pDATA_08(54), If(Val(wDIV) = 45, pDATA_09(0), " ")))))))))))))))
                            '        13  再掲－後発医薬品使用差額分 	13 

                            'ﾃｰﾌﾞﾙ項目UPDATE
                            UPDATE_Sql = ""
                            ' Every numeric field follows the same nine-field pattern: block
                            ' offsets 1 to 5 go to J0011–J0015, offset 6 to J0017, 7 to J0018 and
                            ' 8 to J0019, each added to the slot's block start.
                            UPDATE_Sql &= "UPDATE JISY08F11C"
                            UPDATE_Sql &= "   SET "
                            UPDATE_Sql &= "NENDO = '" & w年度日付 & "'"
                            UPDATE_Sql &= ",TUKI = null"
                            ' TCD stores the prefecture parameter as a number, so leading zeros
                            ' are lost: "13" is written as 13 and "01" as 1.
                            UPDATE_Sql &= ",TCD = " & Val(wHCD)
                            ' HCD is formatted to three digits but written without quotes, so the
                            ' database receives it as a numeric literal.
                            UPDATE_Sql &= ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            UPDATE_Sql &= ",DIV = " & wDIV
                            UPDATE_Sql &= ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            UPDATE_Sql &= ",J0001 = '" & w事業存在.Trim.Replace("'", "''") & "'"
                            ' J0002–J0004 split the untrimmed code into three two-character
                            ' pieces, e.g. "010203" gives "01", "02" and "03". A code that is not
                            ' blank must be at least six characters long; a shorter one makes
                            ' Substring throw, and the Catch ends the whole load.
                            UPDATE_Sql &= ",J0002 = '" & If(w事業存在.Trim <> "", w事業存在.Substring(0, 2).Trim.Replace("'", "''"), "") & "'"
                            UPDATE_Sql &= ",J0003 = '" & If(w事業存在.Trim <> "", w事業存在.Substring(2, 2).Trim.Replace("'", "''"), "") & "'"
                            UPDATE_Sql &= ",J0004 = '" & If(w事業存在.Trim <> "", w事業存在.Substring(4, 2).Trim.Replace("'", "''"), "") & "'"
                            ' wNENDO is always built from the year above, so in practice only a
                            ' blank code sends J0010 to the empty string.
                            If wNENDO.Trim <> "" And w事業存在.Trim <> "" Then
                                ' Refer looks up 中名称 in 附表事業名 for this year text, 区分=2 and the
                                ' trimmed code, and its result is passed through CStr and
                                ' quote-doubled before it is embedded.
                                UPDATE_Sql &= ",J0010 = '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & w年度日付 & "' AND 区分=2 AND CD='" & w事業存在.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                            Else
                                UPDATE_Sql &= ",J0010 = ''"
                            End If
                            ' Val turns blank or non-numeric fields into 0, so a missing count is
                            ' stored as 0 rather than null.
                            UPDATE_Sql &= ",J0011 = " & If(Val(wDIV) = 31, Val(qDATA(1)), If(Val(wDIV) = 32, Val(qDATA(10)), If(Val(wDIV) = 33, Val(qDATA(19)), If(Val(wDIV) = 34, Val(qDATA(28)), If(Val(wDIV) = 35, Val(qDATA(37)), If(Val(wDIV) = 36, Val(qDATA(46)), If(Val(wDIV) = 37, Val(qDATA(55)), If(Val(wDIV) = 38, Val(pDATA_08(1)), If(Val(wDIV) = 39, Val(pDATA_08(10)), If(Val(wDIV) = 40, Val(pDATA_08(19)), If(Val(wDIV) = 41, Val(pDATA_08(28)), If(Val(wDIV) = 42, Val(pDATA_08(37)), If(Val(wDIV) = 43, Val(pDATA_08(46)), If(Val(wDIV) = 44, Val(pDATA_08(55)), If(Val(wDIV) = 45, Val(pDATA_09(1)), 0)))))))))))))))
                            'L
                            UPDATE_Sql &= ",J0012 = " & If(Val(wDIV) = 31, Val(qDATA(2)), If(Val(wDIV) = 32, Val(qDATA(11)), If(Val(wDIV) = 33, Val(qDATA(20)), If(Val(wDIV) = 34, Val(qDATA(29)), If(Val(wDIV) = 35, Val(qDATA(38)), If(Val(wDIV) = 36, Val(qDATA(47)), If(Val(wDIV) = 37, Val(qDATA(56)), If(Val(wDIV) = 38, Val(pDATA_08(2)), If(Val(wDIV) = 39, Val(pDATA_08(11)), If(Val(wDIV) = 40, Val(pDATA_08(20)), If(Val(wDIV) = 41, Val(pDATA_08(29)), If(Val(wDIV) = 42, Val(pDATA_08(38)), If(Val(wDIV) = 43, Val(pDATA_08(47)), If(Val(wDIV) = 44, Val(pDATA_08(56)), If(Val(wDIV) = 45, Val(pDATA_09(2)), 0)))))))))))))))
                            'M
                            UPDATE_Sql &= ",J0013 = " & If(Val(wDIV) = 31, Val(qDATA(3)), If(Val(wDIV) = 32, Val(qDATA(12)), If(Val(wDIV) = 33, Val(qDATA(21)), If(Val(wDIV) = 34, Val(qDATA(30)), If(Val(wDIV) = 35, Val(qDATA(39)), If(Val(wDIV) = 36, Val(qDATA(48)), If(Val(wDIV) = 37, Val(qDATA(57)), If(Val(wDIV) = 38, Val(pDATA_08(3)), If(Val(wDIV) = 39, Val(pDATA_08(12)), If(Val(wDIV) = 40, Val(pDATA_08(21)), If(Val(wDIV) = 41, Val(pDATA_08(30)), If(Val(wDIV) = 42, Val(pDATA_08(39)), If(Val(wDIV) = 43, Val(pDATA_08(48)), If(Val(wDIV) = 44, Val(pDATA_08(57)), If(Val(wDIV) = 45, Val(pDATA_09(3)), 0)))))))))))))))
                            'N
                            UPDATE_Sql &= ",J0014 = " & If(Val(wDIV) = 31, Val(qDATA(4)), If(Val(wDIV) = 32, Val(qDATA(13)), If(Val(wDIV) = 33, Val(qDATA(22)), If(Val(wDIV) = 34, Val(qDATA(31)), If(Val(wDIV) = 35, Val(qDATA(40)), If(Val(wDIV) = 36, Val(qDATA(49)), If(Val(wDIV) = 37, Val(qDATA(58)), If(Val(wDIV) = 38, Val(pDATA_08(4)), If(Val(wDIV) = 39, Val(pDATA_08(13)), If(Val(wDIV) = 40, Val(pDATA_08(22)), If(Val(wDIV) = 41, Val(pDATA_08(31)), If(Val(wDIV) = 42, Val(pDATA_08(40)), If(Val(wDIV) = 43, Val(pDATA_08(49)), If(Val(wDIV) = 44, Val(pDATA_08(58)), If(Val(wDIV) = 45, Val(pDATA_09(4)), 0)))))))))))))))
                            'O
                            UPDATE_Sql &= ",J0015 = " & If(Val(wDIV) = 31, Val(qDATA(5)), If(Val(wDIV) = 32, Val(qDATA(14)), If(Val(wDIV) = 33, Val(qDATA(23)), If(Val(wDIV) = 34, Val(qDATA(32)), If(Val(wDIV) = 35, Val(qDATA(41)), If(Val(wDIV) = 36, Val(qDATA(50)), If(Val(wDIV) = 37, Val(qDATA(59)), If(Val(wDIV) = 38, Val(pDATA_08(5)), If(Val(wDIV) = 39, Val(pDATA_08(14)), If(Val(wDIV) = 40, Val(pDATA_08(23)), If(Val(wDIV) = 41, Val(pDATA_08(32)), If(Val(wDIV) = 42, Val(pDATA_08(41)), If(Val(wDIV) = 43, Val(pDATA_08(50)), If(Val(wDIV) = 44, Val(pDATA_08(59)), If(Val(wDIV) = 45, Val(pDATA_09(5)), 0)))))))))))))))
                            'P
                            UPDATE_Sql &= ",J0016 = " & "0"
                            ' J0017 is scaled down by 100000, e.g. a field of "12345678" is stored
                            ' as 123.45678; all the other numeric columns are written unscaled.
                            UPDATE_Sql &= ",J0017 = " & If(Val(wDIV) = 31, Val(qDATA(6)) / 100000, If(Val(wDIV) = 32, Val(qDATA(15)) / 100000, If(Val(wDIV) = 33, Val(qDATA(24)) / 100000, If(Val(wDIV) = 34, Val(qDATA(33)) / 100000, If(Val(wDIV) = 35, Val(qDATA(42)) / 100000, If(Val(wDIV) = 36, Val(qDATA(51)) / 100000, If(Val(wDIV) = 37, Val(qDATA(60)) / 100000, If(Val(wDIV) = 38, Val(pDATA_08(6)) / 100000, If(Val(wDIV) = 39, Val(pDATA_08(15)) / 100000, If(Val(wDIV) = 40, Val(pDATA_08(24)) / 100000, If(Val(wDIV) = 41, Val(pDATA_08(33)) / 100000, If(Val(wDIV) = 42, Val(pDATA_08(42)) / 100000, If(Val(wDIV) = 43, Val(pDATA_08(51)) / 100000, If(Val(wDIV) = 44, Val(pDATA_08(60)) / 100000, If(Val(wDIV) = 45, Val(pDATA_09(6)) / 100000, 0)))))))))))))))
                            'R
                            UPDATE_Sql &= ",J0018 = " & If(Val(wDIV) = 31, Val(qDATA(7)), If(Val(wDIV) = 32, Val(qDATA(16)), If(Val(wDIV) = 33, Val(qDATA(25)), If(Val(wDIV) = 34, Val(qDATA(34)), If(Val(wDIV) = 35, Val(qDATA(43)), If(Val(wDIV) = 36, Val(qDATA(52)), If(Val(wDIV) = 37, Val(qDATA(61)), If(Val(wDIV) = 38, Val(pDATA_08(7)), If(Val(wDIV) = 39, Val(pDATA_08(16)), If(Val(wDIV) = 40, Val(pDATA_08(25)), If(Val(wDIV) = 41, Val(pDATA_08(34)), If(Val(wDIV) = 42, Val(pDATA_08(43)), If(Val(wDIV) = 43, Val(pDATA_08(52)), If(Val(wDIV) = 44, Val(pDATA_08(61)), If(Val(wDIV) = 45, Val(pDATA_09(7)), 0)))))))))))))))
                            'S
                            UPDATE_Sql &= ",J0019 = " & If(Val(wDIV) = 31, Val(qDATA(8)), If(Val(wDIV) = 32, Val(qDATA(17)), If(Val(wDIV) = 33, Val(qDATA(26)), If(Val(wDIV) = 34, Val(qDATA(35)), If(Val(wDIV) = 35, Val(qDATA(44)), If(Val(wDIV) = 36, Val(qDATA(53)), If(Val(wDIV) = 37, Val(qDATA(62)), If(Val(wDIV) = 38, Val(pDATA_08(8)), If(Val(wDIV) = 39, Val(pDATA_08(17)), If(Val(wDIV) = 40, Val(pDATA_08(26)), If(Val(wDIV) = 41, Val(pDATA_08(35)), If(Val(wDIV) = 42, Val(pDATA_08(44)), If(Val(wDIV) = 43, Val(pDATA_08(53)), If(Val(wDIV) = 44, Val(pDATA_08(62)), If(Val(wDIV) = 45, Val(pDATA_09(8)), 0)))))))))))))))
                            '        T 	13 
                            UPDATE_Sql &= ",入力フラグ = " & If(Val(wDIV) = 43, Val(pDATA_13(6)), If(Val(wDIV) = 44, Val(pDATA_13(7)), If(Val(wDIV) = 45, Val(pDATA_13(8)), 0)))

                            ' Every written record is reset to SEL 0, whatever value an existing
                            ' row held.
                            UPDATE_Sql &= ",SEL = 0"
                            ' CDATE receives today's date as quoted text in the current culture's
                            ' format.
                            UPDATE_Sql &= ",CDATE = '" & Date.Today & "'"

                            UPDATE_Sql &= " WHERE "
                            ' The match is on CHKKEY alone, so every existing row with this key is
                            ' overwritten, including its NENDO, TCD, HCD and DIV.
                            UPDATE_Sql &= "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                            ' The result of ExecuteSql5 is used as the number of affected rows,
                            ' and it decides whether an insert follows.
                            UPDATE_CNT = dbj.ExecuteSql5(UPDATE_Sql)

                            ' A count of zero or less means no record has this key yet, so the
                            ' same values are inserted as a new row.
                            If UPDATE_CNT <= 0 Then
                                'ﾃｰﾌﾞﾙ項目INSERT
                                INSERT_Sql = ""
                                ' The column list and the value list must stay in the same order.
                                ' The values below repeat the UPDATE's expressions one for one, so
                                ' any change to a field must be made in both statements.
                                INSERT_Sql &= "Insert Into JISY08F11C"
                                INSERT_Sql &= "  ("
                                INSERT_Sql &= "NENDO"
                                INSERT_Sql &= ",TUKI"
                                INSERT_Sql &= ",TCD"
                                INSERT_Sql &= ",HCD"
                                INSERT_Sql &= ",DIV"
                                INSERT_Sql &= ",CHKKEY"
                                INSERT_Sql &= ",J0001"
                                INSERT_Sql &= ",J0002"
                                INSERT_Sql &= ",J0003"
                                INSERT_Sql &= ",J0004"
                                INSERT_Sql &= ",J0010"
                                INSERT_Sql &= ",J0011"
                                INSERT_Sql &= ",J0012"
                                INSERT_Sql &= ",J0013"
                                INSERT_Sql &= ",J0014"
                                INSERT_Sql &= ",J0015"
                                INSERT_Sql &= ",J0016"
                                INSERT_Sql &= ",J0017"
                                INSERT_Sql &= ",J0018"
                                INSERT_Sql &= ",J0019"
                                INSERT_Sql &= ",入力フラグ"
                                INSERT_Sql &= ",SEL"
                                INSERT_Sql &= ",CDATE"
                                INSERT_Sql &= ") Values  ("
                                ' NENDO is quoted date text and TUKI is null, as in the UPDATE.
                                INSERT_Sql &= " '" & w年度日付 & "'"
                                INSERT_Sql &= ", " & "null"
                                ' TCD and HCD are written unquoted with the same conversions as in
                                ' the UPDATE, so an inserted row and a later update of it carry
                                ' identical values.
                                INSERT_Sql &= "," & Val(wHCD)
                                INSERT_Sql &= "," & Val(JISYFDW2(2, I)).ToString("000")
                                INSERT_Sql &= "," & wDIV
                                INSERT_Sql &= ",'" & wCHKKEY.Replace("'", "''") & "'"
                                INSERT_Sql &= ", '" & w事業存在.Trim.Replace("'", "''") & "'"
                                INSERT_Sql &= ",'" & If(w事業存在.Trim <> "", w事業存在.Substring(0, 2).Trim.Replace("'", "''"), "") & "'"
                                INSERT_Sql &= ",'" & If(w事業存在.Trim <> "", w事業存在.Substring(2, 2).Trim.Replace("'", "''"), "") & "'"
                                INSERT_Sql &= ",'" & If(w事業存在.Trim <> "", w事業存在.Substring(4, 2).Trim.Replace("'", "''"), "") & "'"
                                If wNENDO.Trim <> "" And w事業存在.Trim <> "" Then
                                    INSERT_Sql &= ", '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & w年度日付 & "' AND 区分=2 AND CD='" & w事業存在.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                                Else
                                    INSERT_Sql &= ",''"
                                End If

                                ' Uses the same slot-to-offset selection as J0011 in the UPDATE,
                                ' and the four lines after it do the same for J0012–J0015.
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(1)), If(Val(wDIV) = 32, Val(qDATA(10)), If(Val(wDIV) = 33, Val(qDATA(19)), If(Val(wDIV) = 34, Val(qDATA(28)), If(Val(wDIV) = 35, Val(qDATA(37)), If(Val(wDIV) = 36, Val(qDATA(46)), If(Val(wDIV) = 37, Val(qDATA(55)), If(Val(wDIV) = 38, Val(pDATA_08(1)), If(Val(wDIV) = 39, Val(pDATA_08(10)), If(Val(wDIV) = 40, Val(pDATA_08(19)), If(Val(wDIV) = 41, Val(pDATA_08(28)), If(Val(wDIV) = 42, Val(pDATA_08(37)), If(Val(wDIV) = 43, Val(pDATA_08(46)), If(Val(wDIV) = 44, Val(pDATA_08(55)), If(Val(wDIV) = 45, Val(pDATA_09(1)), 0)))))))))))))))
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(2)), If(Val(wDIV) = 32, Val(qDATA(11)), If(Val(wDIV) = 33, Val(qDATA(20)), If(Val(wDIV) = 34, Val(qDATA(29)), If(Val(wDIV) = 35, Val(qDATA(38)), If(Val(wDIV) = 36, Val(qDATA(47)), If(Val(wDIV) = 37, Val(qDATA(56)), If(Val(wDIV) = 38, Val(pDATA_08(2)), If(Val(wDIV) = 39, Val(pDATA_08(11)), If(Val(wDIV) = 40, Val(pDATA_08(20)), If(Val(wDIV) = 41, Val(pDATA_08(29)), If(Val(wDIV) = 42, Val(pDATA_08(38)), If(Val(wDIV) = 43, Val(pDATA_08(47)), If(Val(wDIV) = 44, Val(pDATA_08(56)), If(Val(wDIV) = 45, Val(pDATA_09(2)), 0)))))))))))))))
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(3)), If(Val(wDIV) = 32, Val(qDATA(12)), If(Val(wDIV) = 33, Val(qDATA(21)), If(Val(wDIV) = 34, Val(qDATA(30)), If(Val(wDIV) = 35, Val(qDATA(39)), If(Val(wDIV) = 36, Val(qDATA(48)), If(Val(wDIV) = 37, Val(qDATA(57)), If(Val(wDIV) = 38, Val(pDATA_08(3)), If(Val(wDIV) = 39, Val(pDATA_08(12)), If(Val(wDIV) = 40, Val(pDATA_08(21)), If(Val(wDIV) = 41, Val(pDATA_08(30)), If(Val(wDIV) = 42, Val(pDATA_08(39)), If(Val(wDIV) = 43, Val(pDATA_08(48)), If(Val(wDIV) = 44, Val(pDATA_08(57)), If(Val(wDIV) = 45, Val(pDATA_09(3)), 0)))))))))))))))
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(4)), If(Val(wDIV) = 32, Val(qDATA(13)), If(Val(wDIV) = 33, Val(qDATA(22)), If(Val(wDIV) = 34, Val(qDATA(31)), If(Val(wDIV) = 35, Val(qDATA(40)), If(Val(wDIV) = 36, Val(qDATA(49)), If(Val(wDIV) = 37, Val(qDATA(58)), If(Val(wDIV) = 38, Val(pDATA_08(4)), If(Val(wDIV) = 39, Val(pDATA_08(13)), If(Val(wDIV) = 40, Val(pDATA_08(22)), If(Val(wDIV) = 41, Val(pDATA_08(31)), If(Val(wDIV) = 42, Val(pDATA_08(40)), If(Val(wDIV) = 43, Val(pDATA_08(49)), If(Val(wDIV) = 44, Val(pDATA_08(58)), If(Val(wDIV) = 45, Val(pDATA_09(4)), 0)))))))))))))))
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(5)), If(Val(wDIV) = 32, Val(qDATA(14)), If(Val(wDIV) = 33, Val(qDATA(23)), If(Val(wDIV) = 34, Val(qDATA(32)), If(Val(wDIV) = 35, Val(qDATA(41)), If(Val(wDIV) = 36, Val(qDATA(50)), If(Val(wDIV) = 37, Val(qDATA(59)), If(Val(wDIV) = 38, Val(pDATA_08(5)), If(Val(wDIV) = 39, Val(pDATA_08(14)), If(Val(wDIV) = 40, Val(pDATA_08(23)), If(Val(wDIV) = 41, Val(pDATA_08(32)), If(Val(wDIV) = 42, Val(pDATA_08(41)), If(Val(wDIV) = 43, Val(pDATA_08(50)), If(Val(wDIV) = 44, Val(pDATA_08(59)), If(Val(wDIV) = 45, Val(pDATA_09(5)), 0)))))))))))))))
                                ' J0016 is always 0 in both statements.
                                INSERT_Sql &= "," & "0"
                                ' Uses the same division by 100000 as J0017 in the UPDATE.
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(6)) / 100000, If(Val(wDIV) = 32, Val(qDATA(15)) / 100000, If(Val(wDIV) = 33, Val(qDATA(24)) / 100000, If(Val(wDIV) = 34, Val(qDATA(33)) / 100000, If(Val(wDIV) = 35, Val(qDATA(42)) / 100000, If(Val(wDIV) = 36, Val(qDATA(51)) / 100000, If(Val(wDIV) = 37, Val(qDATA(60)) / 100000, If(Val(wDIV) = 38, Val(pDATA_08(6)) / 100000, If(Val(wDIV) = 39, Val(pDATA_08(15)) / 100000, If(Val(wDIV) = 40, Val(pDATA_08(24)) / 100000, If(Val(wDIV) = 41, Val(pDATA_08(33)) / 100000, If(Val(wDIV) = 42, Val(pDATA_08(42)) / 100000, If(Val(wDIV) = 43, Val(pDATA_08(51)) / 100000, If(Val(wDIV) = 44, Val(pDATA_08(60)) / 100000, If(Val(wDIV) = 45, Val(pDATA_09(6)) / 100000, 0)))))))))))))))
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(7)), If(Val(wDIV) = 32, Val(qDATA(16)), If(Val(wDIV) = 33, Val(qDATA(25)), If(Val(wDIV) = 34, Val(qDATA(34)), If(Val(wDIV) = 35, Val(qDATA(43)), If(Val(wDIV) = 36, Val(qDATA(52)), If(Val(wDIV) = 37, Val(qDATA(61)), If(Val(wDIV) = 38, Val(pDATA_08(7)), If(Val(wDIV) = 39, Val(pDATA_08(16)), If(Val(wDIV) = 40, Val(pDATA_08(25)), If(Val(wDIV) = 41, Val(pDATA_08(34)), If(Val(wDIV) = 42, Val(pDATA_08(43)), If(Val(wDIV) = 43, Val(pDATA_08(52)), If(Val(wDIV) = 44, Val(pDATA_08(61)), If(Val(wDIV) = 45, Val(pDATA_09(7)), 0)))))))))))))))
                                INSERT_Sql &= "," & If(Val(wDIV) = 31, Val(qDATA(8)), If(Val(wDIV) = 32, Val(qDATA(17)), If(Val(wDIV) = 33, Val(qDATA(26)), If(Val(wDIV) = 34, Val(qDATA(35)), If(Val(wDIV) = 35, Val(qDATA(44)), If(Val(wDIV) = 36, Val(qDATA(53)), If(Val(wDIV) = 37, Val(qDATA(62)), If(Val(wDIV) = 38, Val(pDATA_08(8)), If(Val(wDIV) = 39, Val(pDATA_08(17)), If(Val(wDIV) = 40, Val(pDATA_08(26)), If(Val(wDIV) = 41, Val(pDATA_08(35)), If(Val(wDIV) = 42, Val(pDATA_08(44)), If(Val(wDIV) = 43, Val(pDATA_08(53)), If(Val(wDIV) = 44, Val(pDATA_08(62)), If(Val(wDIV) = 45, Val(pDATA_09(8)), 0)))))))))))))))
                                ' Only slots 43, 44 and 45 carry an input flag, taken from record
                                ' 13 fields 6, 7 and 8; every other slot stores 0.
                                INSERT_Sql &= "," & If(Val(wDIV) = 43, Val(pDATA_13(6)), If(Val(wDIV) = 44, Val(pDATA_13(7)), If(Val(wDIV) = 45, Val(pDATA_13(8)), 0))) '        T 	13 

                                ' New records start with SEL 0 and today's date, as in the UPDATE.
                                INSERT_Sql &= "," & "0"
                                INSERT_Sql &= ", '" & Date.Today & "'"
                                INSERT_Sql &= ")"
                                INSERT_CNT = dbj.ExecuteSql5(INSERT_Sql)
                            End If
                        End If
                    End If
                Next I
            Next j

        Catch ex As Exception
            ' Any failure, such as a short lookup array or a short code, is rethrown with the
            ' method name prefixed and the original exception kept as the inner exception, so the
            ' caller sees which load step failed.
            Throw New Exception("DJIY07013F13 " & ex.Message, ex)
        End Try
        ' Reached only after every slot and row has been processed, even if no row qualified and
        ' nothing was written.
        rtn = True

AfterProc:
        ' Single exit point for the early return when JISYFDW2 is Nothing and for normal
        ' completion.
        Return rtn
    End Function

#End Region

End Class
