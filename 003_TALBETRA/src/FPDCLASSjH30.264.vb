' Copies rows from the class-level string array JISYFDW2 into table JISKT02, one record per
' qualifying row, for the years between the two bounds and one prefecture code. JISYFDW2 must be
' filled before DJIYB02001 is called. The method reads rows in order until the first empty one. It
' keeps those whose column 7 is "B02", whose year is in range and for which ワーク有 returns True on
' the insurer code. For each kept row it builds a CHKKEY from year, prefecture and insurer, tries
' an UPDATE matched on that key, and falls back to an INSERT of the same values when
' dbj.ExecuteSql5 returns zero or less.
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjH30

#Region "ＤＪIYD02 保険者マスタ登録（被保険者枝番"
    ''' <summary>
    ''' ＤＪIYD02 保険者マスタ登録（被保険者枝番
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns>
    ''' True: 正常　/　False:データなし
    ''' </returns>
    Public Function DJIYB02001(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is the default. The only path that leaves it unchanged is the Exit Function below,
        ' because exceptions are rethrown and any other exit reaches the final True.
        DJIYB02001 = False
        Try
            'ダウンロードＩＦデータの読込
            If JISYFDW2 Is Nothing Then
                ' A Nothing array is the one case reported as "no data". An allocated array with
                ' no usable rows still ends in True.
                DJIYB02001 = False 'データはありません
                Exit Function
            End If
            Dim strSql As String = ""
            ' The array is indexed (column, row), so GetLength(1) is the row count and WW_Ix walks
            ' rows. Column 0 holds the two-digit year, 2 the insurer code, 7 the record kind, and
            ' 8 to 46 the amounts.
            For WW_Ix As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' Scanning stops at the first row whose column 0 is Nothing or empty, so any
                ' filled rows after a gap are never read.
                If JISYFDW2(0, WW_Ix) Is Nothing Then
                    Exit For
                ElseIf JISYFDW2(0, WW_Ix) = "" Then    'データ行が終わり
                    Exit For
                End If
                ' Column 0 is taken as a year offset from 2000: "18" gives 18 + 2000 = 2018, then
                ' "20180101". Val reads the leading digits and yields 0 for non-numeric text,
                ' which gives "20000101".
                Dim WW_LW_YMD As String = (Val(JISYFDW2(0, WW_Ix)) + 2000).ToString("0000") & "0101"  '年度で抽出
                ' The parsed DateTime is stored in a String, so WW_LW_NENDO holds January 1 of
                ' that year as date text in the current culture's format. The range test below and
                ' the NENDO column both receive that text.
                Dim WW_LW_NENDO As String = DateTime.Parse(WW_LW_YMD.Substring(0, 4) & "/" & WW_LW_YMD.Substring(4, 2) & "/" & WW_LW_YMD.Substring(6, 2))

                Dim key_Nendo As String = WW_LW_NENDO '年度
                Dim key_Tukii As String = Nothing '月←年度の判定で消える
                ' The prefecture code is put into SQL as it stands, unquoted, so it must be
                ' numeric text.
                Dim key_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県コード
                Dim key_HCD As String = "00" '保険者コード(00固定)

                ' The key stays empty for rows that fail the filter below, and those rows are
                ' skipped without touching the table.
                Dim wkchkkey As String = ""   'ＣｈｋＫｅｙ
                'データ取得（開始年度～終了年度)
                If JISYFDW2(7, WW_Ix) = "B02" And WW_LW_NENDO >= g開始年度 And WW_LW_NENDO <= g終了年度 Then
                    '現行クレーム追加・修正ロジックで使用している年度判定
                    key_TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県コード
                    ' The branch key is always "00", so the last two characters of every CHKKEY
                    ' are "00".
                    key_HCD = "00" '保険者コード(00固定)
                    ' For example, 2018, "13" and "001" give "20180000001300100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    wkchkkey = DateTime.Parse(WW_LW_NENDO).ToString("yyyy") & "000000" & key_TCD & Val(JISYFDW2(2, WW_Ix)).ToString("000") & Integer.Parse(key_HCD).ToString("00")

                    '該当レコードを読む
                    If ワーク有(JISYFDW2(2, WW_Ix), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        '該当レコードがある場合
                        strSql = ""
                        ' The UPDATE is matched only on CHKKEY, so at most the records sharing
                        ' that year, prefecture and insurer code are rewritten. The row's values
                        ' overwrite every listed column, including NENDO and the key itself.
                        strSql = strSql & "UPDATE JISKT02"
                        strSql = strSql & "   SET "
                        ' NENDO is written as the date text from the conversion above, in quotes,
                        ' not as a bare year.
                        strSql = strSql & "NENDO = '" & WW_LW_NENDO & "'"
                        strSql = strSql & ",TUKI = null"
                        strSql = strSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The insurer code is padded to three digits, e.g. "7" becomes "007".
                        ' Because it is unquoted, the database still receives the number 7.
                        strSql = strSql & ",HCD = " & (Val(JISYFDW2(2, WW_Ix))).ToString("000")
                        ' DIV is written as the numeric literal 00, which is zero, matching the
                        ' fixed "00" in the key.
                        strSql = strSql & ",DIV = 00"
                        ' Doubling single quotes keeps the literal closed should the prefecture
                        ' code text contain one. The same escaped key is used in the WHERE clause
                        ' and in the INSERT.
                        strSql = strSql & ",CHKKEY = '" & wkchkkey.Replace("'", "''") & "'"
                        ' The start is fixed at March 1 of the record's year, e.g. "2018/03/01".
                        strSql = strSql & ",STUKI = '" & DateTime.Parse(WW_LW_NENDO).ToString("yyyy") & "/03/01'"
                        ' The end value is whatever HIdukeWA returns for February 1 of the same
                        ' year with arguments 1 and "Y". The INSERT uses the identical expression
                        ' so both paths store the same ETUKI.
                        strSql = strSql & ",ETUKI = '" & HIdukeWA(DateTime.Parse(WW_LW_NENDO).ToString("yyyy") & "/02/01", 1, "Y") & "'"
                        ' Columns 8 to 11 feed J0004, J0005, J0014 and J0015. Val turns blank or
                        ' non-numeric cells into 0, so empty amounts are stored as zero rather
                        ' than failing.
                        strSql = strSql & ",J0004 = " & Val(JISYFDW2(8, WW_Ix))
                        strSql = strSql & ",J0005 = " & Val(JISYFDW2(9, WW_Ix))
                        strSql = strSql & ",J0014 = " & Val(JISYFDW2(10, WW_Ix))
                        strSql = strSql & ",J0015 = " & Val(JISYFDW2(11, WW_Ix))
                        ' J0024, J0025, J0034 and J0035 are always set to 0 and do not come from
                        ' the row.
                        strSql = strSql & ",J0024 = " & 0
                        strSql = strSql & ",J0025 = " & 0
                        strSql = strSql & ",J0034 = " & 0
                        strSql = strSql & ",J0035 = " & 0
                        ' Columns 12 and 13 go to J0294 and J0295. From column 14 on, the source
                        ' columns continue in order through J0061 to J0105, ending at column 37.
                        strSql = strSql & ",J0294 = " & Val(JISYFDW2(12, WW_Ix))
                        strSql = strSql & ",J0295 = " & Val(JISYFDW2(13, WW_Ix))
                        strSql = strSql & ",J0061 = " & Val(JISYFDW2(14, WW_Ix))
                        strSql = strSql & ",J0062 = " & Val(JISYFDW2(15, WW_Ix))
                        strSql = strSql & ",J0063 = " & Val(JISYFDW2(16, WW_Ix))
                        strSql = strSql & ",J0064 = " & Val(JISYFDW2(17, WW_Ix))
                        strSql = strSql & ",J0065 = " & Val(JISYFDW2(18, WW_Ix))
                        strSql = strSql & ",J0071 = " & Val(JISYFDW2(19, WW_Ix))
                        strSql = strSql & ",J0072 = " & Val(JISYFDW2(20, WW_Ix))
                        strSql = strSql & ",J0073 = " & Val(JISYFDW2(21, WW_Ix))
                        strSql = strSql & ",J0074 = " & Val(JISYFDW2(22, WW_Ix))
                        strSql = strSql & ",J0075 = " & Val(JISYFDW2(23, WW_Ix))
                        strSql = strSql & ",J0081 = " & Val(JISYFDW2(24, WW_Ix))
                        strSql = strSql & ",J0082 = " & Val(JISYFDW2(25, WW_Ix))
                        strSql = strSql & ",J0083 = " & Val(JISYFDW2(26, WW_Ix))
                        strSql = strSql & ",J0084 = " & Val(JISYFDW2(27, WW_Ix))
                        strSql = strSql & ",J0085 = " & Val(JISYFDW2(28, WW_Ix))
                        strSql = strSql & ",J0091 = " & Val(JISYFDW2(29, WW_Ix))
                        strSql = strSql & ",J0092 = " & Val(JISYFDW2(30, WW_Ix))
                        strSql = strSql & ",J0093 = " & Val(JISYFDW2(31, WW_Ix))
                        strSql = strSql & ",J0094 = " & Val(JISYFDW2(32, WW_Ix))
                        strSql = strSql & ",J0095 = " & Val(JISYFDW2(33, WW_Ix))
                        strSql = strSql & ",J0101 = " & Val(JISYFDW2(34, WW_Ix))
                        strSql = strSql & ",J0102 = " & Val(JISYFDW2(35, WW_Ix))
                        strSql = strSql & ",J0103 = " & Val(JISYFDW2(36, WW_Ix))
                        strSql = strSql & ",J0105 = " & Val(JISYFDW2(37, WW_Ix))
                        ' J0111 to J0115 are zeroed, so the next source column, 38, maps to J0121.
                        strSql = strSql & ",J0111 = " & 0
                        strSql = strSql & ",J0112 = " & 0
                        strSql = strSql & ",J0113 = " & 0
                        strSql = strSql & ",J0115 = " & 0
                        strSql = strSql & ",J0121 = " & Val(JISYFDW2(38, WW_Ix))
                        strSql = strSql & ",J0122 = " & Val(JISYFDW2(39, WW_Ix))
                        strSql = strSql & ",J0123 = " & Val(JISYFDW2(40, WW_Ix))
                        strSql = strSql & ",J0124 = " & Val(JISYFDW2(41, WW_Ix))
                        ' The J0131 to J0134 group is also forced to 0. Column 42 resumes the
                        ' mapping at J0141 and column 46 is the last one read.
                        strSql = strSql & ",J0131 = " & 0
                        strSql = strSql & ",J0132 = " & 0
                        strSql = strSql & ",J0133 = " & 0
                        strSql = strSql & ",J0134 = " & 0
                        strSql = strSql & ",J0141 = " & Val(JISYFDW2(42, WW_Ix))
                        strSql = strSql & ",J0142 = " & Val(JISYFDW2(43, WW_Ix))
                        strSql = strSql & ",J0143 = " & Val(JISYFDW2(44, WW_Ix))
                        strSql = strSql & ",J0144 = " & Val(JISYFDW2(45, WW_Ix))
                        strSql = strSql & ",J0145 = " & Val(JISYFDW2(46, WW_Ix))
                        ' Every written record gets SEL = 0, while the ワーク有 check above filters on
                        ' SEL=1.
                        strSql = strSql & ",SEL = " & 0
                        ' Today's date is turned into text by the current culture before being
                        ' quoted, so the stored form depends on the machine's regional settings.
                        strSql = strSql & ",CDATE = '" & Date.Today & "'"
                        strSql = strSql & " WHERE "
                        strSql = strSql & "CHKKEY = '" & wkchkkey.Replace("'", "''") & "'"

                        ' Reaching the INSERT depends only on the value returned here, read as
                        ' "nothing matched this CHKKEY". An existing record is therefore updated
                        ' in place, and only a missing one is added.
                        If dbj.ExecuteSql5(strSql) <= 0 Then   ''SQL実行
                            '更新できなかった場合
                            strSql = ""
                            ' The column list below and the Values list must stay in the same
                            ' order and the same length. Adding or moving a column in one without
                            ' the other shifts every later value into the wrong column.
                            strSql = strSql & "Insert Into JISKT02"
                            strSql = strSql & "  ("
                            strSql = strSql & "NENDO"
                            strSql = strSql & ",TUKI"
                            strSql = strSql & ",TCD"
                            strSql = strSql & ",HCD"
                            strSql = strSql & ",DIV"
                            strSql = strSql & ",CHKKEY"
                            strSql = strSql & ",STUKI"
                            strSql = strSql & ",ETUKI"
                            strSql = strSql & ",J0004"
                            strSql = strSql & ",J0005"
                            strSql = strSql & ",J0014"
                            strSql = strSql & ",J0015"
                            strSql = strSql & ",J0024"
                            strSql = strSql & ",J0025"
                            strSql = strSql & ",J0034"
                            strSql = strSql & ",J0035"
                            strSql = strSql & ",J0294"
                            strSql = strSql & ",J0295"
                            strSql = strSql & ",J0061"
                            strSql = strSql & ",J0062"
                            strSql = strSql & ",J0063"
                            strSql = strSql & ",J0064"
                            strSql = strSql & ",J0065"
                            strSql = strSql & ",J0071"
                            strSql = strSql & ",J0072"
                            strSql = strSql & ",J0073"
                            strSql = strSql & ",J0074"
                            strSql = strSql & ",J0075"
                            strSql = strSql & ",J0081"
                            strSql = strSql & ",J0082"
                            strSql = strSql & ",J0083"
                            strSql = strSql & ",J0084"
                            strSql = strSql & ",J0085"
                            strSql = strSql & ",J0091"
                            strSql = strSql & ",J0092"
                            strSql = strSql & ",J0093"
                            strSql = strSql & ",J0094"
                            strSql = strSql & ",J0095"
                            strSql = strSql & ",J0101"
                            strSql = strSql & ",J0102"
                            strSql = strSql & ",J0103"
                            strSql = strSql & ",J0105"
                            strSql = strSql & ",J0111"
                            strSql = strSql & ",J0112"
                            strSql = strSql & ",J0113"
                            strSql = strSql & ",J0115"
                            strSql = strSql & ",J0121"
                            strSql = strSql & ",J0122"
                            strSql = strSql & ",J0123"
                            strSql = strSql & ",J0124"
                            strSql = strSql & ",J0131"
                            strSql = strSql & ",J0132"
                            strSql = strSql & ",J0133"
                            strSql = strSql & ",J0134"
                            strSql = strSql & ",J0141"
                            strSql = strSql & ",J0142"
                            strSql = strSql & ",J0143"
                            strSql = strSql & ",J0144"
                            strSql = strSql & ",J0145"
                            strSql = strSql & ",SEL"
                            strSql = strSql & ",CDATE"
                            strSql = strSql & ") Values  ("
                            ' The values mirror the UPDATE: the same NENDO text, null month,
                            ' prefecture, padded insurer code, DIV zero and escaped key.
                            strSql = strSql & " '" & WW_LW_NENDO & "'"
                            strSql = strSql & ", " & "null"
                            strSql = strSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSql = strSql & "," & (Val(JISYFDW2(2, WW_Ix))).ToString("000")
                            strSql = strSql & "," & "00"
                            strSql = strSql & ",'" & wkchkkey.Replace("'", "''") & "'"
                            strSql = strSql & ", '" & DateTime.Parse(WW_LW_NENDO).ToString("yyyy") & "/03/01'"
                            strSql = strSql & ", '" & HIdukeWA(DateTime.Parse(WW_LW_NENDO).ToString("yyyy") & "/02/01", 1, "Y") & "'"
                            ' The same source columns 8 to 46 and the same zeroed groups are used
                            ' as in the UPDATE, so a record reads the same whether it was inserted
                            ' or updated.
                            strSql = strSql & "," & Val(JISYFDW2(8, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(9, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(10, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(11, WW_Ix))
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & Val(JISYFDW2(12, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(13, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(14, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(15, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(16, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(17, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(18, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(19, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(20, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(21, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(22, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(23, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(24, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(25, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(26, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(27, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(28, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(29, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(30, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(31, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(32, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(33, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(34, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(35, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(36, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(37, WW_Ix))
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & Val(JISYFDW2(38, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(39, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(40, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(41, WW_Ix))
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & "0"
                            strSql = strSql & "," & Val(JISYFDW2(42, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(43, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(44, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(45, WW_Ix))
                            strSql = strSql & "," & Val(JISYFDW2(46, WW_Ix))
                            strSql = strSql & "," & "0"
                            ' SEL 0 and today's date close the list, matching the last two names
                            ' in the column list.
                            strSql = strSql & ", '" & Date.Today & "'"
                            strSql = strSql & ")"

                            ' The INSERT's return value leads to no action, so the loop goes on to
                            ' the next row either way.
                            If dbj.ExecuteSql5(strSql) <= 0 Then   ''SQL実行
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. A failure on any row stops the loop, and rows already written are not
            ' undone here.
            Throw New Exception("DJIYB02001 " & ex.Message, ex)
        End Try
        ' True is returned whenever the array exists and no exception occurred, even if no row
        ' passed the filter.
        DJIYB02001 = True
    End Function
#End Region

End Class
