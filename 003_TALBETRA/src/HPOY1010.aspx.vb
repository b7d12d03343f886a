' Builds fixed-layout output records from JISY08F11B for a range of years, one prefecture and,
' optionally, one insurer, and appends them to the class array JISYFDW. Both functions assemble a
' filtered SQL string and run it through dbj.ExecuteSql2. For each returned row they raise the
' shared counter OUTCNT, grow JISYFDW by one column and fill that column's fields. DJOY07016F12
' writes type "12" records: amounts from the row itself, plus seven more read for each row from
' JISY08F12B. DJOY07016F13 writes type "13" records holding twelve monthly flags gathered through
' self-joins. Because OUTCNT and JISYFDW are shared, each call appends after the records already
' present, so the order of calls sets the order of records.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes one type "12" record for each insurer-year row in JISY08F11B with DIV=60. Seven more
    ''' amounts come from the matching JISY08F12B row. It returns True on success; any failure is
    ''' rethrown instead, so False never reaches the caller.
    ''' </summary>
    Function DJOY07016F12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dr2 is declared outside the loop so that one inner reader can be disposed before the
        ' next row opens another, and disposed once more in Finally if the loop stops early.
        Dim dr1 As OdbcDataReader = Nothing : Dim dr2 As OdbcDataReader = Nothing
        ' strsql holds the outer query and is built once, while strsqlw is rebuilt for every outer
        ' row.
        Dim strsql As String = "" : Dim strsqlw As String = ""
        ' The tb1_ aliases are the names the reader is indexed by below, so renaming one here
        ' means renaming every dr1("tb1_...") lookup too.
        strsql = "Select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ", tb1.TCD As tb1_TCD"
        strsql += ", tb1.HCD As tb1_HCD"
        strsql += ", tb1.J0001 As tb1_J0001"
        strsql += ", tb1.J0011 As tb1_J0011"
        strsql += ", tb1.J0012 As tb1_J0012"
        strsql += ", tb1.J0013 As tb1_J0013"
        strsql += ", tb1.J0014 As tb1_J0014"
        strsql += ", tb1.J0015 As tb1_J0015"
        strsql += ", tb1.J0017 As tb1_J0017"
        strsql += ", tb1.J0018 As tb1_J0018"
        strsql += ", tb1.J0019 As tb1_J0019"
        strsql += ", tb1.NENDO  As tb1_NENDO "
        strsql += ", tb1.TCD  As tb1_TCD "
        strsql += " from JISY08F11B As tb1 "
        ' An empty insurer code selects every insurer in the prefecture. Both branches require an
        ' entry in 保険者マスタ, J_FPD=1 in 報告マスタ, and an HCD outside 901–914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strsql = strsql & " where "
            ' Quotes are doubled so the year bounds stay inside their SQL literals.
            strsql = strsql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" & " and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val turns a non-numeric prefecture code into 0, which matches no real TCD rather
            ' than breaking the query.
            strsql = strsql & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Only the DIV=60 row of an insurer-year drives output, and J0001 to J0019 are read
            ' from that row alone; an insurer-year with no DIV=60 row produces no record.
            strsql = strsql & "  and   tb1.DIV=60"
            strsql = strsql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' If 報告マスタ has no row for this TCD and HCD, the scalar subquery yields NULL, the
            ' comparison with 1 is not true, and the row is dropped.
            strsql = strsql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strsql = strsql & " and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " &
                       "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                       "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                       "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                       "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the branch above, with an added match on the insurer code.
            strsql = strsql & " where "
            strsql = strsql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" & " and '" & Replace(g終了年度, "'", "''") & "' "
            strsql = strsql & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The insurer code is inserted as an unquoted number, so leading zeros are lost, for
            ' example "012" becomes 12, and non-numeric text becomes 0.
            strsql = strsql & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            strsql = strsql & "   and   tb1.DIV=60"
            strsql = strsql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strsql = strsql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strsql = strsql & " and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " &
                       "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                       "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                       "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                       "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The function name acts as the return variable; it stays False until the last line, and
        ' every exception is rethrown, so the caller sees either True or an exception.
        DJOY07016F12 = False
        Try
            dr1 = dbj.ExecuteSql2(strsql)
            ' When the query returns no rows, nothing is appended, OUTCNT is unchanged and the
            ' function still returns True.
            If dr1.HasRows Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop.
                Do Until dr1.Read <> True
                    ' NENDO is converted to a Date here, so a NULL or unparseable value throws and
                    ' is rethrown by the Catch below.
                    Dim w月度報告書 As Date = dr1("tb1_NENDO")
                    Dim 受領委任区分_0101 As String : Dim 事業所コード_0102 As String : Dim 電話番号_0104 As String
                    Dim 携帯番号_0105 As String : Dim メールアドレス_0106 As String : Dim 担当者名_0107 As String
                    Dim 事業所名称 As String
                    strsqlw = ""
                    strsqlw = strsqlw & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    strsqlw = strsqlw & " FROM JISY08F12B As t1"
                    strsqlw = strsqlw & " WHERE "
                    ' The year key is written back as yyyy/MM/dd text to match the NENDO value of
                    ' the outer row.
                    strsqlw = strsqlw & " t1.NENDO='" & w月度報告書.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr1("tb1_TCD") & " AND t1.HCD=" & dr1("tb1_HCD")
                    ' Closing the previous row's reader before opening the next keeps at most one
                    ' inner reader open at a time.
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(strsqlw)
                    ' ary(7) has eight slots, 0 to 7, but only slots 0 to 6 are filled and read.
                    Dim ary(7) As String
                    For k As Integer = 0 To 6
                        ' Starting each slot at "0" means Decimal.Parse below always gets a
                        ' number, even when JISY08F12B has no matching row.
                        ary(k) = "0"
                    Next
                    ' Only the first matching row is read. When there is none, all seven slots
                    ' keep their start value.
                    If dr2.Read Then
                        ' Each column is copied only when it is not NULL, so a NULL leaves "0" in
                        ' its slot rather than failing the string assignment.
                        If IsDBNull(dr2("t1_J4501")) = False Then
                            ary(0) = dr2("t1_J4501")
                        End If
                        If IsDBNull(dr2("t1_J4502")) = False Then
                            ary(1) = dr2("t1_J4502")
                        End If
                        If IsDBNull(dr2("t1_J4503")) = False Then
                            ary(2) = dr2("t1_J4503")
                        End If
                        If IsDBNull(dr2("t1_J4504")) = False Then
                            ary(3) = dr2("t1_J4504")
                        End If
                        If IsDBNull(dr2("t1_J4505")) = False Then
                            ary(4) = dr2("t1_J4505")
                        End If
                        If IsDBNull(dr2("t1_J4508")) = False Then
                            ary(5) = dr2("t1_J4508")
                        End If
                        If IsDBNull(dr2("t1_J4509")) = False Then
                            ary(6) = dr2("t1_J4509")
                        End If
                    End If
                    受領委任区分_0101 = ary(0) : 事業所コード_0102 = ary(1) : 電話番号_0104 = ary(2)
                    携帯番号_0105 = ary(3) : メールアドレス_0106 = ary(4) : 担当者名_0107 = ary(5)
                    事業所名称 = ary(6)
                    ' OUTCNT belongs to the class and is shared with DJOY07016F13, so each record
                    ' takes the next free column whichever method writes it.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each record is a column
                    ' of 201 fields and records are the second index. Column 0 is never filled
                    ' when OUTCNT starts at 0, because the count is raised before it is used.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'データ用明細部１行目
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded to fixed widths: a TCD of 5 gives "05" and an HCD of 7
                    ' gives "007".
                    JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")
                    ' Field 3 is the record type, and field 4 is the date the record was built
                    ' rather than a date read from the data.
                    JISYFDW(3, OUTCNT) = "12"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val turns an empty or non-numeric result into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
                    ' Field 6 is filler of 84 spaces, so the header part keeps its fixed length.
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")
                    'データ用明細部２行目
                    '「通所介護」
                    JISYFDW(47, OUTCNT) = If(modString.LenB(dr1("tb1_J0001")) < 10, dr1("tb1_J0001") & StrDup(10 - modString.LenB(dr1("tb1_J0001")), " "), dr1("tb1_J0001"))
                    ' Each amount is 13 characters: a sign of "0" or "-" followed by the absolute
                    ' value in 12 zero-padded digits. For example, 56 becomes "0000000000056" and
                    ' -1234 becomes "-000000001234".
                    JISYFDW(77, OUTCNT) = If(dr1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 so that five decimal places survive the
                    ' integer format. For example, 0.12345 becomes 12345 and is written as
                    ' "0000000012345".
                    JISYFDW(82, OUTCNT) = If(dr1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"))
                    '「介護予防通所介護」
                    JISYFDW(85, OUTCNT) = If(受領委任区分_0101 >= 0, "0" & Math.Abs(Decimal.Parse(受領委任区分_0101)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(受領委任区分_0101)).ToString("000000000000"))
                    ' Fields 85 to 91 take the seven JISY08F12B values in slot order in the same
                    ' 13-character signed format. The text is converted to a number for the >= 0
                    ' test, and a slot left at "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(事業所コード_0102 >= 0, "0" & Math.Abs(Decimal.Parse(事業所コード_0102)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(事業所コード_0102)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(電話番号_0104 >= 0, "0" & Math.Abs(Decimal.Parse(電話番号_0104)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(電話番号_0104)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(携帯番号_0105 >= 0, "0" & Math.Abs(Decimal.Parse(携帯番号_0105)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(携帯番号_0105)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(メールアドレス_0106 >= 0, "0" & Math.Abs(Decimal.Parse(メールアドレス_0106)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(メールアドレス_0106)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(担当者名_0107 >= 0, "0" & Math.Abs(Decimal.Parse(担当者名_0107)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(担当者名_0107)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(事業所名称 >= 0, "0" & Math.Abs(Decimal.Parse(事業所名称)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(事業所名称)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY07016F12 " & ex.Message, ex)
        Finally
            ' Finally runs on success and on the rethrow path alike. dr2 is still Nothing when the
            ' outer query had no rows, which is why it is checked before disposing.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try
        ' This line is reached only after the loop finishes without an exception.
        DJOY07016F12 = True
    End Function
    ''' <summary>
    ''' Writes one type "13" record for each insurer-year, carrying the twelve monthly input flags
    ''' in field 77. It has the same filters and the same True-or-throw result as DJOY07016F12.
    ''' </summary>
    Function DJOY07016F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Only one reader is needed here, because all twelve flags arrive in the outer row through
        ' joins.
        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        strsql = "Select "
        strsql += " tb1.NENDO As tb1_NENDO"
        strsql += ", tb1.TCD As tb1_TCD"
        strsql += ", tb1.HCD As tb1_HCD"
        ' W01F to W12F are the flag columns that the twelve joins below supply.
        strsql += ",W01.入力フラグ AS W01F"
        strsql += ",W02.入力フラグ AS W02F"
        strsql += ",W03.入力フラグ AS W03F"
        strsql += ",W04.入力フラグ AS W04F"
        strsql += ",W05.入力フラグ AS W05F"
        strsql += ",W06.入力フラグ AS W06F"
        strsql += ",W07.入力フラグ AS W07F"
        strsql += ",W08.入力フラグ AS W08F"
        strsql += ",W09.入力フラグ AS W09F"
        strsql += ",W10.入力フラグ AS W10F"
        strsql += ",W11.入力フラグ AS W11F"
        strsql += ",W12.入力フラグ AS W12F"
        strsql += " from JISY08F11B As tb1 "
        ' Twelve self-joins pick the 入力フラグ for DIV 13, 14, 15, 28, 29, 30, 43, 44, 45, 58, 59 and
        ' 60, in month order. LEFT JOIN keeps the row when a month is missing and yields NULL for
        ' it.
        strsql += " LEFT JOIN JISY08F11B AS W01"
        strsql += "  ON(W01.NENDO=tb1.NENDO AND W01.TCD=tb1.TCD AND W01.HCD=tb1.HCD AND W01.DIV=13)"
        strsql += " LEFT JOIN JISY08F11B AS W02"
        strsql += "  ON(W02.NENDO=tb1.NENDO AND W02.TCD=tb1.TCD AND W02.HCD=tb1.HCD AND W02.DIV=14)"
        strsql += " LEFT JOIN JISY08F11B AS W03"
        strsql += "  ON(W03.NENDO=tb1.NENDO AND W03.TCD=tb1.TCD AND W03.HCD=tb1.HCD AND W03.DIV=15)"
        strsql += " LEFT JOIN JISY08F11B AS W04"
        strsql += "  ON(W04.NENDO=tb1.NENDO AND W04.TCD=tb1.TCD AND W04.HCD=tb1.HCD AND W04.DIV=28)"
        strsql += " LEFT JOIN JISY08F11B AS W05"
        strsql += "  ON(W05.NENDO=tb1.NENDO AND W05.TCD=tb1.TCD AND W05.HCD=tb1.HCD AND W05.DIV=29)"
        strsql += " LEFT JOIN JISY08F11B AS W06"
        strsql += "  ON(W06.NENDO=tb1.NENDO AND W06.TCD=tb1.TCD AND W06.HCD=tb1.HCD AND W06.DIV=30)"
        strsql += " LEFT JOIN JISY08F11B AS W07"
        strsql += "  ON(W07.NENDO=tb1.NENDO AND W07.TCD=tb1.TCD AND W07.HCD=tb1.HCD AND W07.DIV=43)"
        strsql += " LEFT JOIN JISY08F11B AS W08"
        strsql += "  ON(W08.NENDO=tb1.NENDO AND W08.TCD=tb1.TCD AND W08.HCD=tb1.HCD AND W08.DIV=44)"
        strsql += " LEFT JOIN JISY08F11B AS W09"
        strsql += "  ON(W09.NENDO=tb1.NENDO AND W09.TCD=tb1.TCD AND W09.HCD=tb1.HCD AND W09.DIV=45)"
        strsql += " LEFT JOIN JISY08F11B AS W10"
        strsql += "  ON(W10.NENDO=tb1.NENDO AND W10.TCD=tb1.TCD AND W10.HCD=tb1.HCD AND W10.DIV=58)"
        strsql += " LEFT JOIN JISY08F11B AS W11"
        strsql += "  ON(W11.NENDO=tb1.NENDO AND W11.TCD=tb1.TCD AND W11.HCD=tb1.HCD AND W11.DIV=59)"
        strsql += " LEFT JOIN JISY08F11B AS W12"
        strsql += "  ON(W12.NENDO=tb1.NENDO AND W12.TCD=tb1.TCD AND W12.HCD=tb1.HCD AND W12.DIV=60)"
        ' The WHERE clause is the same as in DJOY07016F12, so both record types cover the same
        ' insurer-years.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strsql = strsql & " where "
            strsql = strsql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" & " and '" & Replace(g終了年度, "'", "''") & "' "
            strsql = strsql & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The filter applies to tb1 only, so the row that drives each record is the DIV=60
            ' row, and the joins attach the other months to it.
            strsql = strsql & "  and   tb1.DIV=60"
            strsql = strsql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strsql = strsql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strsql = strsql & " and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " &
                       "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                       "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                       "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                       "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strsql = strsql & " where "
            strsql = strsql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" & " and '" & Replace(g終了年度, "'", "''") & "' "
            strsql = strsql & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            strsql = strsql & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            strsql = strsql & "   and   tb1.DIV=60"
            strsql = strsql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strsql = strsql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            strsql = strsql & " and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " &
                       "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                       "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                       "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                       "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Grouping collapses the duplicate rows that appear when a joined DIV matches more than
        ' one row for the same year, prefecture and insurer.
        strsql = strsql & "group by tb1_NENDO,tb1_TCD,tb1_HCD,W01F,W02F,W03F,W04F,W05F,W06F,W07F,W08F,W09F,W10F,W11F,W12F"
        ' As in DJOY07016F12, the result stays False only until the last line; any failure leaves
        ' through the rethrow instead.
        DJOY07016F13 = False
        Try
            dr1 = dbj.ExecuteSql2(strsql)
            If dr1.HasRows Then
                ' One record is written for each grouped row.
                Do Until dr1.Read <> True
                    Dim w月度報告書 As Date = dr1("tb1_NENDO")
                    ' ary(12) has thirteen slots, 0 to 12, of which only 0 to 11 are filled and
                    ' concatenated.
                    Dim ary(12) As String
                    ' Every month defaults to "0", so a missing or NULL flag still takes its place
                    ' in the string.
                    For cnt = 0 To (12) - 1
                        ary(cnt) = "0"
                    Next
                    ' Each flag is copied as text, so a flag longer than one character widens
                    ' field 77 by that amount.
                    If IsDBNull(dr1("W01F")) = False Then
                        ary(0) = dr1("W01F")
                    End If
                    If IsDBNull(dr1("W02F")) = False Then
                        ary(1) = dr1("W02F")
                    End If
                    If IsDBNull(dr1("W03F")) = False Then
                        ary(2) = dr1("W03F")
                    End If
                    If IsDBNull(dr1("W04F")) = False Then
                        ary(3) = dr1("W04F")
                    End If
                    If IsDBNull(dr1("W05F")) = False Then
                        ary(4) = dr1("W05F")
                    End If
                    If IsDBNull(dr1("W06F")) = False Then
                        ary(5) = dr1("W06F")
                    End If
                    If IsDBNull(dr1("W07F")) = False Then
                        ary(6) = dr1("W07F")
                    End If
                    If IsDBNull(dr1("W08F")) = False Then
                        ary(7) = dr1("W08F")
                    End If
                    If IsDBNull(dr1("W09F")) = False Then
                        ary(8) = dr1("W09F")
                    End If
                    If IsDBNull(dr1("W10F")) = False Then
                        ary(9) = dr1("W10F")
                    End If
                    If IsDBNull(dr1("W11F")) = False Then
                        ary(10) = dr1("W11F")
                    End If
                    If IsDBNull(dr1("W12F")) = False Then
                        ary(11) = dr1("W12F")
                    End If
                    ' The shared counter continues from wherever the previous method left it, so
                    ' type "13" records follow any records already in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve keeps every earlier column, including those written by
                    ' DJOY07016F12.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'データ用明細部１行目
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "13"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer master DIV comes from Refer2, and Val turns an empty or
                    ' non-numeric result into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")
                    ' The new column's cell starts as Nothing, so concatenating gives just the
                    ' flags in W01–W12 order. For example, flags 1,1,0,0,0,0,0,0,0,0,0,1 give
                    ' "110000000001".
                    For cnt = 0 To 12 - 1
                        JISYFDW(77, OUTCNT) = JISYFDW(77, OUTCNT) & ary(cnt)
                    Next
                Loop
            End If
        Catch ex As Exception
            ' The method name is added to the front of the message, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("DJOY07016F13 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or an exception is being rethrown.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try
        ' This line is reached only when the query and every row completed without an exception.
        DJOY07016F13 = True
    End Function
End Class
