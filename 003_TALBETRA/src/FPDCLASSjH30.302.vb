' Builds a fixed-width text export of yearly amounts per insurer in two steps that share
' class-level state. DJON0C037 queries JISNC13 for a year range and a prefecture, and optionally
' one insurer. It stores each row as one column of the string array JISYFDW and advances OUTCNT.
' DJON0C038 must run afterwards: it reads columns 0 through OUTCNT and builds one Shift_JIS line
' per column. It then sorts the lines by prefecture, insurer and tally codes and writes them to a
' file, and either adds the row count to JISCNT or deletes the file when OUTCNT is -1.
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Data.Odbc
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

#Region "JPCパターン"
    ''' <summary>
    ''' Fills JISYFDW from the query result. False is assigned first, but any error is rethrown, so
    ''' a caller only ever receives True. If no rows match, it still returns True and leaves OUTCNT
    ''' and JISYFDW unchanged.
    ''' </summary>
    Public Function DJON0C037(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'JPC298
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' The 24 amount columns (J7011 to J7083, eight groups of three) are read in this order and
        ' stored in JISYFDW fields 77 to 100. DJON0C038 relies on that order.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J7011 As tb1_J7011"
        strSQL = strSQL & ", tb1.J7012 As tb1_J7012"
        strSQL = strSQL & ", tb1.J7013 As tb1_J7013"
        strSQL = strSQL & ", tb1.J7021 As tb1_J7021"
        strSQL = strSQL & ", tb1.J7022 As tb1_J7022"
        strSQL = strSQL & ", tb1.J7023 As tb1_J7023"
        strSQL = strSQL & ", tb1.J7031 As tb1_J7031"
        strSQL = strSQL & ", tb1.J7032 As tb1_J7032"
        strSQL = strSQL & ", tb1.J7033 As tb1_J7033"
        strSQL = strSQL & ", tb1.J7041 As tb1_J7041"
        strSQL = strSQL & ", tb1.J7042 As tb1_J7042"
        strSQL = strSQL & ", tb1.J7043 As tb1_J7043"
        strSQL = strSQL & ", tb1.J7051 As tb1_J7051"
        strSQL = strSQL & ", tb1.J7052 As tb1_J7052"
        strSQL = strSQL & ", tb1.J7053 As tb1_J7053"
        strSQL = strSQL & ", tb1.J7061 As tb1_J7061"
        strSQL = strSQL & ", tb1.J7062 As tb1_J7062"
        strSQL = strSQL & ", tb1.J7063 As tb1_J7063"
        strSQL = strSQL & ", tb1.J7071 As tb1_J7071"
        strSQL = strSQL & ", tb1.J7072 As tb1_J7072"
        strSQL = strSQL & ", tb1.J7073 As tb1_J7073"
        strSQL = strSQL & ", tb1.J7081 As tb1_J7081"
        strSQL = strSQL & ", tb1.J7082 As tb1_J7082"
        strSQL = strSQL & ", tb1.J7083 As tb1_J7083"
        strSQL = strSQL & " from JISNC13 As tb1 "
        ' An empty insurer code selects every insurer in the prefecture. Both branches require a
        ' matching 保険者マスタ row and J_FPD = 1 in 報告マスタ, and both exclude HCD 0, 888 and 999. If no
        ' 報告マスタ row exists, the subquery yields no value and the row is dropped. Year bounds are
        ' quoted text with single quotes doubled. Prefecture and insurer codes go through Val, so
        ' "13" gives 13 and non-numeric text gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and  " _
                & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & " and  " _
                & " EXISTS(" _
                & "SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" _
                & ") " _
                & " and  " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' Adds the insurer filter. For example, an insurer code of "005" becomes HCD=5.
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and  " _
                & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and  " _
                & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & " and  " _
                & " EXISTS(" _
                & "SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" _
                & ") " _
                & " and  " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and " _
                & " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "

        End If
        DJON0C037 = False
        Try
            ' The reader is only read here and is disposed in Finally on both success and failure.
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows Then
                Do While dr.Read = True
                    Dim wDATE As Date = dr("tb1_NENDO")
                    ' OUTCNT is the index of the last filled column, so a count starting at -1
                    ' puts the first row in column 0. ReDim Preserve can only grow the last
                    ' dimension. That is why rows are the second index and fields (0 to 200) are
                    ' the first.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year is kept. A NENDO in 2019 yields "19", and codes are
                    ' zero-padded, for example TCD 1 becomes "01" and HCD 5 becomes "005".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy") '作成年月日
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00") '当コード
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000") '保コード
                    ' Every row stored here gets tally code "07". DJON0C038 uses that code to
                    ' choose the record body.
                    JISYFDW(3, OUTCNT) = "07" '集計区分
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '情報管理用日付
                    ' The branch number passes the row's HCD and TCD to Refer2 for the DIV column.
                    ' Val then formats it with at least one digit, so an empty result becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0") '情報管理用枝番
                    ' Fields 7 to 76 and 101 to 200 are left unset. DJON0C038 reads only fields 0
                    ' to 5 and 77 to 100.
                    JISYFDW(6, OUTCNT) = Space(84) '予備1

                    ' Each amount is stored as a sign character ("0" for zero or positive, "-" for
                    ' negative) followed by twelve zero-padded digits of the absolute value. For
                    ' example, -1234 gives "-000000001234" and 1234 gives "0000000001234". That is
                    ' 13 characters per field, 312 for all 24. A value with more than twelve
                    ' digits makes the field wider rather than being cut.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J7011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J7012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J7013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J7021") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7021"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J7022") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7022"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J7023") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7023"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J7031") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7031"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J7032") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7032"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J7033") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7033"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dr("tb1_J7041") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7041"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(dr("tb1_J7042") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7042"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J7043") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7043"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dr("tb1_J7051") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7051"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J7052") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7052"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J7053") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7053"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dr("tb1_J7061") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7061"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dr("tb1_J7062") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7062"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J7063") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7063"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(dr("tb1_J7071") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7071"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J7072") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7072"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J7073") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7073"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(dr("tb1_J7081") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7081"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(dr("tb1_J7082") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7082"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J7083") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J7083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J7083"))).ToString("000000000000"))
                Loop
            End If
        Catch ex As System.Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJON0C037 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        DJON0C037 = True
    End Function
    ''' <summary>
    ''' Writes the columns that DJON0C037 collected in JISYFDW, indexes 0 to OUTCNT, to gPATH. It
    ''' returns True or throws. JISCNT is updated in Finally even when writing fails.
    ''' </summary>
    Public Function DJON0C038(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'JPC298

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Resets the key arrays and ary to one empty element so entries from an earlier call do
        ' not join the sort. When OUTCNT is -1, Array.Sort still receives two one-element arrays
        ' of equal length.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""
        Dim sw As StreamWriter = Nothing
        DJON0C038 = False
        Try
            ' Code page 932 is Shift_JIS. Passing False for append means an existing file at gPATH
            ' is overwritten.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sw = New StreamWriter(gPATH, False, enc)
            For i As Integer = 0 To OUTCNT
                ' Looks up OLDHCD for this row's HCD and TCD. A result of "0" is treated the same
                ' as an empty one.
                Dim st保コード As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                If st保コード = "0" Then
                    st保コード = ""
                End If
                '20200511233141 st ////////////////////////
                '古い国保コードが空なら
                
                Dim st国保コード As String
                ' A non-empty old code replaces the current insurer code in both the record and
                ' its sort key. For example, an OLDHCD of "12" is written as "012".
                If st保コード <> "" Then
                    st国保コード = st保コード
                Else
                    st国保コード = JISYFDW(2, i)
                End If
                '20200511233141 ed ////////////////////////
                
                Dim w入院 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim w入院外 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim w歯科 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim w食事 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim w薬剤 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim w区分06 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim w区分07 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)

                ' The 312 characters of amounts are padded with trailing spaces to 924. A body
                ' that is already 924 characters or longer is left unchanged.
                If w入院.Length < 924 Then
                    w入院 = w入院 & Space(924 - w入院.Length)
                End If
                If w入院外.Length < 924 Then
                    w入院外 = w入院外 & Space(924 - w入院外.Length)
                End If
                If w歯科.Length < 924 Then
                    w歯科 = w歯科 & Space(924 - w歯科.Length)
                End If
                If w食事.Length < 924 Then
                    w食事 = w食事 & Space(924 - w食事.Length)
                End If
                If w薬剤.Length < 924 Then
                    w薬剤 = w薬剤 & Space(924 - w薬剤.Length)
                End If
                If w区分06.Length < 924 Then
                    w区分06 = w区分06 & Space(924 - w区分06.Length)
                End If
                If w区分07.Length < 924 Then
                    w区分07 = w区分07 & Space(924 - w区分07.Length)
                End If
                strSQL = ""
                ' Record layout is year (2), prefecture (2), insurer (3), tally code (2), date as
                ' yyMMdd (6), branch number, 84 reserved spaces, then the 924-character body. With
                ' a one-digit branch number that is 2+2+3+2+6+1+84+924 = 1024 characters before
                ' CRLF.
                strSQL = strSQL & JISYFDW(0, i) '作成年月日
                strSQL = strSQL & JISYFDW(1, i) '当コード
                strSQL = strSQL & Val(st国保コード).ToString("000") '保コード
                strSQL = strSQL & JISYFDW(3, i) '集計区分
                strSQL = strSQL & JISYFDW(4, i) '情報管理用日付
                strSQL = strSQL & JISYFDW(5, i) '情報管理用枝番
                strSQL = strSQL & Space(84) '予備1
                ' Tally codes 01 to 07 choose a body, and rows from DJON0C037 carry "07". Any
                ' other code appends nothing, leaving only the header part of the line.
                strSQL = strSQL & If(JISYFDW(3, i) = "01", w入院, If(JISYFDW(3, i) = "02", w入院外, If(JISYFDW(3, i) = "03", w歯科, If(JISYFDW(3, i) = "04", w食事, If(JISYFDW(3, i) = "05", w薬剤, If(JISYFDW(3, i) = "06", w区分06, If(JISYFDW(3, i) = "07", w区分07, "")))))))
                strSQL = strSQL & vbCrLf

                ' The arrays grow by one element per row, and Preserve keeps the entries already
                ' built.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' keys4 and keys5 are never assigned, so they add nothing to the composite key.
                keys1(i) = JISYFDW(1, i) '当コード
                keys2(i) = Val(st国保コード).ToString("000") '保コード
                keys3(i) = JISYFDW(3, i) '集計区分
                ary(i) = strSQL

            Next
            For i As Integer = 0 To OUTCNT
                ' The sort key is prefecture, insurer and tally code. For example, "13" + "005" +
                ' "07" gives "1300507". Because each part has a fixed width, text order matches
                ' numeric order for codes that fit those widths.
                keys0(i) = keys0(i) & keys1(i) '当コード
                keys0(i) = keys0(i) & keys2(i) '保コード
                keys0(i) = keys0(i) & keys3(i) '集計区分
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next
            ' Array.Sort with a keys array reorders ary in step with keys0. The year is not part
            ' of the key, and this sort is not stable, so lines with equal keys (same codes,
            ' different years) can come out in any relative order.
            Array.Sort(keys0, ary)
            For i As Integer = 0 To OUTCNT
                ' Empty entries are skipped, including the initial "" when nothing was collected.
                If ary(i) <> "" Then
                    sw.Write(ary(i))
                End If
            Next
            ' Close flushes the buffered lines to disk. The Dispose call in Finally then has
            ' nothing more to do.
            sw.Close()
        Catch ex As System.Exception
            Throw New Exception("DJON0C038 " & ex.Message, ex)

        Finally
            ' This also runs on failure. OUTCNT = -1 means no rows were collected, so the file
            ' that the StreamWriter already created or truncated is deleted rather than left
            ' empty. Otherwise the row count, OUTCNT + 1, is added to JISCNT, even if writing failed.
            If sw IsNot Nothing Then sw.Dispose()
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If


            If dr IsNot Nothing Then dr.Dispose()
        End Try
        DJON0C038 = True
    End Function
#End Region
End Class
