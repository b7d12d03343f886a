' Builds fixed-width output records for one prefecture, and optionally one insurer, over a range
' of years, and appends them to the shared JISYFDW array. DJOY07033F02 reads the DIV 8 rows of
' JISY08F31C that pass the insurer-master and report-master checks. For each of those rows it
' fetches the DIV 9 row of the same table and the JISYFDW32C-side row of JISY08F32C that share its
' year, prefecture and insurer. It then formats the three sets of values into one JISYFDW column
' at index OUTCNT. SqlNumber4 checks the numeric filter values before they go into the first
' query. OUTCNT and JISYFDW are class state that this method never resets, so records from
' repeated calls pile up one after another.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Globalization
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it finishes; any failure is raised as a wrapped exception instead, so
    ''' callers never see False. The year bounds are compared as text in the BETWEEN clause, and the
    ''' prefecture and insurer numbers are compared as numbers after SqlNumber4 checks them.
    ''' </summary>
    Public Function DJOY07033F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim j100 As OdbcDataReader = Nothing
        Dim j200 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim sql2 As String = ""

        '①JISY08F31を読込む
        sql = ""
        ' The tb1_ aliases are the names the loop reads back from j100, so renaming a column here
        ' means changing every j100(...) lookup below.
        sql &= "Select "
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.J0001 As tb1_J0001"
        sql &= ", tb1.J0011 As tb1_J0011"
        sql &= ", tb1.J0012 As tb1_J0012"
        sql &= ", tb1.J0013 As tb1_J0013"
        sql &= ", tb1.J0014 As tb1_J0014"
        sql &= ", tb1.J0015 As tb1_J0015"
        sql &= ", tb1.J0016 As tb1_J0016"
        sql &= ", tb1.J0017 As tb1_J0017"
        sql &= ", tb1.J0018 As tb1_J0018"
        sql &= ", tb1.J0019 As tb1_J0019"
        sql &= ", tb1.NENDO  As tb1_NENDO "
        sql &= ", tb1.TCD  As tb1_TCD "
        sql &= ", tb1.HCD  As tb1_HCD "
        sql &= " from JISY08F31C As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. The filter keeps only
        ' insurers that exist in 保険者マスタ for the same prefecture and whose 報告マスタ row has J_FPD = 1,
        ' and it drops the fourteen codes 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sql = sql & " where " & " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " _
            & "  and " & "  tb1.TCD=" & SqlNumber4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
            & "  and " & "  tb1.DIV=8" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1" _
            & " and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as the empty case, plus the insurer number, which is compared as a
            ' number, so "7" and "007" match the same HCD.
            sql = sql & " where " & " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " _
            & "  and " & "  tb1.TCD=" & SqlNumber4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " _
            & "  and " & "  tb1.HCD=" & SqlNumber4(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " " _
            & "  and " & "  tb1.DIV=8" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and " _
            & "  HCD=tb1.HCD)=1" _
            & " and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Overwritten by the Return True at the end; the exception path never returns it.
        DJOY07033F02 = False

        Try

            Dim 年度 As Date

            j100 = dbj.ExecuteSql2(sql)

            ' With no matching rows, nothing is appended and OUTCNT stays unchanged.
            If j100.HasRows Then

                ' Each DIV 8 row yields exactly one output column, whether or not its DIV 9 or
                ' JISY08F32C companion rows exist.
                Do While j100.Read()

                    年度 = j100("tb1_NENDO")


                    '②JISY08F31から抽出
                    '***********************************************************
                    sql2 = ""
                    sql2 &= "SELECT "
                    sql2 &= "t1.J0001 As t1_J0001" _
                  & ",t1.J0011 As t1_J0011" _
                  & ",t1.J0012 As t1_J0012" _
                  & ",t1.J0013 As t1_J0013" _
                  & ",t1.J0014 As t1_J0014" _
                  & ",t1.J0015 As t1_J0015" _
                  & ",t1.J0016 As t1_J0016" _
                  & ",t1.J0017 As t1_J0017" _
                  & ",t1.J0018 As t1_J0018" _
                  & ",t1.J0019 As t1_J0019"
                    sql2 &= " FROM JISY08F31C As t1"
                    ' The year is rewritten as yyyy/MM/dd so that the lookup hits the same NENDO
                    ' as the outer row. TCD and HCD are spliced in as the raw values read from
                    ' j100.
                    sql2 &= " WHERE " _
                    & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND " _
                    & "t1.TCD=" & j100("tb1_TCD") _
                    & " AND " _
                    & "t1.HCD=" & j100("tb1_HCD")
                    ' The expression 1+8 evaluates to 9 in SQL, so this selects the DIV 9 row that
                    ' pairs with the DIV 8 row.
                    sql2 &= " AND t1.DIV=1+8"

                    ' The reader from the previous query or iteration is closed before a new one
                    ' is opened, so only one j200 is ever live.
                    If j200 IsNot Nothing Then j200.Dispose()
                    j200 = dbj.ExecuteSql2(sql2)

                    ' Eleven slots, of which 0 to 9 are used. They keep their start values ("0" for
                    ' the amounts) when there is no DIV 9 row or a column is NULL.
                    Dim jtemp(10) As String
                    ' The loop fills slots 1 to 6, 8 and 9. Slot 0 holds the J0001 text and is set
                    ' only from a fetched row.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        jtemp(k) = "0"
                    Next

                    ' Only the first matching row is used; any further DIV 9 rows with the same
                    ' keys are ignored.
                    If j200.HasRows AndAlso j200.Read() Then

                        If Not IsDBNull(j200("t1_J0001")) Then
                            jtemp(0) = j200("t1_J0001")
                        End If
                        If Not IsDBNull(j200("t1_J0011")) Then
                            jtemp(1) = j200("t1_J0011")
                        End If
                        If Not IsDBNull(j200("t1_J0012")) Then
                            jtemp(2) = j200("t1_J0012")
                        End If
                        If Not IsDBNull(j200("t1_J0013")) Then
                            jtemp(3) = j200("t1_J0013")
                        End If
                        If Not IsDBNull(j200("t1_J0014")) Then
                            jtemp(4) = j200("t1_J0014")
                        End If
                        If Not IsDBNull(j200("t1_J0015")) Then
                            jtemp(5) = j200("t1_J0015")
                        End If
                        If Not IsDBNull(j200("t1_J0016")) Then
                            jtemp(6) = j200("t1_J0016")
                        End If
                        If Not IsDBNull(j200("t1_J0017")) Then
                            jtemp(7) = j200("t1_J0017")
                        End If
                        If Not IsDBNull(j200("t1_J0018")) Then
                            jtemp(8) = j200("t1_J0018")
                        End If
                        If Not IsDBNull(j200("t1_J0019")) Then
                            jtemp(9) = j200("t1_J0019")
                        End If

                    End If
                    '(制度区分=1,予算執行区分=8)
                    '***********************************************************

                    '②JISY08F32から抽出
                    '***********************************************************

                    sql2 = ""
                    sql2 &= "SELECT "
                    sql2 &= "t1.J1501 As t1_J1501" _
                  & ",t1.J1502 As t1_J1502" _
                  & ",t1.J1503 As t1_J1503" _
                  & ",t1.J1504 As t1_J1504" _
                  & ",t1.J1505 As t1_J1505" _
                  & ",t1.J1506 As t1_J1506" _
                  & ",t1.J1508 As t1_J1508" _
                  & ",t1.J1509 As t1_J1509"
                    sql2 &= " FROM JISY08F32C As t1"
                    ' There is no DIV condition here; the year, prefecture and insurer alone pick
                    ' the JISY08F32C row, and again only the first row is read.
                    sql2 &= " WHERE " _
                    & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND " _
                    & "t1.TCD=" & j100("tb1_TCD") _
                    & " AND " _
                    & "t1.HCD=" & j100("tb1_HCD")

                    If j200 IsNot Nothing Then j200.Dispose()
                    j200 = dbj.ExecuteSql2(sql2)

                    ' Slots 0 to 7 map in order to J1501 through J1506, then J1508 and J1509. With
                    ' no row or a NULL column, the value stays "0" and is written as zero.
                    Dim jkoro(8) As String
                    For k As Integer = 0 To 7
                        jkoro(k) = "0"
                    Next

                    If j200.HasRows AndAlso j200.Read() Then

                        If Not IsDBNull(j200("t1_J1501")) Then
                            jkoro(0) = j200("t1_J1501")
                        End If
                        If Not IsDBNull(j200("t1_J1502")) Then
                            jkoro(1) = j200("t1_J1502")
                        End If
                        If Not IsDBNull(j200("t1_J1503")) Then
                            jkoro(2) = j200("t1_J1503")
                        End If
                        If Not IsDBNull(j200("t1_J1504")) Then
                            jkoro(3) = j200("t1_J1504")
                        End If
                        If Not IsDBNull(j200("t1_J1505")) Then
                            jkoro(4) = j200("t1_J1505")
                        End If
                        If Not IsDBNull(j200("t1_J1506")) Then
                            jkoro(5) = j200("t1_J1506")
                        End If
                        If Not IsDBNull(j200("t1_J1508")) Then
                            jkoro(6) = j200("t1_J1508")
                        End If
                        If Not IsDBNull(j200("t1_J1509")) Then
                            jkoro(7) = j200("t1_J1509")
                        End If

                    End If

                    Dim tJ0001 As String = jtemp(0)
                    Dim tJ0011 As String = jtemp(1)
                    Dim tJ0012 As String = jtemp(2)
                    Dim tJ0013 As String = jtemp(3)
                    Dim tJ0014 As String = jtemp(4)
                    Dim tJ0015 As String = jtemp(5)
                    Dim tJ0016 As String = jtemp(6)
                    Dim tJ0017 As String = jtemp(7)
                    Dim tJ0018 As String = jtemp(8)
                    Dim tJ0019 As String = jtemp(9)


                    Dim tJ1501 As String
                    Dim tJ1502 As String
                    Dim tJ1503 As String
                    Dim tJ1504 As String
                    Dim tJ1505 As String
                    Dim tJ1506 As String
                    Dim tJ1508 As String
                    Dim tJ1509 As String

                    tJ1501 = jkoro(0)
                    tJ1502 = jkoro(1)
                    tJ1503 = jkoro(2)
                    tJ1504 = jkoro(3)
                    tJ1505 = jkoro(4)
                    tJ1506 = jkoro(5)
                    tJ1508 = jkoro(6)
                    tJ1509 = jkoro(7)

                    'ﾌｧｲﾙ作成****
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, so each record is a column of 201
                    ' entries (0 to 200) and OUTCNT is its column number. Incrementing before the
                    ' ReDim means a count that starts at 0 puts the first record in column 1.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of the source row: a NENDO of 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(j100("tb1_NENDO")).ToString("yy") '年度
                    JISYFDW(1, OUTCNT) = Val(j100("tb1_TCD")).ToString("00") '都道府県
                    JISYFDW(2, OUTCNT) = Val(j100("tb1_HCD")).ToString("000") '保険者
                    JISYFDW(3, OUTCNT) = "02" 'ﾃﾞｰﾀ区分
                    ' The creation date is the day the method runs, so identical input on
                    ' different days gives different output.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd") '作成日
                    ' The insurer's DIV from 保険者マスタ, read through Refer2, passed through Val and
                    ' rounded to a whole number with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & j100("tb1_HCD") & " and TCD=" & j100("tb1_TCD"))).ToString("0")
                    ' Index 6 is a fixed block of 84 spaces. This method writes only indexes 0–6,
                    ' 47, 48 and 77–102 of each column.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Right-pads the J0001 text with spaces until LenB reaches 10. A value of LenB
                    ' 6 gets four spaces; a value of 10 or more is kept as it is.
                    JISYFDW(47, OUTCNT) = If(LenB(j100("tb1_J0001")) < 10, j100("tb1_J0001") & New String(" "c, 10 - LenB(j100("tb1_J0001"))), j100("tb1_J0001"))
                    ' Each amount becomes a sign character followed by a 12-digit absolute value:
                    ' "0" for zero or positive, "-" for negative. So 1234 becomes "0000000001234"
                    ' and -56 becomes "-000000000056". Fractions are rounded away by the format,
                    ' and a value of 10^12 or more gives a longer field.
                    JISYFDW(77, OUTCNT) = If(j100("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(j100("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(j100("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(j100("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(j100("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(j100("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, so 0.12345 becomes
                    ' 12345 and is written as "0000000012345".
                    JISYFDW(83, OUTCNT) = If(j100("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(j100("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(j100("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(j100("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j100("tb1_J0019"))).ToString("000000000000"))

                    ' The DIV 9 counterpart of index 47, taken from the second query rather than
                    ' from j100.
                    JISYFDW(48, OUTCNT) = If(LenB(tJ0001) < 10, tJ0001 & New String(" "c, 10 - LenB(tJ0001)), tJ0001)
                    ' An entry not filled is still "0" here and is written as zero.
                    JISYFDW(86, OUTCNT) = If(tJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(tJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(tJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(tJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(tJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(tJ0016 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0016)).ToString("000000000000"))
                    ' The same ×100000 scaling is applied to the DIV 9 J0017 as to the DIV 8 one
                    ' at index 83, so that both fields share one unit.
                    JISYFDW(92, OUTCNT) = If(tJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(tJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(tJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(tJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ0019)).ToString("000000000000"))
                    ' Indexes 95 to 102 take the eight JISY08F32C amounts, in the same
                    ' 13-character signed layout as the fields above.
                    JISYFDW(95, OUTCNT) = If(tJ1501 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1501)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(tJ1502 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1502)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(tJ1503 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1503)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(tJ1504 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1504)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(tJ1505 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1505)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(tJ1506 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1506)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(tJ1508 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1508)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(tJ1509 >= 0, "0" & Math.Abs(Decimal.Parse(tJ1509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tJ1509)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception so that its stack trace survives.
            Throw New Exception("DJOY07033F02 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure. The inner reader is closed before the outer one, and
            ' either may still be Nothing if the failure came early.
            If j200 IsNot Nothing Then j200.Dispose()
            If j100 IsNot Nothing Then j100.Dispose()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Rejects any text that does not parse as a 64-bit integer, such as "12a", "" or "1.5", with
    ''' an ArgumentException before it can reach the SQL.
    ''' </summary>
    Private Shared Function SqlNumber4(ByVal value As String) As String
        Dim n As Long
        ' NumberStyles.Integer allows leading and trailing white space and a leading sign, so " -3
        ' " passes. The invariant culture keeps the check the same on every server locale.
        If Not Long.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("DJOY07033F02 " & value)
        End If
        ' The input is returned unchanged rather than as the parsed number, so any padding or sign
        ' that passed the check goes into the SQL as written.
        Return value
    End Function

End Class
