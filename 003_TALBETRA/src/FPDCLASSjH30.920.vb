' Exports, for a range of years and one prefecture (and optionally one insurer), the counts stored
' in table JISY1011 to a fixed-width text file. Each table row becomes four 1024-character lines.
' One SQL query selects the rows, ordered by prefecture and insurer. Each row then goes through
' master lookups: Refer for a replacement insurer code and Refer2 for a one-digit division. After
' that, its four records are built into one string and written. OUTCNT counts the rows written,
' and the Finally block either deletes a file that got no rows or adds that count to JISCNT, both
' fields held outside this method.
Option Explicit On

Imports System.IO
Imports System.Text
Imports CLASSLIB
Partial Public Class FPDCLASSjH30

    '二次元点検対象者情報
    '二次元点検対象者情報をテキストで吐き出す処理

    Public Function DJOY090122(ByVal g開始年度 As String,
                                    ByVal g終了年度 As String,
                                    ByVal gPATH As String,
                                    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                    ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs is declared outside the Try so the Finally block can dispose it on every path; it
        ' stays Nothing when ExecuteSql2 throws before returning.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQL As String = ""

        ' str collects all four records of one table row, including their CRLFs, and is written
        ' with a single Write call per row.
        Dim str As String = ""

        ' Every column gets a tb1_ alias, and the loop reads fields only by these aliases, so a
        ' column renamed here must be renamed in the reads as well. The 60 J columns are named J0
        ' plus a group digit (2, 3 or 5), a field digit (1 to 5) and a record digit (1 to 4). The
        ' record digit decides which of the four output lines a count is written to.
        SQL = "select "

        SQL += " tb1.NENDO as tb1_NENDO"      '年度
        SQL += ",tb1.TCD as tb1_TCD"      '道府県コード
        SQL += ",tb1.HCD as tb1_HCD"      '保険者コード
        '市町村コード(補助) 2
        SQL += ",tb1.J0211 as tb1_J0211"      '市町村コード(補助)1
        SQL += ",tb1.J0221 as tb1_J0221"      '市町村コード(補助)2
        SQL += ",tb1.J0231 as tb1_J0231"      '市町村コード(補助)3
        SQL += ",tb1.J0241 as tb1_J0241"      '市町村コード(補助)4
        SQL += ",tb1.J0251 as tb1_J0251"      '都道府県コード(国保連)

        '市町村コード(国保) 3
        SQL += ",tb1.J0311 as tb1_J0311"      '市町村コード(国保)1
        SQL += ",tb1.J0321 as tb1_J0321"      '市町村コード(国保)2
        SQL += ",tb1.J0331 as tb1_J0331"      '市町村コード(国保)3
        SQL += ",tb1.J0341 as tb1_J0341"      '市町村コード(国保)4
        SQL += ",tb1.J0351 as tb1_J0351"      '受診者数(要指導・要医療)

        '市町村コード(後期) 4
        SQL += ",tb1.J0511 as tb1_J0511"      '市町村コード(後期)1
        SQL += ",tb1.J0521 as tb1_J0521"      '市町村コード(後期)2
        SQL += ",tb1.J0531 as tb1_J0531"      '市町村コード(後期)3
        SQL += ",tb1.J0541 as tb1_J0541"      '市町村コード(後期)4
        SQL += ",tb1.J0551 as tb1_J0551"      '受診者数(要指導・要医療)

        '市町村コード(補助) 2
        SQL += ",tb1.J0212 as tb1_J0212"      '市町村コード(補助)1
        ' From here the columns end in 2 and feed record 2; the blocks ending in 3 and 4 repeat
        ' the same group and field order for records 3 and 4.
        SQL += ",tb1.J0222 as tb1_J0222"      '市町村コード(補助)2
        SQL += ",tb1.J0232 as tb1_J0232"      '市町村コード(補助)3
        SQL += ",tb1.J0242 as tb1_J0242"      '市町村コード(補助)4
        SQL += ",tb1.J0252 as tb1_J0252"      '都道府県コード(国保連)

        '市町村コード(国保) 3
        SQL += ",tb1.J0312 as tb1_J0312"      '市町村コード(国保)1
        SQL += ",tb1.J0322 as tb1_J0322"      '市町村コード(国保)2
        SQL += ",tb1.J0332 as tb1_J0332"      '市町村コード(国保)3
        SQL += ",tb1.J0342 as tb1_J0342"      '市町村コード(国保)4
        SQL += ",tb1.J0352 as tb1_J0352"      '受診者数(要指導・要医療)

        '市町村コード(後期) 4
        SQL += ",tb1.J0512 as tb1_J0512"      '市町村コード(後期)1
        SQL += ",tb1.J0522 as tb1_J0522"      '市町村コード(後期)2
        SQL += ",tb1.J0532 as tb1_J0532"      '市町村コード(後期)3
        SQL += ",tb1.J0542 as tb1_J0542"      '市町村コード(後期)4
        SQL += ",tb1.J0552 as tb1_J0552"      '受診者数(要指導・要医療)

        '市町村コード(補助) 2
        SQL += ",tb1.J0213 as tb1_J0213"      '市町村コード(補助)1
        SQL += ",tb1.J0223 as tb1_J0223"      '市町村コード(補助)2
        SQL += ",tb1.J0233 as tb1_J0233"      '市町村コード(補助)3
        SQL += ",tb1.J0243 as tb1_J0243"      '市町村コード(補助)4
        SQL += ",tb1.J0253 as tb1_J0253"      '都道府県コード(国保連)

        '市町村コード(国保) 3
        SQL += ",tb1.J0313 as tb1_J0313"      '市町村コード(国保)1
        SQL += ",tb1.J0323 as tb1_J0323"      '市町村コード(国保)2
        SQL += ",tb1.J0333 as tb1_J0333"      '市町村コード(国保)3
        SQL += ",tb1.J0343 as tb1_J0343"      '市町村コード(国保)4
        SQL += ",tb1.J0353 as tb1_J0353"      '受診者数(要指導・要医療)

        '市町村コード(後期) 4
        SQL += ",tb1.J0513 as tb1_J0513"      '市町村コード(後期)1
        SQL += ",tb1.J0523 as tb1_J0523"      '市町村コード(後期)2
        SQL += ",tb1.J0533 as tb1_J0533"      '市町村コード(後期)3
        SQL += ",tb1.J0543 as tb1_J0543"      '市町村コード(後期)4
        SQL += ",tb1.J0553 as tb1_J0553"      '受診者数(要指導・要医療)

        '市町村コード(補助) 2
        SQL += ",tb1.J0214 as tb1_J0214"      '市町村コード(補助)1
        SQL += ",tb1.J0224 as tb1_J0224"      '市町村コード(補助)2
        SQL += ",tb1.J0234 as tb1_J0234"      '市町村コード(補助)3
        SQL += ",tb1.J0244 as tb1_J0244"      '市町村コード(補助)4
        SQL += ",tb1.J0254 as tb1_J0254"      '都道府県コード(国保連)

        '市町村コード(国保) 3
        SQL += ",tb1.J0314 as tb1_J0314"      '市町村コード(国保)1
        SQL += ",tb1.J0324 as tb1_J0324"      '市町村コード(国保)2
        SQL += ",tb1.J0334 as tb1_J0334"      '市町村コード(国保)3
        SQL += ",tb1.J0344 as tb1_J0344"      '市町村コード(国保)4
        SQL += ",tb1.J0354 as tb1_J0354"      '受診者数(要指導・要医療)

        '市町村コード(後期) 4
        SQL += ",tb1.J0514 as tb1_J0514"      '市町村コード(後期)1
        SQL += ",tb1.J0524 as tb1_J0524"      '市町村コード(後期)2
        SQL += ",tb1.J0534 as tb1_J0534"      '市町村コード(後期)3
        SQL += ",tb1.J0544 as tb1_J0544"      '市町村コード(後期)4
        SQL += ",tb1.J0554 as tb1_J0554"      '受診者数(要指導・要医療)

        ' The alias tb1 is needed because the correlated subqueries in the where clause refer to
        ' tb1.HCD and tb1.TCD.
        SQL += " from JISY1011 as tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture; otherwise
        ' the second branch adds an HCD condition. Apart from that condition the two where clauses
        ' are identical, so a change to one must be copied to the other.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' The year bounds are quoted with single quotes doubled. The prefecture number goes
            ' through Val, so only its numeric value reaches the SQL: "13" becomes 13 and an empty
            ' string becomes 0. If 報告マスタ has no row for the pair, the subquery yields NULL, the
            ' comparison with 1 is not true, and the row is excluded.
            SQL += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                 & "and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and " _
                 & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                 & "  and  " _
                 & " HCD=tb1.HCD)=1 " _
                 & "and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " _
                 & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                 & "  and " _
                 & "  tb1.DIV=03"
        Else

            ' HCD is compared with Val of the insurer number, so "045" and "45" select the same
            ' insurer.
            SQL += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                 & "  and " _
                 & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                 & "and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and " _
                 & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                 & "  and  " _
                 & " HCD=tb1.HCD)=1 " _
                 & "and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " _
                 & "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                 & "  and " _
                 & "  tb1.DIV=03 "

        End If
        ' This ordering fixes the line order of the output file. The unqualified names resolve to
        ' tb1, the only table in the outer query.
        SQL += " ORDER BY TCD ASC , HCD ASC "

        ' The function starts as False, but failures leave through the rethrow in Catch, so every
        ' call that returns normally ends with True.
        DJOY090122 = False

        ' writer is declared outside the Try so the Finally block can dispose it before deciding
        ' whether to delete the file.
        Dim writer As StreamWriter = Nothing
        Try

            ' Code page 932 is used for output. Every character written is an ASCII digit, sign or
            ' space, so each 1024-character line takes 1024 bytes in this encoding.
            Dim utf As Encoding = System.Text.Encoding.GetEncoding(932)
            OUTCNT = 0
            ' Passing False for append overwrites any existing file at gPATH. The file is created
            ' before the query runs, so it exists even when no row comes back, which is why the
            ' Finally block checks for it.
            writer = _
             New StreamWriter(gPATH, False, utf)

            'レコードセットする
            ' OUTCNT is zeroed before the query runs, so a failure in ExecuteSql2 or in the first
            ' row leaves zero for the Finally block, which then deletes the file.
            rs = dbj.ExecuteSql2(SQL)

            ' With no rows, nothing is written and OUTCNT stays 0, so the Finally block deletes
            ' the empty file.
            If rs.HasRows = True Then

                ' These header parts are recomputed for every row and shared by records 2 to 4 of
                ' that row.
                Dim wTCD As String = ""
                Dim wHCD As String = ""
                Dim wNENDO As String = ""
                Dim wSAKUSEI As String = ""
                Dim wKUBUN As String = ""

                ' Each line has a 16-character header: 2-character year, 2-character prefecture (7
                ' becomes "07"), 3-character insurer, 2-character record number, 6-character date
                ' and 1-character division. After the header come 84 spaces, then 15 signed fields
                ' of 13 characters (195 in all), then 729 spaces. That gives 1024 characters
                ' before the CRLF.
                While rs.Read

                    wNENDO = CDate(rs("tb1_NENDO")).ToString
                    ' Only the two-digit year is kept, so a NENDO parsed as 1 April 2021 gives
                    ' "21". A NENDO that does not parse as a date throws here and ends the export.
                    wNENDO = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")

                    '*** 道府県コード 
                    wTCD = Microsoft.VisualBasic.Val(rs("tb1_TCD")).ToString("00")

                    ' The old insurer code is looked up by HCD and TCD. When it is
                    ' present it replaces the table's HCD in all four headers.
                    wHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))

                    ' A lookup result of "0" is treated as having no old code, so the row's own
                    ' HCD is used instead.
                    If wHCD = "0" Then
                        wHCD = ""
                    End If

                    Dim shiyou1 As String = ""
                    shiyou1 = wHCD

                    ' An empty result falls back to the row's HCD. If Refer returns Nothing, it
                    ' goes the same way, because VB compares Nothing as equal to "".
                    If wHCD <> "" Then
                        wHCD = shiyou1
                    Else
                        ' Whichever source is used is then passed through Val and padded to three
                        ' digits, so 45 and "045" both become "045". A code of 1000 or more keeps
                        ' all its digits and widens the header.
                        wHCD = rs("tb1_HCD")
                    End If

                    '選択した保険者コードを作成する
                    wHCD = Microsoft.VisualBasic.Val(wHCD).ToString("000")
                    ' The creation date is today's date and is shared by records 1 to 4 of this
                    ' row.
                    wSAKUSEI = DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up by HCD and TCD and padded to one digit. Val of an empty or
                    ' non-numeric lookup gives 0, and a DIV of 10 or more would take two
                    ' characters and shift the record.
                    wKUBUN = Microsoft.VisualBasic.Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")

                    ' Reset per row so each Write holds only the current row's four records.
                    str = ""

                    '*** レコード'1' 
                    str += DateTime.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Record 1 rebuilds its header, except wSAKUSEI, from the row instead of
                    ' reusing wNENDO to wKUBUN. It must come out identical to the header of
                    ' records 2 to 4, so any change to one header has to be made to both.
                    str += Microsoft.VisualBasic.Val(rs("tb1_TCD")).ToString("00")
                    ' wHCD is already padded, so Val followed by formatting leaves it unchanged:
                    ' "045" becomes 45 and then "045" again.
                    str += Microsoft.VisualBasic.Val(wHCD).ToString("000")
                    ' The record number sits at characters 8 and 9 of the line; records 2 to 4
                    ' write "02" to "04" in the same place.
                    str += "01"
                    ' All four records of a row carry the same run date, not a date taken from the
                    ' data.
                    str += wSAKUSEI
                    ' This is the same Refer2 query as wKUBUN, run a second time for record 1, so
                    ' the master is read twice per row for DIV.
                    str += Microsoft.VisualBasic.Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    'preserve space
                    str += New String(" "c, 84)

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0211") >= 0 Then
                        ' rs returns an Object, so the comparison with 0 is late-bound and
                        ' numeric. A value that is zero or positive is prefixed with "0" and a
                        ' negative one with "-". The absolute value is then padded to 12 digits,
                        ' so 37 gives "0000000000037" and -37 gives "-000000000037". The format
                        ' has no decimal places, so any fraction is not written.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0211"))).ToString("000000000000").ToString
                    Else
                        ' The minus sign takes the first character, so negative and positive
                        ' values both stay 13 characters wide while the magnitude is below 10^12.
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0211"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0221") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0221"))).ToString("000000000000").ToString

                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0221"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0231") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0231"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0231"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者 
                    If rs("tb1_J0241") >= 0 Then
                        ' The fourth field of each group is multiplied by 100000000 before
                        ' formatting, keeping up to eight decimal places as digits. For example,
                        ' 1.25 becomes 125000000 and is written "0000125000000". A magnitude of
                        ' 10000 or more needs 13 digits and lengthens the line.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0241") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0241") * 100000000)).ToString("000000000000").ToString
                    End If
                    '*** 不明 
                    If rs("tb1_J0251") >= 0 Then
                        ' The fifth field is written unscaled, like fields 1 to 3.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0251"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0251"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0311") >= 0 Then
                        ' Group 03 starts here with the same five fields and the same encoding;
                        ' group 05 follows it.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0311"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0311"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0321") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0321"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0321"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0331") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0331"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0331"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0341") >= 0 Then
                        ' As with J0241, this fourth field is scaled by 100000000, so its column
                        ' holds a value with up to eight decimal places.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0341") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0341") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0351") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0351"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0351"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0511") >= 0 Then
                        ' Group 05 closes record 1; after its fifth field the record has all 15
                        ' fields.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0511"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0511"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0521") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0521"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0521"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0531") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0531"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0531"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者 
                    If rs("tb1_J0541") >= 0 Then
                        ' This is the scaled fourth field of group 05; its 13-character width
                        ' holds only magnitudes below 10000.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0541") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0541") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0551") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0551"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0551"))).ToString("000000000000").ToString
                    End If
                    'preserved area
                    str += New String(" ", 729)
                    '*** 
                    str += vbCrLf

                    '*** レコード'2' 
                    str += wNENDO
                    ' Records 2 to 4 reuse the header parts computed once above, so they match
                    ' record 1 only while both header builds stay in step.
                    str += wTCD
                    str += wHCD
                    ' "02" marks the second line of the row; the lines of one row are always
                    ' written in the order 01 to 04.
                    str += "02"
                    str += wSAKUSEI
                    str += wKUBUN
                    ' This is the same 84-space gap as in record 1, keeping the first count at
                    ' character 101.
                    str += New String(" ", 84)

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0212") >= 0 Then
                        ' Record 2 takes the columns ending in 2, in the same group order (02, 03,
                        ' 05) and field order as record 1.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0212"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0212"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0222") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0222"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0222"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0232") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0232"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0232"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者 
                    If rs("tb1_J0242") >= 0 Then
                        ' This fourth field is also scaled by 100000000, just as in record 1.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0242") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0242") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0252") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0252"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0252"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0312") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0312"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0312"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続)  
                    If rs("tb1_J0322") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0322"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0322"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0332") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0332"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0332"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0342") >= 0 Then
                        ' Group 03's fourth field in record 2 is scaled in the same way; the other
                        ' four fields of the group are not.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0342") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0342") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0352") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0352"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0352"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0512") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0512"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0512"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続)  
                    If rs("tb1_J0522") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0522"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0522"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0532") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0532"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0532"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0542") >= 0 Then
                        ' Group 05's fourth field in record 2 is scaled; a magnitude of 10000 or
                        ' more lengthens this line.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0542") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0542") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0552") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0552"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0552"))).ToString("000000000000").ToString
                    End If
                    ' 729 spaces bring the line to exactly 1024 characters: 16 + 84 + 195 + 729.
                    str += New String(" ", 729)

                    ' CRLF is written explicitly, so the line ending does not depend on the
                    ' platform's newline.
                    str += vbCrLf

                    '*** レコード'3' 
                    str += wNENDO
                    str += wTCD
                    str += wHCD
                    ' "03" marks the third line; its counts come from the columns ending in 3.
                    str += "03"
                    str += wSAKUSEI
                    str += wKUBUN
                    str += New String(" ", 84)

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0213") >= 0 Then
                        ' Record 3 takes the columns ending in 3, in the same group order and
                        ' encoding as the earlier records.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0213"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0213"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0223") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0223"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0223"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0233") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0233"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0233"))).ToString("000000000000").ToString

                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0243") >= 0 Then
                        ' This fourth field is scaled by 100000000 like the others in its
                        ' position.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0243") * 100000000)).ToString("000000000000").ToString

                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0243") * 100000000)).ToString("000000000000").ToString

                    End If

                    '*** 不明  
                    If rs("tb1_J0253") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0253"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0253"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0313") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0313"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0313"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(継続)  
                    If rs("tb1_J0323") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0323"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0323"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0333") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0333"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0333"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0343") >= 0 Then
                        ' This is group 03's scaled fourth field in record 3.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0343") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0343") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0353") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0353"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0353"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規)
                    If rs("tb1_J0513") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0513"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0513"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0523") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0523"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0523"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0533") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0533"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0533"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0543") >= 0 Then
                        ' This is group 05's scaled fourth field in record 3.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0543") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0543") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明 
                    If rs("tb1_J0553") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0553"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0553"))).ToString("000000000000").ToString
                    End If
                    'preserved area
                    str += New String(" ", 729)

                    str += vbCrLf

                    '*** レコード'4' 
                    str += wNENDO
                    str += wTCD
                    str += wHCD
                    ' "04" marks the last line of the row; its counts come from the columns ending
                    ' in 4.
                    str += "04"
                    str += wSAKUSEI
                    str += wKUBUN
                    str += New String(" ", 84)

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0214") >= 0 Then
                        ' Record 4 takes the columns ending in 4, in the same order and encoding.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0214"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0214"))).ToString("000000000000").ToString
                    End If
                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0224") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0224"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0224"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0234") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0234"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0234"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0244") >= 0 Then
                        ' This fourth field is scaled by 100000000 as in the other records.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0244") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0244") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0254") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0254"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0254"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0314") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0314"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0314"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0324") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0324"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0324"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0334") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0334"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0334"))).ToString("000000000000").ToString

                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0344") >= 0 Then
                        ' This is group 03's scaled fourth field in record 4.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0344") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0344") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0354") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0354"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0354"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(新規) 
                    If rs("tb1_J0514") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0514"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0514"))).ToString("000000000000").ToString
                    End If

                    '*** 要医療・要指導(継続) 
                    If rs("tb1_J0524") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0524"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0524"))).ToString("000000000000").ToString
                    End If

                    '*** 治療中 
                    If rs("tb1_J0534") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0534"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0534"))).ToString("000000000000").ToString

                    End If

                    '*** 治療中途中終了者  
                    If rs("tb1_J0544") >= 0 Then
                        ' This is group 05's scaled fourth field in record 4.
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0544") * 100000000)).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0544") * 100000000)).ToString("000000000000").ToString
                    End If

                    '*** 不明  
                    If rs("tb1_J0554") >= 0 Then
                        str += "0" & Math.Abs(Decimal.Parse(rs("tb1_J0554"))).ToString("000000000000").ToString
                    Else
                        str += "-" & Math.Abs(Decimal.Parse(rs("tb1_J0554"))).ToString("000000000000").ToString
                    End If
                    ' The same 729-space filler ends record 4 at 1024 characters.
                    str += New String(" ", 729)

                    ' Because the last record also ends with CRLF, the file always finishes with a
                    ' line break.
                    str += vbCrLf

                    ' The four lines of a row are written together. A failure while building the
                    ' string throws before this call, so none of that row's lines reach the file.
                    writer.Write(str)
                    ' OUTCNT counts table rows, not lines: an OUTCNT of 3 means 12 lines in the
                    ' file.
                    OUTCNT = OUTCNT + 1

                End While

            End If

            ' Close flushes the buffered text. On the exception path this is skipped, and the
            ' Dispose in Finally releases the writer instead.
            writer.Close()

        Catch ex As Exception

            ' The exception is rethrown with the method name prefixed and the original kept as the
            ' inner exception, so the caller sees an exception rather than a False result.
            Throw New Exception("DJOY090122 " & ex.Message, ex)

        Finally
            ' The writer must be released before File.Delete below, because the open stream holds
            ' the file.
            If writer IsNot Nothing Then writer.Dispose()

            ' OUTCNT is 0 both when no row matched and when the query or the first row failed; in
            ' both cases the file is removed. A failure after at least one row keeps the partial
            ' file and still adds its count to JISCNT.
            If OUTCNT = 0 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                ' JISCNT is only added to here, never reset, so it accumulates across calls.
                JISCNT += OUTCNT
            End If

            If rs IsNot Nothing Then
                ' The reader is disposed last. The file decision above does not depend on it.
                rs.Dispose()
            End If

        End Try

        ' This is reached only when no exception escaped the Try block.
        DJOY090122 = True

    End Function

End Class
