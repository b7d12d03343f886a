' Writing and reading share one item map: Chunk lists the numeric columns of a form's tables,
' table by table in column order, and cuts them into blocks of 15, with the block picked by the
' position of the sequence number in SeqNos. Writing calls OutRec once per DGxOSnn, appending
' records to ary with parallel sort keys and counting them in DCNT. Reading runs WORK_SET, DIWKTXT
' and SRTWKYM in that order, then optionally SRTDPYM and SRTWKDSP_CRT, then the DGxIS calls that
' gather values into InBuf, and finally the DGxSIxx calls that write one table each and drop it
' from InBuf. Every query goes through the public db field.
Imports System.Data.Odbc
Imports System.Globalization
Imports System.IO

''' <summary>
''' 事業月報のＦＤ（データ転送）クラス：月報の表（GETUA0, GETUB0/02, GETUC0/02～05, GETUE0, GETUF0/02～05）を
''' 256 バイト固定長の Shift_JIS レコードに書き出し（DGxOSnn）、読み込んだレコードを表に戻す（DIWKTXT → DGxISnn → DGxSIxx）。
''' レコード：年度(2) 年月(4) 都道府県(2) 保険者(3) 識別区分(2) 連番(2) 年月区分(1) 予備(11)
'''           予備1(13) 予備2(13) 予備3(8) データ1～15(各13：符号付き、前ゼロ詰め)
''' 連番 nn のレコードは、その様式の表の数値項目（キー項目を除き、表の順・列の順）を 15 項目ずつ区切った区切りのひとつ。
''' 区切りには取込み側（DGxISnn）にある番号を順に付ける。取込み側にない番号の書出しは何も書かない。
''' DGxIS00k は様式の k 番目の表に、読み込んだ保険者・月の行を用意する。
''' 接続とトランザクションは呼び出し側が db で行う。
''' </summary>
Public Class FPDCLASSg

#Region " 公開変数 "
    ''' <summary>
    ''' Every query in the class uses this field, including NumItems' schema query the first time a
    ''' table is seen. It must therefore be connected before any DGxOS, DGxIS, DGxSI or SRTWKDSP_CRT
    ''' call.
    ''' </summary>
    Public db As New OdbcDbIf
    ''' <summary>
    ''' When writing, DCNT is the last filled index of ary (index 1 upward). After DIWKTXT it is the
    ''' number of SRTWK rows (index 0 upward), so a read overwrites any count left from writing.
    ''' </summary>
    Public DCNT As Integer = 0                          'レコード件数
    ''' <summary>
    ''' Index 0 stays Nothing. Each record grows the array by one with ReDim Preserve and is stored
    ''' at the new DCNT.
    ''' </summary>
    Public ary() As String = Nothing                    '出力レコード（添字 1 から）
    ''' <summary>
    ''' keys0 to keys5 are parallel to ary: keysN(i) holds a field of record ary(i), taken from the
    ''' same values that built the record.
    ''' </summary>
    Public keys0() As String = Nothing                  '並べ替えキー（都道府県）
    Public keys1() As String = Nothing                  '　　〃　　　（保険者）
    Public keys2() As String = Nothing                  '　　〃　　　（識別区分）
    Public keys3() As String = Nothing                  '　　〃　　　（連番）
    Public keys4() As String = Nothing                  '　　〃　　　（年月区分）
    Public keys5() As String = Nothing                  '　　〃　　　（年度）
    ''' <summary>
    ''' One row per record read, 30 columns laid out as in SRTWK_ITEM. The last two columns stay
    ''' empty until SRTWKYM fills them.
    ''' </summary>
    Public SRTWK(,) As String = Nothing                 '読込ワーク（行, 項目）
    ''' <summary>
    ''' 21 rows by 6 columns. WORK_SET describes SRTWK in row 0, columns 0 to 4, and clears the name
    ''' in rows 1 to 20.
    ''' </summary>
    Public FDWFLD(,) As Object = New Object(20, 5) {}   'ワークのレイアウト（名前, 項目, 型, 個数, 桁）
#End Region

#Region " 内部変数・定数 "
    ''' <summary>ワーク SRTWK の項目（先頭 28 項目がレコードの並び、年度・年月は SRTWKYM が入れる）</summary>
    Private Const SRTWK_ITEM As String = "NENDO,TUKI,TCD,HCD,KIND,SEQ,YMKIND,FILLER1,FILLER2,FILLER3,SPARE1,SPARE2,SPARE3," &
        "DATA1,DATA2,DATA3,DATA4,DATA5,DATA6,DATA7,DATA8,DATA9,DATA10,DATA11,DATA12,DATA13,DATA14,DATA15,年度,年月"
    ''' <summary>
    ''' The first 28 widths add up to 256, which is REC_LEN (16 key bytes, 11 filler, 34 spare, 15 x
    ''' 13 data). The last two, 10 each, fit "yyyy/MM/dd".
    ''' </summary>
    Private Const SRTWK_LEN As String = "2,4,2,3,2,2,1,4,4,3,13,13,8,13,13,13,13,13,13,13,13,13,13,13,13,13,13,13,10,10"
    ''' <summary>
    ''' DIWKTXT pads every line to this length, so cutting by the widths above never runs past the
    ''' end.
    ''' </summary>
    Private Const REC_LEN As Integer = 256
    ''' <summary>
    ''' Column indexes into SRTWK. TCD and HCD are used as literal 2 and 3 elsewhere.
    ''' </summary>
    Private Const COL_KIND As Integer = 4
    Private Const COL_SEQ As Integer = 5
    ''' <summary>
    ''' DATA1 to DATA15 take columns 13 to 27, so data field j of a record is SRTWK(i, 13 + j).
    ''' </summary>
    Private Const COL_DATA As Integer = 13
    Private Const COL_NENDO As Integer = 28
    Private Const COL_TUKI As Integer = 29
    ''' <summary>
    ''' Used both as the number of items per block in Chunk and as the number of data fields written
    ''' per record, so the two always match.
    ''' </summary>
    Private Const ITEM_CNT As Integer = 15

    ''' <summary>キー項目（転送しない）</summary>
    Private ReadOnly KeyItems() As String = {"nendo", "tuki", "tcd", "hcd", "div", "sel", "chkkey", "updchk", "cdate", "fdate", "pkseq"}

    ''' <summary>表ごとの数値項目（初めて使うときに表から読む）</summary>
    Private ItemCache As New Dictionary(Of String, List(Of String))

    ''' <summary>取込みの値：表 → 年度|年月|都道府県|保険者 → 項目 → 値</summary>
    Private InBuf As New Dictionary(Of String, Dictionary(Of String, Dictionary(Of String, Decimal)))
#End Region

#Region " 様式の定義 "

    ''' <summary>様式の表</summary>
    Private Function Tables(ByVal pKind As String) As String()
        ' The order of tables fixes item numbering across blocks. Table 0 supplies the rows in
        ' OutRec, and InKey's pNo is a 1-based index into this array.
        Select Case pKind
            Case "A" : Return {"GETUA0"}
            Case "B" : Return {"GETUB0", "GETUB02"}
            Case "C" : Return {"GETUC0", "GETUC02", "GETUC03", "GETUC04", "GETUC05"}
            Case "E" : Return {"GETUE0"}
            Case "F" : Return {"GETUF0", "GETUF02", "GETUF03", "GETUF04", "GETUF05"}
        End Select
        ' An unknown form gives no tables, so Chunk, OutRec and InKey find nothing to do.
        Return New String() {}
    End Function

    ''' <summary>様式の区切り番号（取込み側にある番号）</summary>
    Private Function SeqNos(ByVal pKind As String) As Integer()
        ' A block's position in this list, not the number itself, picks the block. For form B,
        ' number 32 sits at index 23 and so covers items 345 to 359; form B numbers 24 to 31 and
        ' 35 map to nothing.
        Select Case pKind
            Case "A" : Return {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13}
            Case "B" : Return {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 32, 33, 34, 36}
            Case "C" : Return {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43}
            Case "E" : Return {1, 2, 3, 4, 5, 6, 9, 10, 11, 12, 13}
            Case "F" : Return {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39}
        End Select
        Return New Integer() {}
    End Function

    ''' <summary>
    ''' 区切り番号 pSeq の項目（表, 項目名）。様式の表の数値項目を表の順に並べて 15 項目ずつ区切る。使わない番号は Nothing
    ''' </summary>
    Private Function Chunk(ByVal pKind As String, ByVal pSeq As Integer) As List(Of String())
        ' idx is the position of pSeq within the form's list. It is -1 when the number is not
        ' listed, and then no items are returned.
        Dim idx As Integer = Array.IndexOf(SeqNos(pKind), pSeq)
        If idx < 0 Then Return Nothing
        Dim all As New List(Of String())
        For Each tb As String In Tables(pKind)
            ' Items are appended table by table in Tables order, so a column added to an earlier
            ' table shifts every later block of the form.
            For Each item As String In NumItems(tb)
                all.Add(New String() {tb, item})
            Next
        Next
        ' Example: form A, number 3, is at index 2, so the block starts at item 2 x 15 = 30.
        Dim st As Integer = idx * ITEM_CNT
        ' A listed number whose start lies past the last item also yields Nothing, so that DGxOS
        ' or DGxIS call writes or reads nothing.
        If st >= all.Count Then Return Nothing
        ' The last block may be short. With 40 items, index 2 returns GetRange(30, 10), and OutRec
        ' pads the remaining five data fields with zeros.
        Return all.GetRange(st, Math.Min(ITEM_CNT, all.Count - st))
    End Function

    ''' <summary>表の数値項目（キー項目を除く、列の順）</summary>
    Private Function NumItems(ByVal pTable As String) As List(Of String)
        ' The cache is checked first, so each table's schema is queried at most once per instance.
        If ItemCache.ContainsKey(pTable) Then Return ItemCache(pTable)
        Dim list As New List(Of String)
        ' Limit 0 returns no rows but still carries the column list and types, which is all that
        ' is needed here.
        Dim dt As DataTable = db.ExecuteSql("Select * From " & pTable & " Limit 0;", -1)
        For Each col As DataColumn In dt.Columns
            ' Key columns such as NENDO or CHKKEY never take a slot in a block.
            If Array.IndexOf(KeyItems, col.ColumnName.ToLower) >= 0 Then Continue For
            Select Case Type.GetTypeCode(col.DataType)
                ' Only these numeric types count. Text, date and boolean columns are skipped and
                ' do not shift item positions.
                Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte
                    list.Add(col.ColumnName)
            End Select
        Next
        ItemCache(pTable) = list
        Return list
    End Function

#End Region

#Region " 書出し（DGxOSnn） "

    ''' <summary>
    ''' 様式 pKind の区切り pSeq を、年月 pFrom～pTo、都道府県 pTcd、保険者 pHcd（"" は県計と報告する全保険者）の行ごとに１レコード書き出す。
    ''' 行は様式の最初の表の行で、ほかの表の項目は同じ 年度・年月・都道府県・保険者 の行から取る
    ''' </summary>
    Private Sub OutRec(ByVal pKind As String, ByVal pSeq As Integer, ByVal pYmKind As Integer,
                       ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        ' With no items nothing is written and DCNT stays unchanged, which is how unused numbers
        ' become no-ops.
        Dim items As List(Of String()) = Chunk(pKind, pSeq)
        If items Is Nothing OrElse items.Count = 0 Then Exit Sub
        Dim tbls() As String = Tables(pKind)
        Dim sel As String = ""
        For Each it As String() In items
            ' Each item names its table by position: an item of GETUB02 (index 1) becomes ",
            ' tb1.<column>".
            sel &= ", tb" & Array.IndexOf(tbls, it(0)) & "." & it(1)
        Next
        ' The four key columns come first, so data values start at r(4) in the loop below.
        Dim sql As String = "Select tb0.NENDO, tb0.TUKI, tb0.TCD, tb0.HCD" & sel & " From " & tbls(0) & " As tb0"
        For i As Integer = 1 To tbls.Length - 1
            ' Only tables that actually supply an item in this block are joined. A block lying
            ' wholly in table 0 runs with no join.
            If sel.Contains(" tb" & i & ".") Then
                ' NENDO is compared with Is Not Distinct From, so rows whose NENDO is NULL on both
                ' sides still pair up. TUKI, TCD and HCD must be equal.
                sql &= " Left Join " & tbls(i) & " As tb" & i & " On tb" & i & ".NENDO Is Not Distinct From tb0.NENDO And tb" & i & ".TUKI = tb0.TUKI" &
                       " And tb" & i & ".TCD = tb0.TCD And tb" & i & ".HCD = tb0.HCD"
            End If
        Next
        ' Between is inclusive on both ends, so rows with TUKI equal to pFrom or pTo are written.
        sql &= " Where tb0.TUKI Between ? And ? And tb0.TCD = ?"
        ' pFrom and pTo must parse as dates, e.g. "2023/04/01". pTcd goes through Val, so "13"
        ' gives 13 and text with no leading digits gives 0.
        Dim prm As New List(Of Object) From {CDate(pFrom), CDate(pTo), CInt(Val(pTcd))}
        If pHcd <> "" Then
            sql &= " And tb0.HCD = ?"
            prm.Add(CInt(Val(pHcd)))
        Else
            '全保険者：県計・市町村計・組合計と、報告する保険者（報告選択GF で選んだ 報告マスタ.G_FPD = 1）
            sql &= " And (tb0.HCD Not Between 1 And 887 Or Exists (Select HCD From 報告マスタ As ho Where ho.TCD = tb0.TCD And ho.HCD = tb0.HCD And ho.G_FPD = 1))"
        End If
        ' NENDO sorts last, so within one month, prefecture and insurer, the records come out
        ' ordered by year.
        sql &= " Order By tb0.TUKI, tb0.TCD, tb0.HCD, tb0.NENDO"
        For Each r As DataRow In db.ExecuteParam(sql, prm.ToArray).Rows
            Dim tuki As Date = CDate(r("TUKI"))
            ' A NULL NENDO is taken from the month with the year starting in April: TUKI 2024-02
            ' gives 2023-01-01, and TUKI 2024-04 gives 2024-01-01.
            Dim nendo As Date = If(IsDBNull(r("NENDO")), New Date(If(tuki.Month >= 4, tuki.Year, tuki.Year - 1), 1, 1), CDate(r("NENDO")))
            Dim tcd As String = CInt(r("TCD")).ToString("00")
            Dim hcd As String = CInt(r("HCD")).ToString("000")
            ' The form letter is padded to the two-byte field: "A" becomes "A ".
            Dim kind As String = pKind.PadRight(2)
            Dim seq As String = pSeq.ToString("00")
            Dim rec As New StringBuilder
            ' Key part, e.g. NENDO 2023, TUKI 2023-05, TCD 13, HCD 5 gives "23"+"2305"+"13"+"005",
            ' 11 bytes.
            rec.Append(nendo.ToString("yy")).Append(tuki.ToString("yyMM")).Append(tcd).Append(hcd)
            ' Form (2), number (2), YMKIND (1) and 11 blanks bring the record to 27 bytes.
            rec.Append(kind).Append(seq).Append(pYmKind.ToString("0")).Append(Space(11))
            ' The three spare fields are written as zeros, 13+13+8 bytes, bringing the record to
            ' 61.
            rec.Append(New String("0"c, 13)).Append(New String("0"c, 13)).Append(New String("0"c, 8))
            ' Fifteen 13-byte fields always follow, 61+195 = 256, so a short block still gives a
            ' full-length record.
            For i As Integer = 0 To ITEM_CNT - 1
                Dim v As Decimal = 0
                ' Data fields past the block's item count, and NULL column values, are both
                ' written as zero.
                If i < items.Count AndAlso Not IsDBNull(r(4 + i)) Then v = CDec(r(4 + i))
                rec.Append(Fmt13(v))
            Next
            ' DCNT goes up before ReDim, so the first record lands at index 1.
            DCNT += 1
            ReDim Preserve ary(DCNT)
            ReDim Preserve keys0(DCNT)
            ReDim Preserve keys1(DCNT)
            ReDim Preserve keys2(DCNT)
            ReDim Preserve keys3(DCNT)
            ReDim Preserve keys4(DCNT)
            ReDim Preserve keys5(DCNT)
            ary(DCNT) = rec.ToString
            keys0(DCNT) = tcd
            keys1(DCNT) = hcd
            keys2(DCNT) = kind
            keys3(DCNT) = seq
            keys4(DCNT) = pYmKind.ToString("0")
            ' Only the two-digit year is kept, matching the NENDO field of the record.
            keys5(DCNT) = nendo.ToString("yy")
        Next
    End Sub

    ''' <summary>13 桁の数値（符号付き、前ゼロ詰め）</summary>
    Private Function Fmt13(ByVal v As Decimal) As String
        ' Up to ten decimals are kept and trailing zeros dropped: 12.50 becomes "12.5".
        ' InvariantCulture makes the separator "." whatever the server culture is.
        Dim s As String = Math.Abs(v).ToString("0.##########", CultureInfo.InvariantCulture)
        ' A negative value gives up one digit to the sign, so it has 12 places and a positive
        ' value 13. The decimal point takes one of these places.
        Dim w As Integer = If(v < 0, 12, 13)
        ' Example: 12345678901234 (14 digits) throws, and so does -1234567890123, because 13
        ' digits exceed the 12 left after the sign.
        If s.Length > w Then Throw New Exception("FPDCLASSg 桁あふれ " & v.ToString(CultureInfo.InvariantCulture))
        ' The sign goes before the zero padding: -123.45 becomes "-000000123.45", and InRec parses
        ' that back to -123.45.
        Return If(v < 0, "-", "") & s.PadLeft(w, "0"c)
    End Function

#End Region

#Region " 読込み（DIWKTXT, SRTWKYM, SRTDPYM, SRTWKDSP_CRT） "

    ''' <summary>ワークのレイアウトを用意する（FLG は互換のため）</summary>
    Public Function WORK_SET(Optional ByVal FLG As String = "0") As Boolean
        ' Row 0 describes SRTWK: its name, the 30 item names, 30 type letters, 30 counts of 1, and
        ' the 30 widths.
        FDWFLD(0, 0) = "SRTWK"
        FDWFLD(0, 1) = SRTWK_ITEM
        FDWFLD(0, 2) = "N,N,N,N,X,N,N,X,X,X,N,N,X,N,N,N,N,N,N,N,N,N,N,N,N,N,N,N,D,D"
        FDWFLD(0, 3) = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
        FDWFLD(0, 4) = SRTWK_LEN
        For i As Integer = 1 To FDWFLD.GetLength(0) - 1
            FDWFLD(i, 0) = ""
        Next
        ' Clearing InBuf starts a fresh import, so values gathered in an earlier run can no longer
        ' reach a later DGxSIxx call. DCNT and SRTWK are left as they are until DIWKTXT.
        InBuf.Clear()
        Return True
    End Function

    ''' <summary>
    ''' 固定長ファイル（Shift_JIS、256 バイト）を読んで SRTWK に入れる。DCNT は読んだレコード数（pMode 1:固定長）
    ''' </summary>
    Public Function DIWKTXT(ByVal pPath As String, ByVal pMode As Integer) As Boolean
        Dim lens() As String = SRTWK_LEN.Split(","c)
        Dim recs As New List(Of String)
        ' Lines are decoded as Shift_JIS. Blank lines are skipped, so DCNT counts only lines that
        ' hold something.
        For Each line As String In File.ReadAllLines(pPath, Encoding.GetEncoding(932))
            If line.Trim = "" Then Continue For
            ' Short lines are padded with blanks to 256 so that every Substring below stays in
            ' range.
            recs.Add(line.PadRight(REC_LEN))
        Next
        ' At least one row is allocated, so an empty file still gives a valid array, with DCNT 0.
        ReDim SRTWK(Math.Max(recs.Count, 1) - 1, lens.Length - 1)
        For i As Integer = 0 To recs.Count - 1
            Dim p As Integer = 0
            ' The line is cut at running offsets p: NENDO 0–1, TUKI 2–5, TCD 6–7, HCD 8–10, KIND
            ' 11–12, SEQ 13–14, YMKIND 15, and DATA1 from 61.
            For j As Integer = 0 To COL_NENDO - 1
                SRTWK(i, j) = recs(i).Substring(p, CInt(lens(j)))
                p += CInt(lens(j))
            Next
            ' The derived 年度 and 年月 columns start empty. InRange and SRTWKDSP_CRT treat an empty
            ' 年月 as "skip this record".
            SRTWK(i, COL_NENDO) = ""
            SRTWK(i, COL_TUKI) = ""
        Next
        ' The new read count replaces any count left over from writing.
        DCNT = recs.Count
        Return True
    End Function

    ''' <summary>対象年月変換：レコードの年度(yy)・年月(yyMM) から 年度 yyyy/01/01、年月 yyyy/MM/01 を作る</summary>
    Public Function SRTWKYM() As Boolean
        For i As Integer = 0 To DCNT - 1
            ' Year "23" becomes "2023/01/01". Years are always taken as 2000 plus the two digits.
            SRTWK(i, COL_NENDO) = (2000 + CInt(Val(SRTWK(i, 0)))).ToString("0000") & "/01/01"
            ' "2305" becomes "2023/05/01". The month digits are copied as text, not checked.
            SRTWK(i, COL_TUKI) = (2000 + CInt(Val(SRTWK(i, 1).Substring(0, 2)))).ToString("0000") & "/" & SRTWK(i, 1).Substring(2, 2) & "/01"
        Next
        Return True
    End Function

    ''' <summary>SRTWK を 年月・都道府県・保険者・識別区分・連番 の順に並べる</summary>
    Public Function SRTDPYM() As Boolean
        ' Zero or one record is already in order, so nothing is done.
        If DCNT <= 1 Then Return True
        Dim idx As New List(Of Integer)
        For i As Integer = 0 To DCNT - 1
            idx.Add(i)
        Next
        ' Every part has a fixed width, so comparing the joined strings orders them field by
        ' field. Example: "2023/05/01"+"13"+"005"+"A "+"01"+"2023/01/01".
        Dim key As Func(Of Integer, String) = Function(i) SRTWK(i, COL_TUKI) & SRTWK(i, 2) & SRTWK(i, 3) & SRTWK(i, COL_KIND) & SRTWK(i, COL_SEQ) & SRTWK(i, COL_NENDO)
        idx.Sort(Function(a, b)
                     Dim c As Integer = String.CompareOrdinal(key(a), key(b))
                     ' Equal keys keep their file order, which makes the sort stable. YMKIND is
                     ' not in the key, so DGEOS02 and DGEOS02_A records for one key stay in file
                     ' order.
                     Return If(c <> 0, c, a.CompareTo(b))
                 End Function)
        ' The new array has the same shape, and the reference is swapped only after every row is
        ' copied.
        Dim sorted(SRTWK.GetLength(0) - 1, SRTWK.GetLength(1) - 1) As String
        For i As Integer = 0 To DCNT - 1
            For j As Integer = 0 To SRTWK.GetLength(1) - 1
                sorted(i, j) = SRTWK(idx(i), j)
            Next
        Next
        SRTWK = sorted
        Return True
    End Function

    ''' <summary>
    ''' 取り込んだ 年度・年月・都道府県・保険者・識別区分 を SRTWKDSP に入れる（GanClass の GANFD作 / GSF作 / GSKCLF が読む）
    ''' </summary>
    Public Function SRTWKDSP_CRT() As Boolean
        ' The whole table is emptied on each call, so it holds only the current import.
        db.ExecuteSql("Delete From SRTWKDSP;", -1)
        Dim done As New List(Of String)
        For i As Integer = 0 To DCNT - 1
            ' The key leaves out the block number, so the many records of one form, month and
            ' insurer produce a single row.
            Dim k As String = SRTWK(i, COL_NENDO) & "|" & SRTWK(i, COL_TUKI) & "|" & SRTWK(i, 2) & "|" & SRTWK(i, 3) & "|" & SRTWK(i, COL_KIND).Trim
            ' When SRTWKYM has not run, 年月 is empty and nothing is inserted.
            If done.Contains(k) OrElse SRTWK(i, COL_TUKI) = "" Then Continue For
            done.Add(k)
            ' The insurer text goes through Val, so "005" is stored as 5, and the trimmed kind "A
            ' " as "A".
            db.ExecuteParam("Insert Into SRTWKDSP (NENDO, TUKI, TCD, HCD, KIND) Values (?, ?, ?, ?, ?)",
                            CDate(SRTWK(i, COL_NENDO)), CDate(SRTWK(i, COL_TUKI)), CInt(Val(SRTWK(i, 2))), CInt(Val(SRTWK(i, 3))), SRTWK(i, COL_KIND).Trim)
        Next
        Return True
    End Function

#End Region

#Region " 取込み（DGxISnn → DGxSIxx） "

    ''' <summary>取込みの行（表・キー）を用意する</summary>
    Private Function InRow(ByVal pTable As String, ByVal i As Integer) As Dictionary(Of String, Decimal)
        If Not InBuf.ContainsKey(pTable) Then InBuf(pTable) = New Dictionary(Of String, Dictionary(Of String, Decimal))
        ' The key is the four derived or raw columns joined with "|", e.g.
        ' "2023/01/01|2023/05/01|13|005".
        Dim k As String = SRTWK(i, COL_NENDO) & "|" & SRTWK(i, COL_TUKI) & "|" & SRTWK(i, 2) & "|" & SRTWK(i, 3)
        If Not InBuf(pTable).ContainsKey(k) Then InBuf(pTable)(k) = New Dictionary(Of String, Decimal)
        ' The inner dictionary is returned itself, so InRec adds values to it while InKey only
        ' makes sure it exists.
        Return InBuf(pTable)(k)
    End Function

    ''' <summary>年月 pSTUKI～pETUKI の様式 pKind のレコードか</summary>
    Private Function InRange(ByVal i As Integer, ByVal pKind As String, ByVal pSTUKI As String, ByVal pETUKI As String) As Boolean
        ' The form letter is trimmed before comparing, so "A " matches "A". An empty 年月 (SRTWKYM
        ' not run) never matches.
        If SRTWK(i, COL_KIND).Trim <> pKind OrElse SRTWK(i, COL_TUKI) = "" Then Return False
        Dim t As Date = CDate(SRTWK(i, COL_TUKI))
        ' Both ends are inclusive and 年月 is always the first of the month, so pETUKI "2023/05/01"
        ' still includes May.
        Return t >= CDate(pSTUKI) AndAlso t <= CDate(pETUKI)
    End Function

    ''' <summary>様式 pKind の区切り pSeq のレコードの値を取込みの行に入れる</summary>
    Private Sub InRec(ByVal pKind As String, ByVal pSeq As Integer, ByVal pSTUKI As String, ByVal pETUKI As String)
        Dim items As List(Of String()) = Chunk(pKind, pSeq)
        If items Is Nothing OrElse items.Count = 0 Then Exit Sub
        For i As Integer = 0 To DCNT - 1
            ' The number is read with Val, so "01" matches pSeq 1. YMKIND is not checked, so
            ' records written by DGEOS02 and DGEOS02_A are read the same way.
            If Not InRange(i, pKind, pSTUKI, pETUKI) OrElse CInt(Val(SRTWK(i, COL_SEQ))) <> pSeq Then Continue For
            For j As Integer = 0 To items.Count - 1
                ' Data field j fills item j. With fewer than 15 items, the fields past the block's
                ' end are ignored.
                Dim s As String = SRTWK(i, COL_DATA + j).Trim
                ' A blank field is stored as 0, and a leading "-" is accepted. A later record with
                ' the same key and number overwrites the earlier value.
                InRow(items(j)(0), i)(items(j)(1)) = If(s = "", 0D, Decimal.Parse(s, NumberStyles.Number Or NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture))
            Next
        Next
    End Sub

    ''' <summary>様式 pKind の pNo 番目の表に、読み込んだ保険者・月の行を用意する</summary>
    Private Sub InKey(ByVal pKind As String, ByVal pNo As Integer, ByVal pSTUKI As String, ByVal pETUKI As String)
        ' pNo is 1-based, so DGCIS003 targets GETUC03. A pNo beyond the form's table count throws
        ' IndexOutOfRangeException.
        Dim tb As String = Tables(pKind)(pNo - 1)
        For i As Integer = 0 To DCNT - 1
            ' InRow is called only for its side effect, leaving an empty entry so InWrite still
            ' inserts the key row.
            If InRange(i, pKind, pSTUKI, pETUKI) Then InRow(tb, i)
        Next
    End Sub

    ''' <summary>取込みの行を表に書く（なければキー行を追加してから更新）</summary>
    Private Sub InWrite(ByVal pTable As String)
        ' A table with nothing buffered, because no matching records were read, is left untouched.
        If Not InBuf.ContainsKey(pTable) Then Exit Sub
        For Each kv As KeyValuePair(Of String, Dictionary(Of String, Decimal)) In InBuf(pTable)
            ' The buffered key is split back into its parts. Val turns "005" into 5 for the HCD
            ' comparison.
            Dim k() As String = kv.Key.Split("|"c)
            Dim nendo As Date = CDate(k(0))
            Dim tuki As Date = CDate(k(1))
            Dim tcd As Integer = CInt(Val(k(2)))
            Dim hcd As Integer = CInt(Val(k(3)))
            ' An existing row is found on NENDO, TUKI, TCD and HCD only, whatever its DIV.
            If db.ExecuteParam("Select TCD From " & pTable & " Where NENDO = ? And TUKI = ? And TCD = ? And HCD = ?", nendo, tuki, tcd, hcd).Rows.Count = 0 Then
                ' CHKKEY uses the same layout as ClsMaeg.ChkKey with division "00": e.g.
                ' "2023"+"202305"+"13"+"005"+"00".
                db.ExecuteParam("Insert Into " & pTable & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) Values (?, ?, ?, ?, 0, ?, 0, now())",
                                nendo, tuki, tcd, hcd, nendo.ToString("yyyy") & tuki.ToString("yyyyMM") & tcd.ToString("00") & hcd.ToString("000") & "00")
            End If
            ' Key-only entries from InKey stop here, after the row has been made sure to exist.
            If kv.Value.Count = 0 Then Continue For
            Dim sets As String = ""
            Dim prm As New List(Of Object)
            For Each item As KeyValuePair(Of String, Decimal) In kv.Value
                ' Column names come from the buffer, e.g. "COL1 = ?, COL2 = ?". The values are
                ' added to prm in the same order.
                sets &= If(sets = "", "", ", ") & item.Key & " = ?"
                prm.Add(item.Value)
            Next
            ' The key values go after the Set values, so they match the order of the Where
            ' placeholders.
            prm.AddRange({nendo, tuki, tcd, hcd})
            db.ExecuteParam("Update " & pTable & " Set " & sets & " Where NENDO = ? And TUKI = ? And TCD = ? And HCD = ?", prm.ToArray)
        Next
        ' The table is dropped from the buffer, so a second call for the same table writes
        ' nothing.
        InBuf.Remove(pTable)
    End Sub

#End Region

#Region " Ａ表 "

    ''' <summary>
    ''' Form A numbers 1 to 13 are listed in order, so DGAOSnn writes block nn-1, e.g. DGAOS01
    ''' covers items 0 to 14.
    ''' </summary>
    Public Sub DGAOS01(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 1, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS02(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 2, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS03(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 3, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS04(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 4, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS05(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 5, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS06(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 6, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS07(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 7, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS08(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 8, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS09(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 9, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS10(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 10, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS11(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 11, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS12(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 12, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS13(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 13, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 14 and 15 are not in form A's list, so DGAOS14 and DGAOS15 write no records.
    ''' </summary>
    Public Sub DGAOS14(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 14, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGAOS15(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("A", 15, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' These read back the blocks DGAOS01 to DGAOS13 wrote. Form A has no DGAIS00k, so a GETUA0 row
    ''' is buffered only when one of these finds a matching record.
    ''' </summary>
    Public Sub DGAIS01(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 1, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS02(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS03(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 3, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS04(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 4, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS05(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 5, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS06(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 6, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS07(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 7, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS08(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 8, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS09(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 9, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS10(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 10, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS11(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 11, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS12(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 12, pSTUKI, pETUKI)
    End Sub
    Public Sub DGAIS13(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("A", 13, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Writes only what DGAIS01 to DGAIS13 buffered for GETUA0.
    ''' </summary>
    Public Sub DGASIA0()
        InWrite("GETUA0")
    End Sub

#End Region

#Region " Ｂ表 "

    ''' <summary>
    ''' Form B numbers 1 to 23 sit at positions 0 to 22, so DGBOSnn here writes block nn-1.
    ''' </summary>
    Public Sub DGBOS01(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 1, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS02(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 2, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS03(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 3, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS04(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 4, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS05(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 5, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS06(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 6, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS07(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 7, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS08(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 8, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS09(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 9, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS10(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 10, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS11(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 11, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS12(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 12, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS13(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 13, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS14(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 14, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS15(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 15, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS16(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 16, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS17(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 17, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS18(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 18, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS19(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 19, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS20(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 20, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS21(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 21, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS22(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 22, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS23(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 23, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 24 to 31 are not in form B's list, so DGBOS24 to DGBOS31 write no records.
    ''' </summary>
    Public Sub DGBOS24(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 24, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS25(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 25, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS26(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 26, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS27(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 27, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS28(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 28, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS29(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 29, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS30(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 30, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS31(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 31, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 32, 33 and 34 sit at positions 23, 24 and 25, so these calls write items 345 to 389.
    ''' </summary>
    Public Sub DGBOS32(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 32, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS33(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 33, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS34(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 34, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 35 is not listed, so DGBOS35 writes nothing, while DGBOS36 (position 26) writes items 390 to
    ''' 404.
    ''' </summary>
    Public Sub DGBOS35(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 35, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS36(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 36, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 37 to 40 are not listed, so DGBOS37 to DGBOS40 write no records.
    ''' </summary>
    Public Sub DGBOS37(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 37, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS38(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 38, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS39(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 39, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGBOS40(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("B", 40, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' Buffers an empty GETUB0 entry for every form B record in range, so DGBSIB0 inserts the key
    ''' row even when no value falls in that table.
    ''' </summary>
    Public Sub DGBIS001(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("B", 1, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Same for GETUB02, the second form B table, written by DGBSIB2.
    ''' </summary>
    Public Sub DGBIS002(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("B", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS01(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 1, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS02(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS03(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 3, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS04(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 4, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS05(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 5, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS06(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 6, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS07(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 7, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS08(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 8, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS09(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 9, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS10(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 10, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS11(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 11, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS12(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 12, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS13(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 13, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS14(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 14, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS15(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 15, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS16(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 16, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS17(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 17, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS18(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 18, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS19(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 19, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS20(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 20, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS21(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 21, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS22(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 22, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS23(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 23, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Reads position 23 of form B's list, matching what DGBOS32 wrote.
    ''' </summary>
    Public Sub DGBIS32(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 32, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS33(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 33, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS34(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 34, pSTUKI, pETUKI)
    End Sub
    Public Sub DGBIS36(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("B", 36, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Writes only the buffered GETUB0 rows; GETUB02 waits for DGBSIB2.
    ''' </summary>
    Public Sub DGBSIB0()
        InWrite("GETUB0")
    End Sub
    Public Sub DGBSIB2()
        InWrite("GETUB02")
    End Sub

#End Region

#Region " Ｃ表 "

    ''' <summary>
    ''' Form C numbers 1 to 43 sit at positions 0 to 42, so DGCOSnn writes block nn-1 across GETUC0
    ''' to GETUC05.
    ''' </summary>
    Public Sub DGCOS01(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 1, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS02(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 2, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS03(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 3, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS04(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 4, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS05(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 5, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS06(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 6, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS07(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 7, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS08(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 8, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS09(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 9, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS10(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 10, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS11(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 11, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS12(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 12, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS13(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 13, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS14(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 14, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS15(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 15, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS16(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 16, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS17(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 17, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS18(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 18, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS19(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 19, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS20(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 20, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS21(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 21, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS22(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 22, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS23(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 23, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS24(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 24, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS25(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 25, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS26(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 26, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS27(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 27, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS28(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 28, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS29(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 29, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS30(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 30, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS31(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 31, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS32(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 32, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS33(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 33, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS34(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 34, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS35(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 35, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS36(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 36, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS37(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 37, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS38(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 38, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS39(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 39, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS40(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 40, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS41(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 41, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS42(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 42, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS43(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 43, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 44 and 45 are not in form C's list, so DGCOS44 and DGCOS45 write no records.
    ''' </summary>
    Public Sub DGCOS44(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 44, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGCOS45(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("C", 45, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' DGCIS001 to DGCIS005 buffer key entries for GETUC0 to GETUC05 in turn (pNo 1 to 5).
    ''' </summary>
    Public Sub DGCIS001(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("C", 1, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS002(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("C", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS003(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("C", 3, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS004(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("C", 4, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS005(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("C", 5, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Reads block nn-1 of form C, the same block DGCOSnn wrote.
    ''' </summary>
    Public Sub DGCIS01(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 1, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS02(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS03(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 3, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS04(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 4, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS05(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 5, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS06(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 6, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS07(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 7, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS08(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 8, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS09(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 9, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS10(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 10, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS11(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 11, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS12(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 12, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS13(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 13, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS14(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 14, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS15(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 15, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS16(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 16, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS17(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 17, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS18(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 18, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS19(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 19, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS20(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 20, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS21(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 21, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS22(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 22, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS23(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 23, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS24(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 24, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS25(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 25, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS26(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 26, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS27(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 27, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS28(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 28, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS29(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 29, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS30(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 30, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS31(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 31, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS32(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 32, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS33(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 33, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS34(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 34, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS35(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 35, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS36(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 36, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS37(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 37, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS38(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 38, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS39(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 39, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS40(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 40, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS41(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 41, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS42(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 42, pSTUKI, pETUKI)
    End Sub
    Public Sub DGCIS43(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("C", 43, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Each DGCSICk writes one form C table, so a table is not written unless its call is made.
    ''' </summary>
    Public Sub DGCSIC0()
        InWrite("GETUC0")
    End Sub
    Public Sub DGCSIC2()
        InWrite("GETUC02")
    End Sub
    Public Sub DGCSIC3()
        InWrite("GETUC03")
    End Sub
    Public Sub DGCSIC4()
        InWrite("GETUC04")
    End Sub
    Public Sub DGCSIC5()
        InWrite("GETUC05")
    End Sub

#End Region

#Region " Ｅ表 "

    ''' <summary>
    ''' Form E's list is 1–6 and 9–13, so DGEOS01 to DGEOS06 write blocks 0 to 5.
    ''' </summary>
    Public Sub DGEOS01(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 1, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS02(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 2, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS03(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 3, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS04(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 4, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS05(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 5, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS06(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 6, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 7 and 8 are not listed, so DGEOS07 and DGEOS08 write no records.
    ''' </summary>
    Public Sub DGEOS07(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 7, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS08(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 8, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 9 sits at position 6, so DGEOS09 writes items 90 to 104, and DGEOS13 writes position 10.
    ''' </summary>
    Public Sub DGEOS09(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 9, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS10(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 10, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS11(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 11, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS12(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 12, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS13(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 13, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 14 and 15 are not listed, so DGEOS14 and DGEOS15 write no records.
    ''' </summary>
    Public Sub DGEOS14(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 14, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS15(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 15, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' The _A variants write the same block as their plain twins but with YMKIND 1, which ends up
    ''' in the record and in keys4.
    ''' </summary>
    Public Sub DGEOS02_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 2, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS03_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 3, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS04_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 4, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS05_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 5, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS06_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 6, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS09_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 9, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS10_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 10, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS11_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 11, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS12_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 12, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGEOS13_A(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("E", 13, 1, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' Form E has no DGEIS00k, so a GETUE0 row is buffered only when one of these finds a matching
    ''' record.
    ''' </summary>
    Public Sub DGEIS01(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 1, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS02(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS03(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 3, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS04(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 4, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS05(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 5, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS06(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 6, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Reads position 6, the block DGEOS09 and DGEOS09_A wrote.
    ''' </summary>
    Public Sub DGEIS09(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 9, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS10(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 10, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS11(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 11, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS12(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 12, pSTUKI, pETUKI)
    End Sub
    Public Sub DGEIS13(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("E", 13, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Writes only what DGEIS01 to DGEIS13 buffered for GETUE0.
    ''' </summary>
    Public Sub DGESIE0()
        InWrite("GETUE0")
    End Sub

#End Region

#Region " Ｆ表 "

    ''' <summary>
    ''' Form F numbers 1 to 39 sit at positions 0 to 38, so DGFOSnn writes block nn-1 across GETUF0
    ''' to GETUF05.
    ''' </summary>
    Public Sub DGFOS01(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 1, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS02(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 2, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS03(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 3, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS04(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 4, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS05(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 5, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS06(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 6, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS07(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 7, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS08(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 8, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS09(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 9, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS10(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 10, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS11(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 11, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS12(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 12, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS13(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 13, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS14(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 14, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS15(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 15, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS16(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 16, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS17(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 17, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS18(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 18, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS19(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 19, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS20(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 20, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS21(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 21, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS22(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 22, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS23(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 23, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS24(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 24, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS25(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 25, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS26(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 26, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS27(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 27, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS28(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 28, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS29(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 29, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS30(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 30, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS31(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 31, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS32(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 32, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS33(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 33, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS34(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 34, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS35(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 35, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS36(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 36, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS37(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 37, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS38(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 38, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    Public Sub DGFOS39(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 39, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' 40 is not in form F's list, so DGFOS40 writes no records.
    ''' </summary>
    Public Sub DGFOS40(ByVal pFrom As String, ByVal pTo As String, ByVal pTcd As String, ByVal pHcd As String)
        OutRec("F", 40, 0, pFrom, pTo, pTcd, pHcd)
    End Sub
    ''' <summary>
    ''' DGFIS001 to DGFIS005 buffer key entries for GETUF0 to GETUF05 in turn (pNo 1 to 5).
    ''' </summary>
    Public Sub DGFIS001(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("F", 1, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS002(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("F", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS003(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("F", 3, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS004(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("F", 4, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS005(ByVal pSTUKI As String, ByVal pETUKI As String)
        InKey("F", 5, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Reads block nn-1 of form F, the same block DGFOSnn wrote.
    ''' </summary>
    Public Sub DGFIS01(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 1, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS02(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 2, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS03(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 3, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS04(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 4, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS05(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 5, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS06(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 6, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS07(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 7, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS08(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 8, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS09(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 9, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS10(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 10, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS11(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 11, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS12(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 12, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS13(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 13, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS14(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 14, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS15(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 15, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS16(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 16, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS17(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 17, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS18(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 18, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS19(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 19, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS20(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 20, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS21(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 21, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS22(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 22, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS23(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 23, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS24(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 24, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS25(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 25, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS26(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 26, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS27(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 27, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS28(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 28, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS29(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 29, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS30(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 30, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS31(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 31, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS32(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 32, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS33(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 33, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS34(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 34, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS35(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 35, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS36(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 36, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS37(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 37, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS38(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 38, pSTUKI, pETUKI)
    End Sub
    Public Sub DGFIS39(ByVal pSTUKI As String, ByVal pETUKI As String)
        InRec("F", 39, pSTUKI, pETUKI)
    End Sub
    ''' <summary>
    ''' Each DGFSIFk writes one form F table and then drops it from the buffer.
    ''' </summary>
    Public Sub DGFSIF0()
        InWrite("GETUF0")
    End Sub
    Public Sub DGFSIF2()
        InWrite("GETUF02")
    End Sub
    Public Sub DGFSIF3()
        InWrite("GETUF03")
    End Sub
    Public Sub DGFSIF4()
        InWrite("GETUF04")
    End Sub
    Public Sub DGFSIF5()
        InWrite("GETUF05")
    End Sub

#End Region

End Class
