' Runs a fixed set of consistency checks over monthly GETUA0 rows and records each outcome in the
' shared GETUERRW grid. GA0CHK5 builds one SQL query for the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the month
' in gﾈﾝｹﾞﾂ, then turns each returned row into one new GETUERRW column at the incremented OUTCNT.
' Within a column, rows 0 to 5 hold identifying data and rows 6 to 24 hold check codes. For the
' check whose code is at row k, the two compared values are at rows k+84 and k+168, and the ○ or ×
' result is at row k+252.
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography

Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 is written into the WHERE clause as a literal. 0 limits the query to the HCD in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose 保険者マスタ row has SEL=1. Any other value makes both
    ''' branches false, so no rows are read and the method still returns True.
    ''' </summary>
    Public Function GA0CHK5(ByVal g選択 As Integer) As Boolean
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String

        SQL = ""
        ' Every column gets a tb1_ or tb2_ alias, and the loop reads fields only through these
        ' aliases, so renaming a column here also means changing each matching reader(...) lookup.
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TUKI As tb1_TUKI"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.G0A058 As tb1_G0A058"
        SQL = SQL & ", tb1.G0A056 As tb1_G0A056"
        SQL = SQL & ", tb1.G0A057 As tb1_G0A057"
        SQL = SQL & ", tb1.G0A126 As tb1_G0A126"
        SQL = SQL & ", tb1.G0A120 As tb1_G0A120"
        SQL = SQL & ", tb1.G0A123 As tb1_G0A123"
        SQL = SQL & ", tb1.G0A020 As tb1_G0A020"
        SQL = SQL & ", tb1.G0A016 As tb1_G0A016"
        SQL = SQL & ", tb1.G0A121 As tb1_G0A121"
        SQL = SQL & ", tb1.G0A122 As tb1_G0A122"
        SQL = SQL & ", tb1.G0A036 As tb1_G0A036"
        SQL = SQL & ", tb1.G0A127 As tb1_G0A127"
        SQL = SQL & ", tb1.G0A128 As tb1_G0A128"
        SQL = SQL & ", tb1.G0A042 As tb1_G0A042"
        SQL = SQL & ", tb1.G0A037 As tb1_G0A037"
        SQL = SQL & ", tb1.G0A038 As tb1_G0A038"
        SQL = SQL & ", tb1.G0A039 As tb1_G0A039"
        SQL = SQL & ", tb1.G0A040 As tb1_G0A040"
        SQL = SQL & ", tb1.G0A041 As tb1_G0A041"
        SQL = SQL & ", tb1.G0A171 As tb1_G0A171"
        SQL = SQL & ", tb1.G0A048 As tb1_G0A048"
        SQL = SQL & ", tb1.G0A043 As tb1_G0A043"
        SQL = SQL & ", tb1.G0A044 As tb1_G0A044"
        SQL = SQL & ", tb1.G0A045 As tb1_G0A045"
        SQL = SQL & ", tb1.G0A046 As tb1_G0A046"
        SQL = SQL & ", tb1.G0A047 As tb1_G0A047"
        SQL = SQL & ", tb1.G0A153 As tb1_G0A153"
        SQL = SQL & ", tb1.G0A151 As tb1_G0A151"
        SQL = SQL & ", tb1.G0A152 As tb1_G0A152"
        ' These two GETUE0 columns are the targets that the EGAC028 and EGAC029 checks compare
        ' against.
        SQL = SQL & ", tb2.G0E020 As tb2_G0E020"
        SQL = SQL & ", tb2.G0E165 As tb2_G0E165"
        SQL = SQL & " FROM GETUA0 As tb1 "
        ' LEFT JOIN keeps GETUA0 rows that have no matching GETUE0 row. For those rows both tb2
        ' fields come back as DBNull, which the loop turns into "0".
        SQL = SQL & " LEFT JOIN GETUE0 As tb2"
        SQL = SQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' The fixed TUKI range and the equality on gﾈﾝｹﾞﾂ must both hold, so a month outside that
        ' range returns no rows. All filter values are concatenated straight into the SQL text
        ' rather than passed as parameters.
        SQL = SQL & " where tb1.TUKI between '2008/04/01' AND '2018/03/01' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
            & " OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' The result is False only until the Try block completes; a failure surfaces as an
        ' exception, not as a False return.
        GA0CHK5 = False
        Try
            reader = dbj.ExecuteSql2(SQL)
            If reader.HasRows Then
                Do Until reader.Read() = False
                    Dim sNENDO As Date
                    Dim s保険者名 As Integer
                    sNENDO = reader("tb1_NENDO")

                    Dim 請求年月額 As Decimal
                    Dim 支払基金対象額 As Decimal
                    Dim DIM_G0E As String()
                    ' Each slot starts as "0", so a missing GETUE0 row reads as zero once it
                    ' passes through Val.
                    ReDim DIM_G0E(2)
                    Dim p As Integer = 0
                    For p = 0 To 2
                        DIM_G0E(p) = "0"
                    Next
                    If reader.HasRows Then
                        If Not IsDBNull(reader("tb2_G0E020")) Then
                            DIM_G0E(0) = reader("tb2_G0E020")
                        End If
                        If Not IsDBNull(reader("tb2_G0E165")) Then
                            DIM_G0E(1) = reader("tb2_G0E165")
                        End If
                    End If
                    s保険者名 = Refer("運用環境", "SYSTEM", "")
                    請求年月額 = Val(DIM_G0E(0)) + 0
                    支払基金対象額 = Val(DIM_G0E(1)) + 0

                    ' OUTCNT and GETUERRW are not reset here, so each call appends after any
                    ' columns already present. ReDim Preserve can only grow the last dimension,
                    ' which is why the 401 rows stay fixed and OUTCNT indexes columns.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Dates are stored as yyyy/MM/dd text. A null TUKI becomes an empty string.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If IsDBNull(reader("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(reader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    GETUERRW(2, OUTCNT) = reader("tb1_TCD")
                    GETUERRW(3, OUTCNT) = reader("tb1_HCD")
                    ' Rows 4 and 5 are the same fixed values in every column this method writes.
                    GETUERRW(4, OUTCNT) = 11
                    GETUERRW(5, OUTCNT) = "事業月報Ａ表"

                    ' Example: G0A058=500, G0A056=300 and G0A057=200 give a left value of "500", a
                    ' right value of "500" and the mark ○. The values are formatted with "#,0", so
                    ' 1234567 shows as 1,234,567.
                    GETUERRW(6, OUTCNT) = "EGAC013"
                    GETUERRW(90, OUTCNT) = Val(reader("tb1_G0A058")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(reader("tb1_G0A056") + reader("tb1_G0A057")).ToString("#,0")
                    ' The mark compares the raw reader values, not the formatted strings written
                    ' to the rows above.
                    GETUERRW(258, OUTCNT) = If(reader("tb1_G0A058") = reader("tb1_G0A056") + reader("tb1_G0A057"), "○", "×")

                    GETUERRW(7, OUTCNT) = "EGAC025"
                    GETUERRW(91, OUTCNT) = Val(reader("tb1_G0A126")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(reader("tb1_G0A120") - reader("tb1_G0A123")).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(reader("tb1_G0A126") = reader("tb1_G0A120") - reader("tb1_G0A123"), "○", "×")

                    ' When HCD is 999 the code slot is left blank, but the compared values and the
                    ' mark are still filled in.
                    GETUERRW(8, OUTCNT) = If(reader("tb1_HCD") <> 999, "EGAC028", "")
                    GETUERRW(92, OUTCNT) = Val(reader("tb1_G0A020")).ToString("#,0")
                    ' 請求年月額 is tb2_G0E020 passed through Val. With no joined GETUE0 row it is 0,
                    ' so G0A020=1200 would show "0" here and the mark ×.
                    GETUERRW(176, OUTCNT) = Val(請求年月額).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(reader("tb1_G0A020") = 請求年月額, "○", "×")

                    GETUERRW(9, OUTCNT) = If(reader("tb1_HCD") <> 999, "EGAC029", "")
                    GETUERRW(93, OUTCNT) = Val(reader("tb1_G0A123")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(支払基金対象額).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(reader("tb1_G0A123") = 支払基金対象額, "○", "×")

                    GETUERRW(10, OUTCNT) = "EGAC032"
                    GETUERRW(94, OUTCNT) = Val(reader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(reader("tb1_G0A120")).ToString("#,0")
                    ' EGAC032 to EGAC034 each require G0A016 to be at least one of G0A120, G0A121
                    ' and G0A122. A tie counts as ○.
                    GETUERRW(262, OUTCNT) = If(reader("tb1_G0A016") >= reader("tb1_G0A120"), "○", "×")

                    GETUERRW(11, OUTCNT) = "EGAC033"
                    GETUERRW(95, OUTCNT) = Val(reader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(reader("tb1_G0A121")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(reader("tb1_G0A016") >= reader("tb1_G0A121"), "○", "×")

                    GETUERRW(12, OUTCNT) = "EGAC034"
                    GETUERRW(96, OUTCNT) = Val(reader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(reader("tb1_G0A122")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(reader("tb1_G0A016") >= reader("tb1_G0A122"), "○", "×")

                    ' HCD values from 300 to 888 inclusive leave the code blank. For example, HCD
                    ' 500 gives blank and HCD 999 gives EGAC035.
                    GETUERRW(13, OUTCNT) = If(reader("tb1_HCD") >= 300 And reader("tb1_HCD") <= 888, "", "EGAC035") '*300～888
                    GETUERRW(97, OUTCNT) = Val(reader("tb1_G0A020")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(reader("tb1_G0A123")).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(reader("tb1_G0A020") >= reader("tb1_G0A123"), "○", "×")

                    GETUERRW(14, OUTCNT) = "EGAC038"
                    ' EGAC038 to EGAC040 use G0A036 as an upper bound for G0A126, G0A127 and
                    ' G0A128 in turn.
                    GETUERRW(98, OUTCNT) = Val(reader("tb1_G0A036")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(reader("tb1_G0A126")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(reader("tb1_G0A036") >= reader("tb1_G0A126"), "○", "×")

                    GETUERRW(15, OUTCNT) = "EGAC039"
                    GETUERRW(99, OUTCNT) = Val(reader("tb1_G0A036")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(reader("tb1_G0A127")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(reader("tb1_G0A036") >= reader("tb1_G0A127"), "○", "×")

                    GETUERRW(16, OUTCNT) = "EGAC040"
                    GETUERRW(100, OUTCNT) = Val(reader("tb1_G0A036")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(reader("tb1_G0A128")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(reader("tb1_G0A036") >= reader("tb1_G0A128"), "○", "×")

                    GETUERRW(17, OUTCNT) = "EGAC041"
                    GETUERRW(101, OUTCNT) = Val(reader("tb1_G0A036")).ToString("#,0")
                    ' Example: G0A016=1000 and G0A020=400 give a right value of 600, so the mark
                    ' is ○ only when G0A036 is exactly 600.
                    GETUERRW(185, OUTCNT) = Val(reader("tb1_G0A016") - reader("tb1_G0A020")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(reader("tb1_G0A036") = reader("tb1_G0A016") - reader("tb1_G0A020"), "○", "×")

                    GETUERRW(18, OUTCNT) = "EGAC042"
                    GETUERRW(102, OUTCNT) = Val(reader("tb1_G0A042")).ToString("#,0")
                    ' EGAC042 requires G0A042 to equal the sum of six fields. EGAC043 below checks
                    ' G0A048 against its own six in the same way.
                    GETUERRW(186, OUTCNT) = Val(reader("tb1_G0A037") + reader("tb1_G0A038") + reader("tb1_G0A039") + reader("tb1_G0A040") + reader("tb1_G0A041") + reader("tb1_G0A171")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(reader("tb1_G0A042") = reader("tb1_G0A037") + reader("tb1_G0A038") + reader("tb1_G0A039") + reader("tb1_G0A040") + reader("tb1_G0A041") + reader("tb1_G0A171"), "○", "×")

                    GETUERRW(19, OUTCNT) = "EGAC043"
                    GETUERRW(103, OUTCNT) = Val(reader("tb1_G0A048")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(reader("tb1_G0A043") + reader("tb1_G0A044") + reader("tb1_G0A045") + reader("tb1_G0A046") + reader("tb1_G0A047") + reader("tb1_G0A153")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(reader("tb1_G0A048") = reader("tb1_G0A043") + reader("tb1_G0A044") + reader("tb1_G0A045") + reader("tb1_G0A046") + reader("tb1_G0A047") + reader("tb1_G0A153"), "○", "×")

                    GETUERRW(20, OUTCNT) = "EGAC044"
                    ' EGAC044 to EGAC046 are plain equality checks between pairs of fields.
                    GETUERRW(104, OUTCNT) = Val(reader("tb1_G0A127")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(reader("tb1_G0A121")).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(reader("tb1_G0A127") = reader("tb1_G0A121"), "○", "×")

                    GETUERRW(21, OUTCNT) = "EGAC045"
                    GETUERRW(105, OUTCNT) = Val(reader("tb1_G0A128")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(reader("tb1_G0A122")).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(reader("tb1_G0A128") = reader("tb1_G0A122"), "○", "×")

                    GETUERRW(22, OUTCNT) = "EGAC046"
                    GETUERRW(106, OUTCNT) = Val(reader("tb1_G0A151")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(reader("tb1_G0A152")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(reader("tb1_G0A151") = reader("tb1_G0A152"), "○", "×")

                    GETUERRW(23, OUTCNT) = "EGAC047"
                    ' EGAC047 and EGAC048 are upper-bound checks. G0A016 must be at least G0A151,
                    ' and G0A036 must be at least G0A152.
                    GETUERRW(107, OUTCNT) = Val(reader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(reader("tb1_G0A151")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(reader("tb1_G0A016") >= reader("tb1_G0A151"), "○", "×")

                    GETUERRW(24, OUTCNT) = "EGAC048"
                    GETUERRW(108, OUTCNT) = Val(reader("tb1_G0A036")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(reader("tb1_G0A152")).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(reader("tb1_G0A036") >= reader("tb1_G0A152"), "○", "×")

                Loop
            End If
            ' The reader is cleared after disposal so that the Finally block does not dispose it a
            ' second time. Finally still releases it when an exception skips these lines.
            reader.Dispose()
            reader = Nothing

        Catch ex As Exception
            ' The exception is wrapped with the method name in front of the message, and the
            ' original is kept as InnerException.
            Throw New Exception("GA0CHK5 " & ex.Message, ex)
        Finally
            If Not reader Is Nothing Then
                reader.Dispose()
                reader = Nothing
            End If
        End Try
        ' This is reached only after every row has been written.
        GA0CHK5 = True

    End Function

End Class
