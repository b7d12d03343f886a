' Copies records from the shared two-dimensional string array JISYFDW2 into table JISY08F11B, one
' table row per year, insurer code and period number from 16 to 30. DJIY07016F12 runs the period
' loop on the outside and the array-column loop on the inside. It keeps only the columns whose
' form, type and year pass its filters, and fetches three more field sets for each through ワーク参照1.
' It then picks the ten-field block that belongs to the current period and writes it with an
' UPDATE keyed on a built check key, falling back to an INSERT when the UPDATE reports no rows.
' SqlLiteralText doubles single quotes in the key, the item code and the looked-up name before
' they are placed between quotes.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports TALBETRA.クラスB
Imports System.Math
Imports TALBETRA.クラスA

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise it returns True once every period and
    ''' column is done, or it throws. g開始年度 and g終了年度 are compared as text against the date text
    ''' built from each column's year, so they must use that same format (for example "2018/01/01")
    ''' for the range test to work. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ enters the key exactly as given but enters TCD
    ''' through Val, so "05" puts "05" in the key and 5 in TCD.
    ''' </summary>
    Public Function DJIY07016F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQLSTR As String
        Dim dataArray() As String
        Dim ﾌﾟﾛｸﾞﾗﾑID As String
        Dim 次画面ﾊﾟﾗ As String
        Dim n As Integer
        Dim strsub As String
        Dim strsql As String
        Dim qa As OleDbDataAdapter = Nothing
        Dim qd As DataTable
        Dim strArr() As String
        Dim strArr2() As String
        Dim strArr3() As String
        Dim strARR2_SAV As String
        Dim SW_DEL_OK_NG As Boolean

        Dim str_SEL As String
        Dim str_CHK As String
        Dim str差引合計 As String
        Dim str貸借 As String

        ' strDIV is both the period loop counter and the DIV value. Each value from 16 to 30
        ' selects one block of fields and writes its own row, because the period forms the last
        ' two digits of the check key.
        Dim strDIV As Integer
        ' Holds the text form of January 1 of the column's year. It becomes NENDO, the value
        ' tested against the year range and the year filter of the J0010 lookup.
        Dim gYY開始月 As String
        Dim gYY終了月 As String
        ' Eight-digit yyyyMMdd text for January 1 of the year, e.g. "20180101".
        Dim str年度 As String
        ' Holds strDIV as text. Every chained If below compares it with a number, so VB converts
        ' it back to a number for each test.
        Dim str期間 As String
        Dim str団体 As String
        Dim str保険者 As String
        ' The first field of the period's block. It is split into three two-character codes and
        ' used as the code in the J0010 lookup.
        Dim str項目 As String
        Dim str補正後金額 As String
        ' The REC=13 field set. Only its entries 3, 4 and 5 are read, for periods 28, 29 and 30.
        Dim str入力フラグ() As String


        Dim fn_RecCount As Integer
        Dim fn_RecCount2 As Integer

        ' Any exception raised inside, from array indexing, Substring, parsing or SQL, is caught
        ' below and rethrown with the method name in front and the original kept as the inner
        ' exception.
        Try

            '共通変数
            If JISYFDW2 Is Nothing Then
                ' Without the shared array there is nothing to copy, so the method reports False
                ' before any SQL is sent.
                DJIY07016F12 = False
                Exit Function
            End If

            ''団体
            str団体 = ""
            '保険者CD= 01団体,02消防,03競馬 

            ''期間
            For strDIV = 16 To 30

#Region "事務組合"
                ' Each column of JISYFDW2 is one record, and its rows are the fields. Row 0 is the
                ' year, row 1 is used as TCD and row 2 as HCD in the lookups, row 3 is the type,
                ' row 7 is the form code, and rows 8 onward are data. The whole column scan is
                ' repeated for each of the fifteen periods, so every record is visited fifteen
                ' times.
                For l As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' The scan stops at the first column whose year cell is Nothing or empty, so
                    ' records after such a gap are never read.
                    If JISYFDW2(0, l) Is Nothing = True OrElse JISYFDW2(0, l) = "" Then Exit For

                    '年度
                    str年度 = (Val(JISYFDW2(0, l)) + 2000).ToString("0000") & "0101"
                    ' The year cell is an offset from 2000: "18" gives "20180101" and then January
                    ' 1, 2018, and a non-numeric cell gives year 2000. Assigning the Date to a
                    ' String produces the current culture's text form, and that text is what the
                    ' range test compares and what NENDO receives.
                    gYY開始月 = Date.Parse(str年度.Substring(0, 4) & "/" & str年度.Substring(4, 2) & "/" & str年度.Substring(6, 2))

                    ' A record is copied only when its form cell is "Y07016F", its type cell is
                    ' "04" and its year text lies between g開始年度 and g終了年度 inclusive. Because both
                    ' sides of the range test are Strings, it is a text comparison, not a date
                    ' comparison.
                    If JISYFDW2(7, l) = "Y07016F" And JISYFDW2(3, l) = "04" And gYY開始月 >= g開始年度 And gYY開始月 <= g終了年度 Then
                        ''共通項目
                        str保険者 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The key's second part is the parameter, not the record's own TCD cell.
                        ' Two records with the same year and HCD therefore share one key for each
                        ' period, and the later column's UPDATE overwrites the earlier one.
                        str期間 = strDIV
                        ' For example 2018, "13", "005" and 16 give "20180000001300516". The insurer
                        ' code goes into the key as three digits, so "5" and "005" give the same
                        ' key.
                        str_CHK = Date.Parse(gYY開始月).ToString("yyyy") & "000000" & str保険者 & Val(JISYFDW2(2, l)).ToString("000") & Integer.Parse(str期間).ToString("00")

                        ''参照ワーク
                        If ワーク有(JISYFDW2(2, l), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Rows 8 to 87 of the record become strArr indices 0 to 79. Periods 16
                            ' to 22 each read a ten-field block starting at index 10 × (period −
                            ' 16), so period 22 reads indices 60 to 69. This branch runs only when
                            ' ワーク有 returns True for the record's HCD cell with these arguments;
                            ' other records write nothing.
                            strArr = {JISYFDW2(8, l), JISYFDW2(9, l), JISYFDW2(10, l), JISYFDW2(11, l), JISYFDW2(12, l), JISYFDW2(13, l), JISYFDW2(14, l), JISYFDW2(15, l), JISYFDW2(16, l), JISYFDW2(17, l), JISYFDW2(18, l), JISYFDW2(19, l), JISYFDW2(20, l), JISYFDW2(21, l), JISYFDW2(22, l), JISYFDW2(23, l), JISYFDW2(24, l), JISYFDW2(25, l), JISYFDW2(26, l), JISYFDW2(27, l), JISYFDW2(28, l), JISYFDW2(29, l), JISYFDW2(30, l), JISYFDW2(31, l), JISYFDW2(32, l), JISYFDW2(33, l), JISYFDW2(34, l), JISYFDW2(35, l), JISYFDW2(36, l), JISYFDW2(37, l), JISYFDW2(38, l), JISYFDW2(39, l), JISYFDW2(40, l), JISYFDW2(41, l), JISYFDW2(42, l), JISYFDW2(43, l), JISYFDW2(44, l), JISYFDW2(45, l), JISYFDW2(46, l), JISYFDW2(47, l), JISYFDW2(48, l), JISYFDW2(49, l), JISYFDW2(50, l), JISYFDW2(51, l), JISYFDW2(52, l), JISYFDW2(53, l), JISYFDW2(54, l), JISYFDW2(55, l), JISYFDW2(56, l), JISYFDW2(57, l), JISYFDW2(58, l), JISYFDW2(59, l), JISYFDW2(60, l), JISYFDW2(61, l), JISYFDW2(62, l), JISYFDW2(63, l), JISYFDW2(64, l), JISYFDW2(65, l), JISYFDW2(66, l), JISYFDW2(67, l), JISYFDW2(68, l), JISYFDW2(69, l), JISYFDW2(70, l), JISYFDW2(71, l), JISYFDW2(72, l), JISYFDW2(73, l), JISYFDW2(74, l), JISYFDW2(75, l), JISYFDW2(76, l), JISYFDW2(77, l), JISYFDW2(78, l), JISYFDW2(79, l), JISYFDW2(80, l), JISYFDW2(81, l), JISYFDW2(82, l), JISYFDW2(83, l), JISYFDW2(84, l), JISYFDW2(85, l), JISYFDW2(86, l), JISYFDW2(87, l)}

                            '*基本情報
                            strArr2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=05 AND NENDO=" & JISYFDW2(0, l) & " AND TCD=" & JISYFDW2(1, l) & " AND HCD=" & JISYFDW2(2, l), l + 1)
                            ' ワーク参照1 is asked for the REC=05 and REC=06 field sets that share this
                            ' record's year, TCD and HCD cells, with l + 1 as the last argument.
                            ' strArr2 feeds periods 23 to 29 through blocks starting at 10 ×
                            ' (period − 23). strArr3 gives period 30 its block at 0 to 9, and
                            ' gives each period its J0161 value. Because every record passes
                            ' through all fifteen periods, strArr2 needs at least 70 entries,
                            ' strArr3 at least 25 and str入力フラグ at least 6, or the index error ends
                            ' up in the Catch.
                            strArr3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=06 AND NENDO=" & JISYFDW2(0, l) & " AND TCD=" & JISYFDW2(1, l) & " AND HCD=" & JISYFDW2(2, l), l + 1)
                            '入力フラグ
                            str入力フラグ = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=13 AND NENDO=" & JISYFDW2(0, l) & " AND TCD=" & JISYFDW2(1, l) & " AND HCD=" & JISYFDW2(2, l), l + 1)


                            '自己点検欄
                            str項目 = If(str期間 = 16, strArr(0), _
                                        If(str期間 = 17, strArr(10), _
                                        If(str期間 = 18, strArr(20), _
                                        If(str期間 = 19, strArr(30), _
                                        If(str期間 = 20, strArr(40), _
                                        If(str期間 = 21, strArr(50), _
                                        If(str期間 = 22, strArr(60), _
                                        If(str期間 = 23, strArr2(0), _
                                        If(str期間 = 24, strArr2(10), _
                                        If(str期間 = 25, strArr2(20), _
                                        If(str期間 = 26, strArr2(30), _
                                        If(str期間 = 27, strArr2(40), _
                                        If(str期間 = 28, strArr2(50), _
                                        If(str期間 = 29, strArr2(60), _
                                        If(str期間 = 30, strArr3(0), _
                                        " ")))))))))))))))


                            ' The chain above stores field 0 of the period's block in str項目. For
                            ' period 24 that is strArr2(10), and the J0011 to J0019 values below
                            ' are fields 1 to 9 of the same block, strArr2(11) to strArr2(19).
                            strsql = ""
                            ' The UPDATE sets every column that the INSERT below writes, including
                            ' the key, so a matched row ends up holding the same values as a newly
                            ' inserted one. Each value expression here has a twin in the INSERT,
                            ' and a change to one must be made to the other.
                            strsql = strsql & "UPDATE JISY08F11B"
                            strsql = strsql & "   SET "

                            ' NENDO receives the culture-formatted text of January 1 of the
                            ' record's year.
                            strsql = strsql & "NENDO = '" & gYY開始月 & "'"
                            ' TUKI is always written as SQL NULL for these rows.
                            strsql = strsql & ",TUKI = " & "null"
                            ' Val drops leading zeros and stops at the first non-numeric
                            ' character, so "05" is written as 5 and an empty parameter as 0.
                            strsql = strsql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            ' The record's HCD cell is padded to three digits without quotes, so
                            ' "5" is written as 005, matching the three digits inside the key.
                            strsql = strsql & ",HCD = " & Val(JISYFDW2(2, l)).ToString("000")
                            ' The period number itself, 16 to 30, which also ends the check key.
                            strsql = strsql & ",DIV = " & strDIV
                            ' The key is rewritten with the value the WHERE clause matches on, so
                            ' the row's key never changes.
                            strsql = strsql & ",CHKKEY = '" & SqlLiteralText(str_CHK) & "'"

                            ' The item code is stored trimmed, while the three parts below are cut
                            ' from the untrimmed text.
                            strsql = strsql & ",J0001 = '" & SqlLiteralText(str項目.Trim) & "'"
                            ' J0002 to J0004 take two characters each from positions 0, 2 and 4,
                            ' so "010203" gives "01", "02" and "03". A non-blank item shorter than
                            ' six characters makes Substring throw, and the Catch reports it.
                            strsql = strsql & ",J0002 = '" & SqlLiteralText(If(str項目.Trim <> "", str項目.Substring(0, 2).Trim, "")) & "'"
                            strsql = strsql & ",J0003 = '" & SqlLiteralText(If(str項目.Trim <> "", str項目.Substring(2, 2).Trim, "")) & "'"
                            strsql = strsql & ",J0004 = '" & SqlLiteralText(If(str項目.Trim <> "", str項目.Substring(4, 2).Trim, "")) & "'"

                            ' str年度 always holds eight digits at this point, so the lookup depends
                            ' on str項目 alone. A blank item writes an empty J0010 without calling
                            ' Refer.
                            If str年度.Trim <> "" And str項目.Trim <> "" Then
                                ' Refer is called with "附表事業名", "中名称" and a filter on the year
                                ' text, 区分=2 and the trimmed item code. Its result has its quotes
                                ' doubled before it becomes J0010.
                                strsql = strsql & ",J0010 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & SqlLiteralText(gYY開始月) & "' AND 区分=2 AND CD='" & SqlLiteralText(str項目.Trim) & "'")) & "'"
                            Else
                                ' For a blank item, J0010 is stored as empty text, not NULL.
                                strsql = strsql & ",J0010 = ''"
                            End If


                            ' J0011 is field 1 of the block: period 17 reads strArr(11) and period
                            ' 25 reads strArr2(21). Val turns blank or non-numeric text into 0,
                            ' and the Double is written without quotes.
                            strsql = strsql & ",J0011 = " & If(str期間 = 16, Val(strArr(1)), _
                                                              If(str期間 = 17, Val(strArr(11)), _
                                                              If(str期間 = 18, Val(strArr(21)), _
                                                              If(str期間 = 19, Val(strArr(31)), _
                                                              If(str期間 = 20, Val(strArr(41)), _
                                                              If(str期間 = 21, Val(strArr(51)), _
                                                              If(str期間 = 22, Val(strArr(61)), _
                                                              If(str期間 = 23, Val(strArr2(1)), _
                                                              If(str期間 = 24, Val(strArr2(11)), _
                                                              If(str期間 = 25, Val(strArr2(21)), _
                                                              If(str期間 = 26, Val(strArr2(31)), _
                                                              If(str期間 = 27, Val(strArr2(41)), _
                                                              If(str期間 = 28, Val(strArr2(51)), _
                                                              If(str期間 = 29, Val(strArr2(61)), _
                                                              If(str期間 = 30, Val(strArr3(1)), _
                                                              0)))))))))))))))
                            ' J0012 is field 2 of the block, e.g. strArr(22) for period 18. VB's
                            ' If evaluates only the branch whose test is true, so only the current
                            ' period's index is touched.
                            strsql = strsql & ",J0012 = " & If(str期間 = 16, Val(strArr(2)), _
                                                              If(str期間 = 17, Val(strArr(12)), _
                                                              If(str期間 = 18, Val(strArr(22)), _
                                                              If(str期間 = 19, Val(strArr(32)), _
                                                              If(str期間 = 20, Val(strArr(42)), _
                                                              If(str期間 = 21, Val(strArr(52)), _
                                                              If(str期間 = 22, Val(strArr(62)), _
                                                              If(str期間 = 23, Val(strArr2(2)), _
                                                              If(str期間 = 24, Val(strArr2(12)), _
                                                              If(str期間 = 25, Val(strArr2(22)), _
                                                              If(str期間 = 26, Val(strArr2(32)), _
                                                              If(str期間 = 27, Val(strArr2(42)), _
                                                              If(str期間 = 28, Val(strArr2(52)), _
                                                              If(str期間 = 29, Val(strArr2(62)), _
                                                              If(str期間 = 30, Val(strArr3(2)), _
                                                              0)))))))))))))))
                            ' J0013 is field 3 of the block. Period 30 is the only one that reads
                            ' it from strArr3, at index 3.
                            strsql = strsql & ",J0013 = " & If(str期間 = 16, Val(strArr(3)), _
                                                              If(str期間 = 17, Val(strArr(13)), _
                                                              If(str期間 = 18, Val(strArr(23)), _
                                                              If(str期間 = 19, Val(strArr(33)), _
                                                              If(str期間 = 20, Val(strArr(43)), _
                                                              If(str期間 = 21, Val(strArr(53)), _
                                                              If(str期間 = 22, Val(strArr(63)), _
                                                              If(str期間 = 23, Val(strArr2(3)), _
                                                              If(str期間 = 24, Val(strArr2(13)), _
                                                              If(str期間 = 25, Val(strArr2(23)), _
                                                              If(str期間 = 26, Val(strArr2(33)), _
                                                              If(str期間 = 27, Val(strArr2(43)), _
                                                              If(str期間 = 28, Val(strArr2(53)), _
                                                              If(str期間 = 29, Val(strArr2(63)), _
                                                              If(str期間 = 30, Val(strArr3(3)), _
                                                              0)))))))))))))))

                            ' J0014 is field 4 of the block, e.g. strArr2(44) for period 27.
                            strsql = strsql & ",J0014 = " & If(str期間 = 16, Val(strArr(4)), _
                                                              If(str期間 = 17, Val(strArr(14)), _
                                                              If(str期間 = 18, Val(strArr(24)), _
                                                              If(str期間 = 19, Val(strArr(34)), _
                                                              If(str期間 = 20, Val(strArr(44)), _
                                                              If(str期間 = 21, Val(strArr(54)), _
                                                              If(str期間 = 22, Val(strArr(64)), _
                                                              If(str期間 = 23, Val(strArr2(4)), _
                                                              If(str期間 = 24, Val(strArr2(14)), _
                                                              If(str期間 = 25, Val(strArr2(24)), _
                                                              If(str期間 = 26, Val(strArr2(34)), _
                                                              If(str期間 = 27, Val(strArr2(44)), _
                                                              If(str期間 = 28, Val(strArr2(54)), _
                                                              If(str期間 = 29, Val(strArr2(64)), _
                                                              If(str期間 = 30, Val(strArr3(4)), _
                                                              0)))))))))))))))
                            ' J0015 is field 5 of the block, e.g. strArr(65) for period 22.
                            strsql = strsql & ",J0015 = " & If(str期間 = 16, Val(strArr(5)), _
                                                              If(str期間 = 17, Val(strArr(15)), _
                                                              If(str期間 = 18, Val(strArr(25)), _
                                                              If(str期間 = 19, Val(strArr(35)), _
                                                              If(str期間 = 20, Val(strArr(45)), _
                                                              If(str期間 = 21, Val(strArr(55)), _
                                                              If(str期間 = 22, Val(strArr(65)), _
                                                              If(str期間 = 23, Val(strArr2(5)), _
                                                              If(str期間 = 24, Val(strArr2(15)), _
                                                              If(str期間 = 25, Val(strArr2(25)), _
                                                              If(str期間 = 26, Val(strArr2(35)), _
                                                              If(str期間 = 27, Val(strArr2(45)), _
                                                              If(str期間 = 28, Val(strArr2(55)), _
                                                              If(str期間 = 29, Val(strArr2(65)), _
                                                              If(str期間 = 30, Val(strArr3(5)), _
                                                              0)))))))))))))))
                            ' J0016 is field 6 of the block, e.g. strArr2(56) for period 28.
                            strsql = strsql & ",J0016 = " & If(str期間 = 16, Val(strArr(6)), _
                                                              If(str期間 = 17, Val(strArr(16)), _
                                                              If(str期間 = 18, Val(strArr(26)), _
                                                              If(str期間 = 19, Val(strArr(36)), _
                                                              If(str期間 = 20, Val(strArr(46)), _
                                                              If(str期間 = 21, Val(strArr(56)), _
                                                              If(str期間 = 22, Val(strArr(66)), _
                                                              If(str期間 = 23, Val(strArr2(6)), _
                                                              If(str期間 = 24, Val(strArr2(16)), _
                                                              If(str期間 = 25, Val(strArr2(26)), _
                                                              If(str期間 = 26, Val(strArr2(36)), _
                                                              If(str期間 = 27, Val(strArr2(46)), _
                                                              If(str期間 = 28, Val(strArr2(56)), _
                                                              If(str期間 = 29, Val(strArr2(66)), _
                                                              If(str期間 = 30, Val(strArr3(6)), _
                                                              0)))))))))))))))
                            ' J0017 is field 7 of the block scaled down by 100000, so "1234567"
                            ' becomes 12.34567 and an empty field becomes 0. The quotient is
                            ' turned into text using the current culture's decimal separator.
                            strsql = strsql & ",J0017 = " & If(str期間 = 16, Val(strArr(7)) / 100000, _
                                                              If(str期間 = 17, Val(strArr(17)) / 100000, _
                                                              If(str期間 = 18, Val(strArr(27)) / 100000, _
                                                              If(str期間 = 19, Val(strArr(37)) / 100000, _
                                                              If(str期間 = 20, Val(strArr(47)) / 100000, _
                                                              If(str期間 = 21, Val(strArr(57)) / 100000, _
                                                              If(str期間 = 22, Val(strArr(67)) / 100000, _
                                                              If(str期間 = 23, Val(strArr2(7)) / 100000, _
                                                              If(str期間 = 24, Val(strArr2(17)) / 100000, _
                                                              If(str期間 = 25, Val(strArr2(27)) / 100000, _
                                                              If(str期間 = 26, Val(strArr2(37)) / 100000, _
                                                              If(str期間 = 27, Val(strArr2(47)) / 100000, _
                                                              If(str期間 = 28, Val(strArr2(57)) / 100000, _
                                                              If(str期間 = 29, Val(strArr2(67)) / 100000, _
                                                              If(str期間 = 30, Val(strArr3(7)) / 100000, _
                                                              0)))))))))))))))
                            ' J0018 is field 8 of the block, e.g. strArr(38) for period 19.
                            strsql = strsql & ",J0018 = " & If(str期間 = 16, Val(strArr(8)), _
                                                              If(str期間 = 17, Val(strArr(18)), _
                                                              If(str期間 = 18, Val(strArr(28)), _
                                                              If(str期間 = 19, Val(strArr(38)), _
                                                              If(str期間 = 20, Val(strArr(48)), _
                                                              If(str期間 = 21, Val(strArr(58)), _
                                                              If(str期間 = 22, Val(strArr(68)), _
                                                              If(str期間 = 23, Val(strArr2(8)), _
                                                              If(str期間 = 24, Val(strArr2(18)), _
                                                              If(str期間 = 25, Val(strArr2(28)), _
                                                              If(str期間 = 26, Val(strArr2(38)), _
                                                              If(str期間 = 27, Val(strArr2(48)), _
                                                              If(str期間 = 28, Val(strArr2(58)), _
                                                              If(str期間 = 29, Val(strArr2(68)), _
                                                              If(str期間 = 30, Val(strArr3(8)), _
                                                              0)))))))))))))))
                            ' J0019 is field 9 and closes the block; period 29 reads strArr2(69),
                            ' the highest strArr2 index used.
                            strsql = strsql & ",J0019 = " & If(str期間 = 16, Val(strArr(9)), _
                                                              If(str期間 = 17, Val(strArr(19)), _
                                                              If(str期間 = 18, Val(strArr(29)), _
                                                              If(str期間 = 19, Val(strArr(39)), _
                                                              If(str期間 = 20, Val(strArr(49)), _
                                                              If(str期間 = 21, Val(strArr(59)), _
                                                              If(str期間 = 22, Val(strArr(69)), _
                                                              If(str期間 = 23, Val(strArr2(9)), _
                                                              If(str期間 = 24, Val(strArr2(19)), _
                                                              If(str期間 = 25, Val(strArr2(29)), _
                                                              If(str期間 = 26, Val(strArr2(39)), _
                                                              If(str期間 = 27, Val(strArr2(49)), _
                                                              If(str期間 = 28, Val(strArr2(59)), _
                                                              If(str期間 = 29, Val(strArr2(69)), _
                                                              If(str期間 = 30, Val(strArr3(9)), _
                                                              0)))))))))))))))
                            ' J0161 does not come from the ten-field block. It comes from strArr3
                            ' at index period − 6, so period 16 reads strArr3(10) and period 30
                            ' reads strArr3(24).
                            strsql = strsql & ",J0161 = " & If(str期間 = 16, Val(strArr3(10)), _
                                                              If(str期間 = 17, Val(strArr3(11)), _
                                                              If(str期間 = 18, Val(strArr3(12)), _
                                                              If(str期間 = 19, Val(strArr3(13)), _
                                                              If(str期間 = 20, Val(strArr3(14)), _
                                                              If(str期間 = 21, Val(strArr3(15)), _
                                                              If(str期間 = 22, Val(strArr3(16)), _
                                                              If(str期間 = 23, Val(strArr3(17)), _
                                                              If(str期間 = 24, Val(strArr3(18)), _
                                                              If(str期間 = 25, Val(strArr3(19)), _
                                                              If(str期間 = 26, Val(strArr3(20)), _
                                                              If(str期間 = 27, Val(strArr3(21)), _
                                                              If(str期間 = 28, Val(strArr3(22)), _
                                                              If(str期間 = 29, Val(strArr3(23)), _
                                                              If(str期間 = 30, Val(strArr3(24)), _
                                                              0)))))))))))))))
                            ' Only periods 28, 29 and 30 carry a flag, from str入力フラグ(3), (4) and
                            ' (5). Every other period stores 0.
                            strsql = strsql & ",入力フラグ = " & If(str期間 = 28, Val(str入力フラグ(3)), _
                                                                If(str期間 = 29, Val(str入力フラグ(4)), _
                                                                If(str期間 = 30, Val(str入力フラグ(5)), _
                                                                0)))
                            ' SEL is reset to 0 on every write, whether the row is updated or
                            ' inserted.
                            strsql = strsql & ",SEL = 0"
                            ' CDATE is today's date converted to text in the current culture's
                            ' format and quoted.
                            strsql = strsql & ",CDATE = '" & CDate(Date.Today) & "'"
                            ' Every row carrying this key is updated. The INSERT below never runs
                            ' when at least one row matched.
                            strsql = strsql & " WHERE "
                            strsql = strsql & "CHKKEY = '" & SqlLiteralText(str_CHK) & "'"

                            ' A result of zero or less is taken to mean that no row was updated,
                            ' and the same values are then inserted as a new row. Any positive
                            ' result skips the INSERT.
                            If dbj.ExecuteSql5(strsql) <= 0 Then

                                ' The column list below and the value list after Values must stay
                                ' in the same order, position for position.
                                strsql = ""
                                strsql = strsql & "Insert Into JISY08F11B"
                                strsql = strsql & "  ("
                                ' NENDO is paired with the first value, the year text.
                                strsql = strsql & "NENDO"
                                strsql = strsql & ",TUKI"
                                strsql = strsql & ",TCD"
                                strsql = strsql & ",HCD"
                                strsql = strsql & ",DIV"
                                ' The key column, so that later runs can find this row with the
                                ' UPDATE above.
                                strsql = strsql & ",CHKKEY"
                                strsql = strsql & ",J0001"
                                strsql = strsql & ",J0002"
                                strsql = strsql & ",J0003"
                                strsql = strsql & ",J0004"
                                strsql = strsql & ",J0010"
                                ' J0011 to J0019 are paired with block fields 1 to 9, in that
                                ' order.
                                strsql = strsql & ",J0011"
                                strsql = strsql & ",J0012"
                                strsql = strsql & ",J0013"
                                strsql = strsql & ",J0014"
                                strsql = strsql & ",J0015"
                                strsql = strsql & ",J0016"
                                strsql = strsql & ",J0017"
                                strsql = strsql & ",J0018"
                                strsql = strsql & ",J0019"
                                ' J0161 is the strArr3 value indexed by period, not a block field.
                                strsql = strsql & ",J0161"
                                ' 入力フラグ is nonzero only for periods 28 to 30.
                                strsql = strsql & ",入力フラグ"
                                strsql = strsql & ",SEL"
                                strsql = strsql & ",CDATE"
                                ' The values follow in the same order as the columns above.
                                strsql = strsql & ") Values "
                                strsql = strsql & " ("

                                ' The same culture-formatted year text as in the UPDATE.
                                strsql = strsql & " '" & gYY開始月 & "'"
                                ' TUKI gets NULL, as in the UPDATE.
                                strsql = strsql & ", " & "null"
                                ' TCD from Val of the parameter, without leading zeros.
                                strsql = strsql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                ' HCD padded to three digits, e.g. "12" gives 012.
                                strsql = strsql & "," & Val(JISYFDW2(2, l)).ToString("000")
                                ' DIV, the current period.
                                strsql = strsql & "," & strDIV
                                ' The same key the UPDATE searched for.
                                strsql = strsql & ",'" & SqlLiteralText(str_CHK) & "'"

                                ' J0001, the trimmed item code.
                                strsql = strsql & ", '" & SqlLiteralText(str項目.Trim) & "'"
                                ' J0002 to J0004 carry the same six-character requirement as in
                                ' the UPDATE.
                                strsql = strsql & ",'" & SqlLiteralText(If(str項目.Trim <> "", str項目.Substring(0, 2).Trim, "")) & "'"
                                strsql = strsql & ",'" & SqlLiteralText(If(str項目.Trim <> "", str項目.Substring(2, 2).Trim, "")) & "'"
                                strsql = strsql & ",'" & SqlLiteralText(If(str項目.Trim <> "", str項目.Substring(4, 2).Trim, "")) & "'"

                                ' Same rule as the UPDATE: the name is looked up only for a
                                ' non-blank item.
                                If str年度.Trim <> "" And str項目.Trim <> "" Then
                                    strsql = strsql & ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & SqlLiteralText(gYY開始月) & "' AND 区分=2 AND CD='" & SqlLiteralText(str項目.Trim) & "'")) & "'"
                                Else
                                    strsql = strsql & ",''"
                                End If


                                ' J0011 value, field 1 of the block, e.g. strArr2(1) for period
                                ' 23.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(1)), _
                                                          If(str期間 = 17, Val(strArr(11)), _
                                                          If(str期間 = 18, Val(strArr(21)), _
                                                          If(str期間 = 19, Val(strArr(31)), _
                                                          If(str期間 = 20, Val(strArr(41)), _
                                                          If(str期間 = 21, Val(strArr(51)), _
                                                          If(str期間 = 22, Val(strArr(61)), _
                                                          If(str期間 = 23, Val(strArr2(1)), _
                                                          If(str期間 = 24, Val(strArr2(11)), _
                                                          If(str期間 = 25, Val(strArr2(21)), _
                                                          If(str期間 = 26, Val(strArr2(31)), _
                                                          If(str期間 = 27, Val(strArr2(41)), _
                                                          If(str期間 = 28, Val(strArr2(51)), _
                                                          If(str期間 = 29, Val(strArr2(61)), _
                                                          If(str期間 = 30, Val(strArr3(1)), _
                                                          0)))))))))))))))
                                ' J0012 value, field 2 of the block, e.g. strArr2(32) for period
                                ' 26.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(2)), _
                                                          If(str期間 = 17, Val(strArr(12)), _
                                                          If(str期間 = 18, Val(strArr(22)), _
                                                          If(str期間 = 19, Val(strArr(32)), _
                                                          If(str期間 = 20, Val(strArr(42)), _
                                                          If(str期間 = 21, Val(strArr(52)), _
                                                          If(str期間 = 22, Val(strArr(62)), _
                                                          If(str期間 = 23, Val(strArr2(2)), _
                                                          If(str期間 = 24, Val(strArr2(12)), _
                                                          If(str期間 = 25, Val(strArr2(22)), _
                                                          If(str期間 = 26, Val(strArr2(32)), _
                                                          If(str期間 = 27, Val(strArr2(42)), _
                                                          If(str期間 = 28, Val(strArr2(52)), _
                                                          If(str期間 = 29, Val(strArr2(62)), _
                                                          If(str期間 = 30, Val(strArr3(2)), _
                                                          0)))))))))))))))
                                ' J0013 value, field 3 of the block, e.g. strArr(53) for period
                                ' 21.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(3)), _
                                                          If(str期間 = 17, Val(strArr(13)), _
                                                          If(str期間 = 18, Val(strArr(23)), _
                                                          If(str期間 = 19, Val(strArr(33)), _
                                                          If(str期間 = 20, Val(strArr(43)), _
                                                          If(str期間 = 21, Val(strArr(53)), _
                                                          If(str期間 = 22, Val(strArr(63)), _
                                                          If(str期間 = 23, Val(strArr2(3)), _
                                                          If(str期間 = 24, Val(strArr2(13)), _
                                                          If(str期間 = 25, Val(strArr2(23)), _
                                                          If(str期間 = 26, Val(strArr2(33)), _
                                                          If(str期間 = 27, Val(strArr2(43)), _
                                                          If(str期間 = 28, Val(strArr2(53)), _
                                                          If(str期間 = 29, Val(strArr2(63)), _
                                                          If(str期間 = 30, Val(strArr3(3)), _
                                                          0)))))))))))))))

                                ' J0014 value, field 4 of the block, e.g. strArr(24) for period
                                ' 18.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(4)), _
                                                          If(str期間 = 17, Val(strArr(14)), _
                                                          If(str期間 = 18, Val(strArr(24)), _
                                                          If(str期間 = 19, Val(strArr(34)), _
                                                          If(str期間 = 20, Val(strArr(44)), _
                                                          If(str期間 = 21, Val(strArr(54)), _
                                                          If(str期間 = 22, Val(strArr(64)), _
                                                          If(str期間 = 23, Val(strArr2(4)), _
                                                          If(str期間 = 24, Val(strArr2(14)), _
                                                          If(str期間 = 25, Val(strArr2(24)), _
                                                          If(str期間 = 26, Val(strArr2(34)), _
                                                          If(str期間 = 27, Val(strArr2(44)), _
                                                          If(str期間 = 28, Val(strArr2(54)), _
                                                          If(str期間 = 29, Val(strArr2(64)), _
                                                          If(str期間 = 30, Val(strArr3(4)), _
                                                          0)))))))))))))))
                                ' J0015 value, field 5 of the block, e.g. strArr3(5) for period
                                ' 30.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(5)), _
                                                          If(str期間 = 17, Val(strArr(15)), _
                                                          If(str期間 = 18, Val(strArr(25)), _
                                                          If(str期間 = 19, Val(strArr(35)), _
                                                          If(str期間 = 20, Val(strArr(45)), _
                                                          If(str期間 = 21, Val(strArr(55)), _
                                                          If(str期間 = 22, Val(strArr(65)), _
                                                          If(str期間 = 23, Val(strArr2(5)), _
                                                          If(str期間 = 24, Val(strArr2(15)), _
                                                          If(str期間 = 25, Val(strArr2(25)), _
                                                          If(str期間 = 26, Val(strArr2(35)), _
                                                          If(str期間 = 27, Val(strArr2(45)), _
                                                          If(str期間 = 28, Val(strArr2(55)), _
                                                          If(str期間 = 29, Val(strArr2(65)), _
                                                          If(str期間 = 30, Val(strArr3(5)), _
                                                          0)))))))))))))))
                                ' J0016 value, field 6 of the block, e.g. strArr(16) for period
                                ' 17.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(6)), _
                                                          If(str期間 = 17, Val(strArr(16)), _
                                                          If(str期間 = 18, Val(strArr(26)), _
                                                          If(str期間 = 19, Val(strArr(36)), _
                                                          If(str期間 = 20, Val(strArr(46)), _
                                                          If(str期間 = 21, Val(strArr(56)), _
                                                          If(str期間 = 22, Val(strArr(66)), _
                                                          If(str期間 = 23, Val(strArr2(6)), _
                                                          If(str期間 = 24, Val(strArr2(16)), _
                                                          If(str期間 = 25, Val(strArr2(26)), _
                                                          If(str期間 = 26, Val(strArr2(36)), _
                                                          If(str期間 = 27, Val(strArr2(46)), _
                                                          If(str期間 = 28, Val(strArr2(56)), _
                                                          If(str期間 = 29, Val(strArr2(66)), _
                                                          If(str期間 = 30, Val(strArr3(6)), _
                                                          0)))))))))))))))
                                ' J0017 value, divided by 100000 exactly as in the UPDATE:
                                ' "500000" gives 5.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(7)) / 100000, _
                                                          If(str期間 = 17, Val(strArr(17)) / 100000, _
                                                          If(str期間 = 18, Val(strArr(27)) / 100000, _
                                                          If(str期間 = 19, Val(strArr(37)) / 100000, _
                                                          If(str期間 = 20, Val(strArr(47)) / 100000, _
                                                          If(str期間 = 21, Val(strArr(57)) / 100000, _
                                                          If(str期間 = 22, Val(strArr(67)) / 100000, _
                                                          If(str期間 = 23, Val(strArr2(7)) / 100000, _
                                                          If(str期間 = 24, Val(strArr2(17)) / 100000, _
                                                          If(str期間 = 25, Val(strArr2(27)) / 100000, _
                                                          If(str期間 = 26, Val(strArr2(37)) / 100000, _
                                                          If(str期間 = 27, Val(strArr2(47)) / 100000, _
                                                          If(str期間 = 28, Val(strArr2(57)) / 100000, _
                                                          If(str期間 = 29, Val(strArr2(67)) / 100000, _
                                                          If(str期間 = 30, Val(strArr3(7)) / 100000, _
                                                          0)))))))))))))))
                                ' J0018 value, field 8 of the block, e.g. strArr2(58) for period
                                ' 28.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(8)), _
                                                          If(str期間 = 17, Val(strArr(18)), _
                                                          If(str期間 = 18, Val(strArr(28)), _
                                                          If(str期間 = 19, Val(strArr(38)), _
                                                          If(str期間 = 20, Val(strArr(48)), _
                                                          If(str期間 = 21, Val(strArr(58)), _
                                                          If(str期間 = 22, Val(strArr(68)), _
                                                          If(str期間 = 23, Val(strArr2(8)), _
                                                          If(str期間 = 24, Val(strArr2(18)), _
                                                          If(str期間 = 25, Val(strArr2(28)), _
                                                          If(str期間 = 26, Val(strArr2(38)), _
                                                          If(str期間 = 27, Val(strArr2(48)), _
                                                          If(str期間 = 28, Val(strArr2(58)), _
                                                          If(str期間 = 29, Val(strArr2(68)), _
                                                          If(str期間 = 30, Val(strArr3(8)), _
                                                          0)))))))))))))))
                                ' J0019 value, field 9 of the block, e.g. strArr(9) for period 16.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr(9)), _
                                                          If(str期間 = 17, Val(strArr(19)), _
                                                          If(str期間 = 18, Val(strArr(29)), _
                                                          If(str期間 = 19, Val(strArr(39)), _
                                                          If(str期間 = 20, Val(strArr(49)), _
                                                          If(str期間 = 21, Val(strArr(59)), _
                                                          If(str期間 = 22, Val(strArr(69)), _
                                                          If(str期間 = 23, Val(strArr2(9)), _
                                                          If(str期間 = 24, Val(strArr2(19)), _
                                                          If(str期間 = 25, Val(strArr2(29)), _
                                                          If(str期間 = 26, Val(strArr2(39)), _
                                                          If(str期間 = 27, Val(strArr2(49)), _
                                                          If(str期間 = 28, Val(strArr2(59)), _
                                                          If(str期間 = 29, Val(strArr2(69)), _
                                                          If(str期間 = 30, Val(strArr3(9)), _
                                                          0)))))))))))))))
                                ' J0161 value, strArr3 at period − 6, e.g. strArr3(17) for period
                                ' 23.
                                strsql = strsql & "," & If(str期間 = 16, Val(strArr3(10)), _
                                                          If(str期間 = 17, Val(strArr3(11)), _
                                                          If(str期間 = 18, Val(strArr3(12)), _
                                                          If(str期間 = 19, Val(strArr3(13)), _
                                                          If(str期間 = 20, Val(strArr3(14)), _
                                                          If(str期間 = 21, Val(strArr3(15)), _
                                                          If(str期間 = 22, Val(strArr3(16)), _
                                                          If(str期間 = 23, Val(strArr3(17)), _
                                                          If(str期間 = 24, Val(strArr3(18)), _
                                                          If(str期間 = 25, Val(strArr3(19)), _
                                                          If(str期間 = 26, Val(strArr3(20)), _
                                                          If(str期間 = 27, Val(strArr3(21)), _
                                                          If(str期間 = 28, Val(strArr3(22)), _
                                                          If(str期間 = 29, Val(strArr3(23)), _
                                                          If(str期間 = 30, Val(strArr3(24)), _
                                                          0)))))))))))))))
                                ' 入力フラグ value: str入力フラグ(4) for period 29, and 0 outside periods 28
                                ' to 30.
                                strsql = strsql & "," & If(str期間 = 28, Val(str入力フラグ(3)), _
                                                            If(str期間 = 29, Val(str入力フラグ(4)), _
                                                            If(str期間 = 30, Val(str入力フラグ(5)), _
                                                            0)))
                                ' SEL starts at 0, as in the UPDATE.
                                strsql = strsql & "," & "0"

                                ' CDATE is today's date text, written in the same way as in the
                                ' UPDATE.
                                strsql = strsql & ", '" & CDate(Date.Today) & "'"

                                ' The closing parenthesis ends the value list, which holds one
                                ' value per column named above.
                                strsql = strsql & ")"

                                ' The INSERT result is not checked; an error raised by it reaches
                                ' the Catch.
                                fn_RecCount = dbj.ExecuteSql5(strsql)

                            End If

                        End If
                    End If
                Next

#End Region

            Next

        Catch ex As System.Exception
            ' Callers see the method name at the start of the message, and the original exception
            ' is kept as the inner exception.
            Throw New Exception("DJIY07016F12 " & ex.Message, ex)
        End Try

        ' Reached only after both loops finish without an exception. A run in which no record
        ' passes the filters also returns True.
        DJIY07016F12 = True

    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal: "O'Neil" becomes "O''Neil", so the quote is
    ''' stored as data. Other characters are left as they are.
    ''' </summary>
    Private Shared Function SqlLiteralText(ByVal value As String) As String
        ' Nothing becomes empty text, so a Refer result of Nothing is written as ''.
        If value Is Nothing Then Return ""
        ' Each single quote is doubled and nothing else is changed, so text without quotes comes
        ' back unchanged.
        Return value.Replace("'", "''")
    End Function
End Class
