' Builds fixed-width Shift_JIS text records from yearly figures in table JISKT222, using the
' class-level array JISYFDW to pass data between its two methods. DJOK2237 queries a year range
' and a prefecture, optionally limited to one insurer. For each result it appends a JISYFDW row,
' raises OUTCNT, and fills header fields 0 to 5 and 24 signed amounts in fields 77 to 100.
' DJOK2238 has to run afterwards: it turns rows 0 to OUTCNT into lines, sorts them by a composite
' key and writes the file. Neither method resets JISYFDW or OUTCNT, so repeated DJOK2237 calls
' keep appending rows.
Imports System.IO
Imports System.Text


#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Late-bound database object. DJOK2237 calls ExecuteSql2 on it and treats the result as an
    ''' OdbcDataReader, so it has to be set before that call or the late-bound call fails on
    ''' Nothing.
    ''' </summary>
    Public dbj As Object

    ''' <summary>
    ''' Finished record lines, one per JISYFDW row. They are kept parallel to keys0 so that sorting
    ''' keys0 carries each line to its sorted position.
    ''' </summary>
    Private ary As String()
    ''' <summary>
    ''' keys0 holds the joined sort key, and keys1 to keys5 hold its parts before joining. All seven
    ''' arrays are class fields and are shrunk back to one empty element at the start of DJOK2238.
    ''' </summary>
    Private keys0 As String()
    Private keys1 As String()
    Private keys2 As String()
    Private keys3 As String()
    Private keys4 As String()
    Private keys5 As String()

    ''' <summary>
    ''' Runs the query, then adds one JISYFDW row at the next OUTCNT index for each result row. It
    ''' returns True when the loop finishes. Any failure is rethrown with the method name in front,
    ''' so the False set below never reaches the caller. With no matching rows, OUTCNT and JISYFDW
    ''' stay as they were.
    ''' </summary>
    Public Function DJOK2237(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""


        ' Each column is aliased with a tb1_ prefix, and the loop below reads values only by these
        ' aliases. Renaming an alias means changing the matching Item name as well.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"

        ' The 24 amount columns come in eight groups of three, J3091 to J3163. The loop maps them
        ' in this order onto fields 77 to 100, so J3091 lands in 77 and J3163 in 100.
        strSQL += ", tb1.J3091 As tb1_J3091"
        strSQL += ", tb1.J3092 As tb1_J3092"
        strSQL += ", tb1.J3093 As tb1_J3093"

        strSQL += ", tb1.J3101 As tb1_J3101"
        strSQL += ", tb1.J3102 As tb1_J3102"
        strSQL += ", tb1.J3103 As tb1_J3103"

        strSQL += ", tb1.J3111 As tb1_J3111"
        strSQL += ", tb1.J3112 As tb1_J3112"
        strSQL += ", tb1.J3113 As tb1_J3113"

        strSQL += ", tb1.J3121 As tb1_J3121"
        strSQL += ", tb1.J3122 As tb1_J3122"
        strSQL += ", tb1.J3123 As tb1_J3123"

        strSQL += ", tb1.J3131 As tb1_J3131"
        strSQL += ", tb1.J3132 As tb1_J3132"
        strSQL += ", tb1.J3133 As tb1_J3133"

        strSQL += ", tb1.J3141 As tb1_J3141"
        strSQL += ", tb1.J3142 As tb1_J3142"
        strSQL += ", tb1.J3143 As tb1_J3143"

        strSQL += ", tb1.J3151 As tb1_J3151"
        strSQL += ", tb1.J3152 As tb1_J3152"
        strSQL += ", tb1.J3153 As tb1_J3153"

        strSQL += ", tb1.J3161 As tb1_J3161"
        strSQL += ", tb1.J3162 As tb1_J3162"
        strSQL += ", tb1.J3163 As tb1_J3163"


        strSQL += " from JISKT222 As tb1 "


        ' An empty insurer code selects every insurer of the prefecture; otherwise the second
        ' filter also limits the query to that one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with any single quotes doubled, and BETWEEN includes both
            ' ends. The prefecture code keeps only its digits and is inserted unquoted, so "13"
            ' and "1-3" both give TCD=13. EXISTS keeps only insurers found in 保険者マスタ, and the
            ' codes 901 to 914 are left out.
            strSQL += " where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'" _
                   + "   and   tb1.TCD=" + New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString.Where(Function(c) c >= "0"c AndAlso c <= "9"c).ToArray()) _
                   + " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD)" _
                   + "  and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" _
                   + " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911'" _
                   + " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as above, plus HCD equal to the digits of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, inserted
            ' unquoted in the same way as the prefecture.
            strSQL += " where  tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "'" _
                   + "   and   tb1.TCD=" + New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString.Where(Function(c) c >= "0"c AndAlso c <= "9"c).ToArray()) _
                   + "   and   tb1.HCD=" + New String(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString.Where(Function(c) c >= "0"c AndAlso c <= "9"c).ToArray()) _
                   + " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD)" _
                   + "  and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" _
                   + " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911'" _
                   + " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If


        DJOK2237 = False

        Try
            ' The reader comes from dbj and is disposed in the Finally block whether or not the
            ' loop fails.
            dbReader = dbj.ExecuteSql2(strSQL)

            If dbReader.HasRows() = True Then
                Do While dbReader.Read

                    Dim Nendo As Date = CType(dbReader.Item("tb1_NENDO"), Date)
                    ' OUTCNT is raised before the row is written, so each new row goes to the next
                    ' index. If OUTCNT is -1 before the first call, the first row lands at index
                    ' 0, where DJOK2238 starts reading.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only change the last dimension, so the row index comes
                    ' last and the field dimension stays 0 to 200. Earlier rows keep their values
                    ' while the array grows by one row per result.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO, so a year ending in 24 gives "24". It becomes the
                    ' first 2 characters of the line and the last part of the sort key.
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader.Item("tb1_NENDO")).ToString("yy")
                    ' Val reads only the leading number, and "00" pads it to at least two digits,
                    ' so 1 gives "01". The insurer code below is padded to three digits, so 1
                    ' gives "001".
                    JISYFDW(1, OUTCNT) = Val(dbReader.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dbReader.Item("tb1_HCD")).ToString("000")

                    ' The form number is fixed at "07". DJOK2238 picks the amount block by this
                    ' field, and it is also the third part of the sort key.
                    JISYFDW(3, OUTCNT) = "07"

                    ' Six digits for the year, month and day of the run, taken from the server
                    ' clock, so the same data written on another day gives a different line.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Refer2 looks up DIV in 保険者マスタ for this row's HCD and TCD. Val turns a
                    ' non-numeric string into 0, and the "0" format adds no padding, so a
                    ' single-digit DIV takes one character.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader.Item("tb1_HCD") & " and TCD=" & dbReader.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 holds 84 spaces, but DJOK2238 appends its own 84 spaces and does not
                    ' read this field.
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")

                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value in 12 zero-padded
                    ' digits. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". The format has no decimal places, so any fraction is
                    ' rounded off. A magnitude over 999,999,999,999 prints more digits and widens
                    ' the line.
                    If dbReader.Item("tb1_J3091") >= 0 Then
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3091"))).ToString("000000000000")
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3091"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3092") >= 0 Then
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3092"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3092"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3093") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3093"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3093"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3101") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3101"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3101"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3102") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3102"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3102"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3103") >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3103"))).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3103"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3111") >= 0 Then
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3111"))).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3111"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3112") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3112"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3112"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3113") >= 0 Then
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3113"))).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3113"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3121") >= 0 Then
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3121"))).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3121"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3122") >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3122"))).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3122"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3123") >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3123"))).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3123"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3131") >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3131"))).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3131"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3132") >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3132"))).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3132"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3133") >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3133"))).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3133"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3141") >= 0 Then
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3141"))).ToString("000000000000")
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3141"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3142") >= 0 Then
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3142"))).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3142"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3143") >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3143"))).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3143"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3151") >= 0 Then
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3151"))).ToString("000000000000")
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3151"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3152") >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3152"))).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3152"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3153") >= 0 Then
                        JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3153"))).ToString("000000000000")
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3153"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3161") >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3161"))).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3161"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3162") >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3162"))).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3162"))).ToString("000000000000")
                    End If

                    If dbReader.Item("tb1_J3163") >= 0 Then
                        JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3163"))).ToString("000000000000")
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J3163"))).ToString("000000000000")
                    End If

                Loop
            End If

        Catch ex As Exception
            ' Keeps the original error as the inner exception. Rows added before the failure,
            ' including a partly filled last row, stay in JISYFDW and are counted in OUTCNT.
            Throw New Exception("DJOK2237 " & ex.Message, ex)
        Finally
            If Not dbReader Is Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, including the case where the query returned no
        ' rows.
        DJOK2237 = True
    End Function


    ''' <summary>
    ''' DJOK2238 turns rows 0 to OUTCNT of JISYFDW into fixed-width records, sorts them by
    ''' prefecture, insurer, form number and year, and writes them to gPATH.
    ''' </summary>
    Public Function DJOK2238(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' keys0 is built by appending to its existing entries, and ReDim Preserve keeps old
        ' values. Without this reset, a key left from an earlier call would prefix the new one and
        ' change the sort order.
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

        DJOK2238 = False

        Dim writer As StreamWriter = Nothing
        Try


            ' Code page 932 is Shift_JIS. The line content here is digits, signs and spaces, one
            ' byte each, so character counts equal byte counts.
            Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
            ' False overwrites any existing file at gPATH instead of appending to it.
            writer = New StreamWriter(gPATH, False, enc)


            Dim i As Integer


            ' Rows 0 to OUTCNT inclusive are processed. With OUTCNT at -1, this loop and the two
            ' below do not run, and the file stays empty.
            For i = 0 To OUTCNT
                ' Each block joins fields 77 to 100: 24 amounts of 13 characters, 312 characters
                ' in all. vHEAD01 to vHEAD07 are built from the same fields and differ only in
                ' which form number selects them.
                Dim vHEAD01 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) _
                                            & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) _
                                            & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                                            & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)

                Dim vHEAD02 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) _
                                            & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) _
                                            & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                                            & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)

                Dim vHEAD03 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) _
                                            & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) _
                                            & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                                            & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)


                Dim vHEAD04 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) _
                                            & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) _
                                            & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                                            & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)


                Dim vHEAD05 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) _
                                            & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) _
                                            & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                                            & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)


                Dim vHEAD06 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) _
                                            & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) _
                                            & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                                            & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)


                Dim vHEAD07 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) _
                                            & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) _
                                            & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) _
                                            & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)

                ' Each block is padded with spaces to 924 characters, which is 612 spaces for a
                ' 312-character block. A longer block is kept whole, not cut.
                If vHEAD01.Length() < 924 Then
                    vHEAD01 &= StrDup(924 - vHEAD01.Length(), " ")
                End If
                If vHEAD02.Length() < 924 Then
                    vHEAD02 &= StrDup(924 - vHEAD02.Length(), " ")
                End If
                If vHEAD03.Length() < 924 Then
                    vHEAD03 &= StrDup(924 - vHEAD03.Length(), " ")
                End If
                If vHEAD04.Length() < 924 Then
                    vHEAD04 &= StrDup(924 - vHEAD04.Length(), " ")
                End If
                If vHEAD05.Length() < 924 Then
                    vHEAD05 &= StrDup(924 - vHEAD05.Length(), " ")
                End If
                If vHEAD06.Length() < 924 Then
                    vHEAD06 &= StrDup(924 - vHEAD06.Length(), " ")
                End If
                If vHEAD07.Length() < 924 Then
                    vHEAD07 &= StrDup(924 - vHEAD07.Length(), " ")
                End If


                ' strSQL holds the output line here, not SQL. The head is year 2, prefecture 2,
                ' insurer 3, form 2, run date 6 and DIV 1 character, 16 in all when each code fits
                ' its format. With 84 spaces added, the head is 100 characters, and with the
                ' 924-character block the line is 1024 characters before CRLF.
                strSQL = ""
                strSQL += JISYFDW(0, i)
                strSQL += JISYFDW(1, i)
                strSQL += JISYFDW(2, i)
                strSQL += JISYFDW(3, i)
                strSQL += JISYFDW(4, i)
                strSQL += JISYFDW(5, i)
                strSQL += StrDup(84, " ")

                ' The form number in field 3 picks the block. Any other value appends nothing, so
                ' the line is the 100-character head alone.
                If JISYFDW(3, i) = "01" Then
                    strSQL += vHEAD01
                ElseIf JISYFDW(3, i) = "02" Then
                    strSQL += vHEAD02
                ElseIf JISYFDW(3, i) = "03" Then
                    strSQL += vHEAD03
                ElseIf JISYFDW(3, i) = "04" Then
                    strSQL += vHEAD04
                ElseIf JISYFDW(3, i) = "05" Then
                    strSQL += vHEAD05
                ElseIf JISYFDW(3, i) = "06" Then
                    strSQL += vHEAD06
                ElseIf JISYFDW(3, i) = "07" Then
                    strSQL += vHEAD07
                Else
                    strSQL += ""
                End If

                ' Each line carries its own CRLF, so the write loop adds no separator, and the
                ' sorted order becomes the line order in the file.
                strSQL += vbCrLf

                ' Growing to index i keeps earlier entries and makes index i valid. keys0(i) stays
                ' Nothing until the next loop appends to it, and VB treats Nothing as an empty
                ' string in concatenation.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' keys5 is never filled. Its Nothing entries join as empty strings, so the key is
                ' prefecture, insurer, form number and year.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = JISYFDW(2, i)
                keys3(i) = JISYFDW(3, i)
                keys4(i) = JISYFDW(0, i)

                ' ary(i) and keys1(i) to keys5(i) share index i, which is what lets the sort below
                ' move each line together with its key.
                ary(i) = strSQL

            Next

            ' Keys are joined in a separate pass once every part is set. String order matches
            ' numeric order only while each code fits its format width; for example, prefecture
            ' 100 prints "100" and shifts every later part by one character.
            For i = 0 To OUTCNT
                ' The key is built from fixed-width zero-padded parts, so string order matches
                ' numeric order. For example, prefecture "13", insurer "001", form "07" and year
                ' "24" give "130010724".
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' ary is reordered alongside keys0. Array.Sort is not stable, so the year is part of
            ' the key to keep the same insurer's records in year order.
            Array.Sort(keys0, ary)

            ' After the sort, index i follows the key order and no longer matches JISYFDW row i.
            ' Empty entries are skipped.
            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    writer.Write(ary(i))
                End If
            Next

            ' Close flushes the buffered text. The Dispose in Finally also covers the path where
            ' writing fails before reaching this line.
            writer.Close()

        Catch ex As Exception
            ' The Finally block below still runs after this rethrow, so the writer is released and
            ' JISCNT can still be updated on a failed run.
            Throw New Exception("DJOK2238 " & ex.Message, ex)
        Finally
            ' Disposing first releases the file handle that the delete below needs closed.
            If writer IsNot Nothing Then writer.Dispose()
            ' When OUTCNT is -1, no lines were written, so the empty file is removed. Otherwise
            ' the else branch runs, even after a failure.
            If OUTCNT = -1 And (File.Exists(gPATH)) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT adds the row count, OUTCNT + 1, across calls.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If Not dbReader Is Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' True is returned only when no exception escaped, including a run with no rows where the
        ' file was deleted.
        DJOK2238 = True
    End Function
End Class
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
#Enable Warning BC42105 ' 関数はすべてのコード パスで値を返すとは限りません
