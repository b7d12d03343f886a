' Fills the shared JISYFDW array with fixed-width output rows from JISY09F21B rows that have DIV
' 8, fall within a year range and match one TCD and, optionally, one HCD. For each such row, two
' more queries on the same NENDO, TCD and HCD fetch the DIV 9 row of the same table and the
' matching JISY09F22B row, and only the first row of each is used. The three sets of values become
' space-padded code fields and signed 13-character number fields, written into a new JISYFDW
' column after OUTCNT is increased. Option Strict Off is needed because reader values and strings
' are compared with numbers and assigned to Date without explicit casts.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when every matching row has been written. Any failure inside the Try comes back
    ''' as an exception whose message starts with the function name, not as False.
    ''' </summary>
    Function DJOY08021FZ02(ByVal g開始年度 As String, _
                        ByVal g終了年度 As String, _
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' KeyParaSQL1 holds the outer DIV 8 query. KeyParaSQL11 is rebuilt for each of the two
        ' per-row queries.
        Dim KeyParaSQL1 As String = ""
        Dim KeyParaSQL11 As String = ""

        Dim SetDate As Date
        ' str takes the DIV 9 row (index 0 is the code, 1 to 9 are the amounts). Ary_str takes the
        ' JISY09F22B row (indexes 0 to 7).
        Dim str() As String
        Dim Ary_str() As String

        ' depreader stays open across the whole loop, while dbDataReader is replaced for each
        ' inner query.
        Dim depreader As OdbcDataReader = Nothing
        Dim dbDataReader As OdbcDataReader = Nothing

        Dim sCode As String

        ' Amounts from the DIV 9 row, written to slots 86 to 94.
        Dim i61 As String
        Dim i62 As String
        Dim i63 As String
        Dim i64 As String
        Dim i65 As String
        Dim i66 As String
        Dim i67 As String
        Dim i68 As String
        Dim i69 As String

        ' Amounts from JISY09F22B, written to slots 95 to 102.
        Dim i71 As String
        Dim i72 As String
        Dim i73 As String
        Dim i74 As String
        Dim i75 As String
        Dim i76 As String
        Dim i77 As String
        Dim i78 As String

        'データの読込み
        KeyParaSQL1 = "Select "
        ' The J columns of this DIV 8 row feed slots 47 and 77 to 85 directly from depreader.
        KeyParaSQL1 = KeyParaSQL1 & " tb1.NENDO As tb1_NENDO"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.TCD As tb1_TCD"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.HCD As tb1_HCD"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0001 As tb1_J0001"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0011 As tb1_J0011"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0012 As tb1_J0012"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0013 As tb1_J0013"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0014 As tb1_J0014"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0015 As tb1_J0015"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0016 As tb1_J0016"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0017 As tb1_J0017"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0018 As tb1_J0018"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.J0019 As tb1_J0019"
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.NENDO  As tb1_NENDO "
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.TCD  As tb1_TCD "
        KeyParaSQL1 = KeyParaSQL1 & ", tb1.HCD  As tb1_HCD "
        KeyParaSQL1 = KeyParaSQL1 & " from JISY09F21B As tb1 "

        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD of the TCD, and any other value limits the query
        ' to one HCD. CLng runs here, before the Try, so a non-numeric code throws without the
        ' function-name prefix.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL literals.
            ' The rest of the filter keeps only rows whose HCD exists in 保険者マスタ for that TCD and
            ' whose 報告マスタ J_FPD is 1, and it drops HCD 901 through 914.
            KeyParaSQL1 = KeyParaSQL1 & " where " & _
                                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & _
                                       Replace(g終了年度, "'", "''") & "' " & _
                                       "  and  " & _
                                       " tb1.TCD=" & CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                                       "  and  " & _
                                       " tb1.DIV=8" & _
                                       "" & _
                                       " and " & _
                                       "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                       " and " & _
                                       "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                       " and " & _
                                       "  HCD=tb1.HCD)=1 " & _
                                       "and  " & _
                                       "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, with one extra equality on HCD.
            KeyParaSQL1 = KeyParaSQL1 & " where " & _
                                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & _
                                       Replace(g終了年度, "'", "''") & "' " & _
                                       "  and  " & _
                                       " tb1.TCD=" & CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                                       "  and  " & _
                                       " tb1.HCD=" & CLng(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                                       "  and  " & _
                                       " tb1.DIV=8" & _
                                       " and " & _
                                       "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                       " and " & _
                                       "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                       " and " & _
                                       "  HCD=tb1.HCD)=1 " & _
                                       "and  " & _
                                       "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function name serves as its return variable. It is set to True only at EndRtn.
        DJOY08021FZ02 = False

        Try

            ' If no rows match, nothing is appended, OUTCNT is unchanged and the function still
            ' returns True.
            depreader = dbj.ExecuteSql2(KeyParaSQL1)
            If depreader.HasRows Then
                While depreader.Read

                    ' The implicit conversion to Date needs NENDO to be convertible. Otherwise the
                    ' cast fails inside the Try and is rethrown with the prefix.
                    SetDate = depreader("tb1_NENDO")

                    KeyParaSQL11 = ""
                    KeyParaSQL11 = KeyParaSQL11 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    KeyParaSQL11 = KeyParaSQL11 & " FROM JISY09F21B As t1"
                    ' The DIV 9 row is matched on the same NENDO, written back as a yyyy/MM/dd
                    ' string, and on the outer row's TCD and HCD, which are concatenated without
                    ' quotes.
                    KeyParaSQL11 = KeyParaSQL11 & " WHERE  t1.NENDO='" & SetDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & depreader("tb1_TCD") & " AND t1.HCD=" & depreader("tb1_HCD")
                    ' 1+8 is evaluated by the database, so this selects DIV 9.
                    KeyParaSQL11 = KeyParaSQL11 & " AND t1.DIV=1+8"
                    ' The reader from the previous query is disposed before the variable is
                    ' reassigned, so only the newest inner reader is left for Finally.
                    If dbDataReader IsNot Nothing Then dbDataReader.Dispose()
                    dbDataReader = dbj.ExecuteSql2(KeyParaSQL11)

                    ' str and Ary_str are made anew for each row, with "0" in every amount slot.
                    ' A slot keeps that start value when no DIV 9 or JISY09F22B row matches or a
                    ' column is null, and is written as zero.
                    ReDim str(10)
                    ' Index 7 is not in this list, and index 0 holds the code rather than an
                    ' amount.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        str(k) = "0"
                    Next
                    ' Only the first matching row is read; any further rows are ignored.
                    If dbDataReader.HasRows AndAlso dbDataReader.Read Then
                        If Not IsDBNull(dbDataReader("t1_J0001")) Then str(0) = dbDataReader("t1_J0001")
                        If Not IsDBNull(dbDataReader("t1_J0011")) Then str(1) = dbDataReader("t1_J0011")
                        If Not IsDBNull(dbDataReader("t1_J0012")) Then str(2) = dbDataReader("t1_J0012")
                        If Not IsDBNull(dbDataReader("t1_J0013")) Then str(3) = dbDataReader("t1_J0013")
                        If Not IsDBNull(dbDataReader("t1_J0014")) Then str(4) = dbDataReader("t1_J0014")
                        If Not IsDBNull(dbDataReader("t1_J0015")) Then str(5) = dbDataReader("t1_J0015")
                        If Not IsDBNull(dbDataReader("t1_J0016")) Then str(6) = dbDataReader("t1_J0016")
                        If Not IsDBNull(dbDataReader("t1_J0017")) Then str(7) = dbDataReader("t1_J0017")
                        If Not IsDBNull(dbDataReader("t1_J0018")) Then str(8) = dbDataReader("t1_J0018")
                        If Not IsDBNull(dbDataReader("t1_J0019")) Then str(9) = dbDataReader("t1_J0019")
                    End If

                    KeyParaSQL11 = ""
                    ' J1507 is not selected, so the eight columns map to Ary_str 0 through 7 with
                    ' no gap.
                    KeyParaSQL11 = KeyParaSQL11 & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    KeyParaSQL11 = KeyParaSQL11 & " FROM JISY09F22B As t1"
                    KeyParaSQL11 = KeyParaSQL11 & " WHERE  t1.NENDO='" & SetDate.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & depreader("tb1_TCD") & " AND t1.HCD=" & depreader("tb1_HCD")
                    If dbDataReader IsNot Nothing Then dbDataReader.Dispose()
                    dbDataReader = dbj.ExecuteSql2(KeyParaSQL11)

                    ' Every one of the eight slots is preset to "0", so a missing JISY09F22B row
                    ' yields zero amounts in slots 95 to 102.
                    ReDim Ary_str(8)
                    For k As Integer = 0 To 7
                        Ary_str(k) = "0"
                    Next
                    If dbDataReader.HasRows AndAlso dbDataReader.Read Then
                        If Not IsDBNull(dbDataReader("t1_J1501")) Then Ary_str(0) = dbDataReader("t1_J1501")
                        If Not IsDBNull(dbDataReader("t1_J1502")) Then Ary_str(1) = dbDataReader("t1_J1502")
                        If Not IsDBNull(dbDataReader("t1_J1503")) Then Ary_str(2) = dbDataReader("t1_J1503")
                        If Not IsDBNull(dbDataReader("t1_J1504")) Then Ary_str(3) = dbDataReader("t1_J1504")
                        If Not IsDBNull(dbDataReader("t1_J1505")) Then Ary_str(4) = dbDataReader("t1_J1505")
                        If Not IsDBNull(dbDataReader("t1_J1506")) Then Ary_str(5) = dbDataReader("t1_J1506")
                        If Not IsDBNull(dbDataReader("t1_J1508")) Then Ary_str(6) = dbDataReader("t1_J1508")
                        If Not IsDBNull(dbDataReader("t1_J1509")) Then Ary_str(7) = dbDataReader("t1_J1509")
                    End If

                    '項目設定

                    sCode = str(0)
                    '61
                    i61 = str(1)
                    '62
                    i62 = str(2)
                    '63
                    i63 = str(3)
                    '64
                    i64 = str(4)
                    '65
                    i65 = str(5)
                    '66
                    i66 = str(6)
                    '67
                    i67 = str(7)
                    '68
                    i68 = str(8)
                    '69
                    i69 = str(9)

                    '71
                    i71 = Ary_str(0)
                    '72
                    i72 = Ary_str(1)
                    '73
                    i73 = Ary_str(2)
                    '74
                    i74 = Ary_str(3)
                    '75
                    i75 = Ary_str(4)
                    '76
                    i76 = Ary_str(5)
                    '77
                    i77 = Ary_str(6)
                    '78
                    i78 = Ary_str(7)

                    ' OUTCNT is shared with the rest of the class. Each output row goes to the
                    ' column after its current value, so a caller's starting value decides where
                    ' the first row lands.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so the field count stays
                    ' at indexes 0 to 200. Earlier columns are kept, and fields not set below stay
                    ' Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The "yy" format keeps the last two digits of the NENDO year.
                    JISYFDW(0, OUTCNT) = Date.Parse(depreader("tb1_NENDO")).ToString("yy")
                    ' Val followed by ToString("00") zero-pads TCD to two digits, for example 7
                    ' becomes "07". HCD is padded to three digits the same way on the next line.
                    JISYFDW(1, OUTCNT) = Val(depreader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(depreader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Stamps each row with the run date, not a date from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 reads DIV from 保険者マスタ for this HCD and TCD. Val turns a result with
                    ' no leading digits into 0, so the field is never empty.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & depreader("tb1_HCD") & " and TCD=" & depreader("tb1_TCD"))).ToString("0")

                    '■空白部分セット---------------------------------------------
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Short codes are padded with spaces to a width of 10 as measured by LenB.
                    ' Codes at least that long pass through unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(depreader("tb1_J0001")) < 10, depreader("tb1_J0001") & Space(10 - LenB(depreader("tb1_J0001"))), depreader("tb1_J0001"))
                    ' Each amount becomes a sign character followed by 12 digits. For example,
                    ' 1234 gives "0000000001234" and -1234 gives "-000000001234". The format
                    ' rounds any fraction to a whole number.
                    JISYFDW(77, OUTCNT) = If(depreader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0011"))).ToString("000000000000"))                       '  61
                    JISYFDW(78, OUTCNT) = If(depreader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0012"))).ToString("000000000000"))                       '  62
                    JISYFDW(79, OUTCNT) = If(depreader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0013"))).ToString("000000000000"))                       '  63
                    JISYFDW(80, OUTCNT) = If(depreader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0014"))).ToString("000000000000"))                       '  64
                    JISYFDW(81, OUTCNT) = If(depreader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0015"))).ToString("000000000000"))                       '  65
                    JISYFDW(82, OUTCNT) = If(depreader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0016"))).ToString("000000000000"))                       '  66
                    ' The value in slot 67 is scaled by 100000 before formatting. For example,
                    ' 0.12345 becomes 12345, written as "0000000012345".
                    JISYFDW(83, OUTCNT) = If(depreader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0017") * 100000)).ToString("000000000000"))                       '  67
                    JISYFDW(84, OUTCNT) = If(depreader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0018"))).ToString("000000000000"))                       '  68
                    JISYFDW(85, OUTCNT) = If(depreader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(depreader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(depreader("tb1_J0019"))).ToString("000000000000"))                       '  69
                    ' The code from the DIV 9 row is padded the same way as slot 47.
                    JISYFDW(48, OUTCNT) = If(LenB(sCode) < 10, sCode & Space(10 - LenB(sCode)), sCode)
                    ' Under Option Strict Off the string i61 is converted to a number for the >= 0
                    ' test. A slot still holding its preset "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If(i61 >= 0, "0" & Math.Abs(Decimal.Parse(i61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i61)).ToString("000000000000"))                       '  61
                    JISYFDW(87, OUTCNT) = If(i62 >= 0, "0" & Math.Abs(Decimal.Parse(i62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i62)).ToString("000000000000"))                       '  62
                    JISYFDW(88, OUTCNT) = If(i63 >= 0, "0" & Math.Abs(Decimal.Parse(i63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i63)).ToString("000000000000"))                       '  63
                    JISYFDW(89, OUTCNT) = If(i64 >= 0, "0" & Math.Abs(Decimal.Parse(i64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i64)).ToString("000000000000"))                       '  64
                    JISYFDW(90, OUTCNT) = If(i65 >= 0, "0" & Math.Abs(Decimal.Parse(i65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i65)).ToString("000000000000"))                       '  65
                    JISYFDW(91, OUTCNT) = If(i66 >= 0, "0" & Math.Abs(Decimal.Parse(i66)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i66)).ToString("000000000000"))                       '  66
                    ' The DIV 9 slot 67 value is scaled by 100000, just as in slot 83.
                    JISYFDW(92, OUTCNT) = If(i67 >= 0, "0" & Math.Abs(Decimal.Parse(i67 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i67 * 100000)).ToString("000000000000"))                       '  67
                    JISYFDW(93, OUTCNT) = If(i68 >= 0, "0" & Math.Abs(Decimal.Parse(i68)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i68)).ToString("000000000000"))                       '  68
                    JISYFDW(94, OUTCNT) = If(i69 >= 0, "0" & Math.Abs(Decimal.Parse(i69)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i69)).ToString("000000000000"))                       '  69

                    ' The JISY09F22B values use the same sign-plus-12-digit layout in slots 95 to
                    ' 102.
                    JISYFDW(95, OUTCNT) = If(i71 >= 0, "0" & Math.Abs(Decimal.Parse(i71)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i71)).ToString("000000000000"))                       '  71
                    JISYFDW(96, OUTCNT) = If(i72 >= 0, "0" & Math.Abs(Decimal.Parse(i72)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i72)).ToString("000000000000"))                       '  72
                    JISYFDW(97, OUTCNT) = If(i73 >= 0, "0" & Math.Abs(Decimal.Parse(i73)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i73)).ToString("000000000000"))                       '  73
                    JISYFDW(98, OUTCNT) = If(i74 >= 0, "0" & Math.Abs(Decimal.Parse(i74)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i74)).ToString("000000000000"))                       '  74
                    JISYFDW(99, OUTCNT) = If(i75 >= 0, "0" & Math.Abs(Decimal.Parse(i75)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i75)).ToString("000000000000"))                       '  75
                    JISYFDW(100, OUTCNT) = If(i76 >= 0, "0" & Math.Abs(Decimal.Parse(i76)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i76)).ToString("000000000000"))                       '  76
                    JISYFDW(101, OUTCNT) = If(i77 >= 0, "0" & Math.Abs(Decimal.Parse(i77)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i77)).ToString("000000000000"))                       '  77
                    JISYFDW(102, OUTCNT) = If(i78 >= 0, "0" & Math.Abs(Decimal.Parse(i78)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i78)).ToString("000000000000"))                       '  78

                End While
            End If

            ' Jumping out of the Try runs Finally first, so both readers are disposed before True
            ' is set.
            GoTo EndRtn
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message gains the
            ' function name.
            Throw New Exception("DJOY08021FZ02 " + ex.Message, ex)

        Finally
            ' The last inner reader is disposed here. Earlier ones were disposed before each
            ' reassignment.
            If dbDataReader IsNot Nothing Then dbDataReader.Dispose()
            ' The readers are disposed here. The inner reader is disposed and reassigned for
            ' each query.
            If depreader IsNot Nothing Then
                depreader.Dispose()
            End If
        End Try

EndRtn:
        ' Reached only through the GoTo after the loop finishes without an exception.
        DJOY08021FZ02 = True

    End Function

End Class
