' Checks GETUF0 rows against fixed rules for the month in gﾈﾝｹﾞﾂ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
' Each record read adds one row to the shared GETUERRW grid and advances the shared OUTCNT
' counter. The caller must set those globals, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, before the call. Each row holds
' key columns, then for every check a code, a compared value, a limit or second value, and a mark.
' These sit in four bands 84 columns apart. A failure is rethrown wrapped with the method name.
' Otherwise the function returns True, whether or not any rows were found.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' g選択 picks the HCD filter. 0 keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. 1 keeps every HCD
    ''' whose 保険者マスタ row for the same TCD and HCD has SEL=1. Any other value makes both OR branches
    ''' false, so nothing is read or appended.
    ''' </summary>
    Public Function CHKGF21_3(ByVal g選択 As Integer) As Boolean

        Dim myReader As OdbcDataReader = Nothing
        Dim SQL As String = ""

        ' Every column gets a tb1_ alias, and the loop reads columns only by these names. A column
        ' added here must be read with the same alias.
        SQL = "SELECT "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TUKI As tb1_TUKI"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.G0F065 As tb1_G0F065"
        SQL &= ", tb1.G0F071 As tb1_G0F071"
        SQL &= ", tb1.G0F066 As tb1_G0F066"
        SQL &= ", tb1.G0F072 As tb1_G0F072"
        SQL &= ", tb1.G0F067 As tb1_G0F067"
        SQL &= ", tb1.G0F073 As tb1_G0F073"
        SQL &= ", tb1.G0F083 As tb1_G0F083"
        SQL &= ", tb1.G0F090 As tb1_G0F090"
        SQL &= ", tb1.G0F084 As tb1_G0F084"
        SQL &= ", tb1.G0F091 As tb1_G0F091"
        SQL &= ", tb1.G0F085 As tb1_G0F085"
        SQL &= ", tb1.G0F092 As tb1_G0F092"
        SQL &= ", tb1.G0F126 As tb1_G0F126"
        SQL &= ", tb1.G0F127 As tb1_G0F127"
        SQL &= ", tb1.G0F129 As tb1_G0F129"
        SQL &= ", tb1.G0F130 As tb1_G0F130"
        SQL &= ", tb1.G0F120 As tb1_G0F120"
        SQL &= ", tb1.G0F121 As tb1_G0F121"
        SQL &= ", tb1.G0F123 As tb1_G0F123"
        SQL &= ", tb1.G0F124 As tb1_G0F124"
        SQL &= ", tb1.G0F070 As tb1_G0F070"
        SQL &= ", tb1.G0F088 As tb1_G0F088"
        SQL &= ", tb1.G0F001 As tb1_G0F001"
        SQL &= ", tb1.G0F082 As tb1_G0F082"
        SQL &= ", tb1.G0F102 As tb1_G0F102"
        SQL &= ", tb1.G0F002 As tb1_G0F002"
        SQL &= ", tb1.G0F211 As tb1_G0F211"
        SQL &= ", tb1.G0F122 As tb1_G0F122"
        SQL &= ", tb1.G0F125 As tb1_G0F125"
        SQL &= ", tb1.G0F212 As tb1_G0F212"
        SQL &= ", tb1.G0F069 As tb1_G0F069"
        SQL &= ", tb1.G0F087 As tb1_G0F087"
        SQL &= " FROM GETUF0 As tb1 "
        ' The values are concatenated into the SQL text: TUKI quoted, TCD and HCD unquoted. The
        ' scalar subquery yields NULL when 保険者マスタ has no matching row, so that HCD is left out
        ' under g選択=1.
        SQL &= " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' The function starts at False and is set to True only at the final Return. The exception
        ' path throws instead of returning False.
        CHKGF21_3 = False

        '抽出
        Try
            myReader = dbj.ExecuteSql2(SQL)
            ' With no rows the loop is skipped, OUTCNT and GETUERRW stay untouched, and True is
            ' still returned.
            If myReader.HasRows Then

                Do Until Not myReader.Read
                    Dim v_tb1_NENDO As Date = myReader("tb1_NENDO")

                    ' Each ratio is the second column divided by the first, truncated toward zero.
                    ' For example, 95 / 3 = 31.67 gives 31, which meets the limit of 31, while 96
                    ' / 3 gives 32, which fails. A zero divisor yields 0, which always passes the
                    ' limit.
                    Dim b1 As Decimal = If(Val(myReader("tb1_G0F065")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F071")) / Val(myReader("tb1_G0F065")))))
                    Dim b2 As Decimal = If(Val(myReader("tb1_G0F066")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F072")) / Val(myReader("tb1_G0F066")))))
                    Dim b3 As Decimal = If(Val(myReader("tb1_G0F067")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F073")) / Val(myReader("tb1_G0F067")))))
                    Dim b4 As Decimal = If(Val(myReader("tb1_G0F083")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F090")) / Val(myReader("tb1_G0F083")))))
                    Dim b5 As Decimal = If(Val(myReader("tb1_G0F084")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F091")) / Val(myReader("tb1_G0F084")))))
                    Dim b6 As Decimal = If(Val(myReader("tb1_G0F085")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F092")) / Val(myReader("tb1_G0F085")))))
                    Dim b7 As Decimal = If(Val(myReader("tb1_G0F126")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F127")) / Val(myReader("tb1_G0F126")))))
                    Dim b8 As Decimal = If(Val(myReader("tb1_G0F129")) = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F130")) / Val(myReader("tb1_G0F129")))))

                    If Val(myReader("tb1_G0F120")) <> 0 Then
                        Dim c3 As Decimal = Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F121")) / Val(myReader("tb1_G0F120"))))
                    End If
                    If Val(myReader("tb1_G0F123")) <> 0 Then
                        Dim c7 As Decimal = Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0F124")) / Val(myReader("tb1_G0F123"))))
                    End If

                    ' OUTCNT is raised before writing, so this record fills the column at the new
                    ' OUTCNT. ReDim Preserve can only grow the last dimension, so the first stays
                    ' 0 to 400 and the grid gains one column per record.
                    OUTCNT += 1

                    ReDim Preserve GETUERRW(400, OUTCNT)


                    ' NENDO is reparsed and written as yyyy/MM/dd. TUKI may be null, and then
                    ' becomes an empty string instead of being parsed.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(myReader("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(myReader("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = CStr(myReader("tb1_TCD"))
                    GETUERRW(3, OUTCNT) = CStr(myReader("tb1_HCD"))
                    ' The constant 62 and the form title tag every row from this check with its
                    ' source form.
                    GETUERRW(4, OUTCNT) = CStr(62)
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（２）"

                    ' For each check at column n, the value goes to n+84, the limit or second
                    ' value to n+168, and the mark to n+252. ○ means pass and △ means fail.
                    ' EGF3001 to EGF3010 compare a truncated ratio with a fixed limit of 31 or 10.
                    GETUERRW(6, OUTCNT) = "EGF3001"
                    GETUERRW(90, OUTCNT) = b1.ToString("#,0")
                    GETUERRW(174, OUTCNT) = 31.ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(b1 <= 31, "○", "△")

                    GETUERRW(7, OUTCNT) = "EGF3002"
                    GETUERRW(91, OUTCNT) = b2.ToString("#,0")
                    GETUERRW(175, OUTCNT) = 10.ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(b2 <= 10, "○", "△")

                    GETUERRW(8, OUTCNT) = "EGF3003"
                    GETUERRW(92, OUTCNT) = b3.ToString("#,0")
                    GETUERRW(176, OUTCNT) = 10.ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(b3 <= 10, "○", "△")

                    GETUERRW(9, OUTCNT) = "EGF3004"
                    GETUERRW(93, OUTCNT) = b4.ToString("#,0")
                    GETUERRW(177, OUTCNT) = 31.ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(b4 <= 31, "○", "△")

                    GETUERRW(10, OUTCNT) = "EGF3005"
                    GETUERRW(94, OUTCNT) = b5.ToString("#,0")
                    GETUERRW(178, OUTCNT) = 10.ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(b5 <= 10, "○", "△")

                    GETUERRW(11, OUTCNT) = "EGF3006"
                    GETUERRW(95, OUTCNT) = b6.ToString("#,0")
                    GETUERRW(179, OUTCNT) = 10.ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(b6 <= 10, "○", "△")

                    GETUERRW(12, OUTCNT) = "EGF3009"
                    GETUERRW(96, OUTCNT) = b7.ToString("#,0")
                    GETUERRW(180, OUTCNT) = 31.ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(b7 <= 31, "○", "△")

                    GETUERRW(13, OUTCNT) = "EGF3010"
                    GETUERRW(97, OUTCNT) = b8.ToString("#,0")
                    GETUERRW(181, OUTCNT) = 31.ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(b8 <= 31, "○", "△")

                    GETUERRW(14, OUTCNT) = "EGF3026"
                    ' The displayed sum goes through Val, but the mark compares the raw reader
                    ' values by late binding. For example, 5 + 7 against a G0F001 of 12 gives ○.
                    GETUERRW(98, OUTCNT) = Val(myReader("tb1_G0F070") + myReader("tb1_G0F088")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(myReader("tb1_G0F001")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(myReader("tb1_G0F070") + myReader("tb1_G0F088") = myReader("tb1_G0F001"), "○", "△")

                    GETUERRW(15, OUTCNT) = "EGF3027"
                    GETUERRW(99, OUTCNT) = Val(myReader("tb1_G0F082") + myReader("tb1_G0F102")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(myReader("tb1_G0F002")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(myReader("tb1_G0F082") + myReader("tb1_G0F102") = myReader("tb1_G0F002"), "○", "△")

                    ' An empty slot is written so that later checks keep their fixed column
                    ' positions. Columns 23 and 24 below do the same.
                    GETUERRW(16, OUTCNT) = ""
                    GETUERRW(100, OUTCNT) = ""
                    GETUERRW(184, OUTCNT) = ""
                    GETUERRW(268, OUTCNT) = ""

                    GETUERRW(17, OUTCNT) = "EGF3037"
                    ' EGF3037 to EGF3042 pass when the first column does not exceed the second.
                    ' These are the same pairs whose ratios fed b1 to b6, so 3 against 95 gives ○.
                    GETUERRW(101, OUTCNT) = Val(myReader("tb1_G0F065")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(myReader("tb1_G0F071")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(myReader("tb1_G0F065") <= myReader("tb1_G0F071"), "○", "△")

                    GETUERRW(18, OUTCNT) = "EGF3038"
                    GETUERRW(102, OUTCNT) = Val(myReader("tb1_G0F083")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(myReader("tb1_G0F090")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(myReader("tb1_G0F083") <= myReader("tb1_G0F090"), "○", "△")

                    GETUERRW(19, OUTCNT) = "EGF3039"
                    GETUERRW(103, OUTCNT) = Val(myReader("tb1_G0F066")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(myReader("tb1_G0F072")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(myReader("tb1_G0F066") <= myReader("tb1_G0F072"), "○", "△")

                    GETUERRW(20, OUTCNT) = "EGF3040"
                    GETUERRW(104, OUTCNT) = Val(myReader("tb1_G0F084")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(myReader("tb1_G0F091")).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(myReader("tb1_G0F084") <= myReader("tb1_G0F091"), "○", "△")

                    GETUERRW(21, OUTCNT) = "EGF3041"
                    GETUERRW(105, OUTCNT) = Val(myReader("tb1_G0F067")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(myReader("tb1_G0F073")).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(myReader("tb1_G0F067") <= myReader("tb1_G0F073"), "○", "△")

                    GETUERRW(22, OUTCNT) = "EGF3042"
                    GETUERRW(106, OUTCNT) = Val(myReader("tb1_G0F085")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(myReader("tb1_G0F092")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(myReader("tb1_G0F085") <= myReader("tb1_G0F092"), "○", "△")

                    GETUERRW(23, OUTCNT) = ""
                    GETUERRW(107, OUTCNT) = ""
                    GETUERRW(191, OUTCNT) = ""
                    GETUERRW(275, OUTCNT) = ""

                    GETUERRW(24, OUTCNT) = ""
                    GETUERRW(108, OUTCNT) = ""
                    GETUERRW(192, OUTCNT) = ""
                    GETUERRW(276, OUTCNT) = ""

                    GETUERRW(25, OUTCNT) = "EGF3054"
                    ' EGF3054 and EGF3055 check that two parts add up to the totals in G0F211 and
                    ' G0F212.
                    GETUERRW(109, OUTCNT) = Val(myReader("tb1_G0F120") + myReader("tb1_G0F123")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(myReader("tb1_G0F211")).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(myReader("tb1_G0F120") + myReader("tb1_G0F123") = myReader("tb1_G0F211"), "○", "△")

                    GETUERRW(26, OUTCNT) = "EGF3055"
                    GETUERRW(110, OUTCNT) = Val(myReader("tb1_G0F122") + myReader("tb1_G0F125")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(myReader("tb1_G0F212")).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(myReader("tb1_G0F122") + myReader("tb1_G0F125") = myReader("tb1_G0F212"), "○", "△")

                    GETUERRW(27, OUTCNT) = "EGF3060"
                    ' EGF3060 to EGF3063 reverse the direction: the first column must be at least
                    ' the second. For example, a G0F065 of 3 against a G0F120 of 4 gives △.
                    GETUERRW(111, OUTCNT) = Val(myReader("tb1_G0F065")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(myReader("tb1_G0F120")).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(myReader("tb1_G0F065") >= myReader("tb1_G0F120"), "○", "△")

                    GETUERRW(28, OUTCNT) = "EGF3061"
                    GETUERRW(112, OUTCNT) = Val(myReader("tb1_G0F066")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(myReader("tb1_G0F069")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(myReader("tb1_G0F066") >= myReader("tb1_G0F069"), "○", "△")

                    GETUERRW(29, OUTCNT) = "EGF3062"
                    GETUERRW(113, OUTCNT) = Val(myReader("tb1_G0F083")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(myReader("tb1_G0F123")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(myReader("tb1_G0F083") >= myReader("tb1_G0F123"), "○", "△")

                    GETUERRW(30, OUTCNT) = "EGF3063"
                    GETUERRW(114, OUTCNT) = Val(myReader("tb1_G0F084")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(myReader("tb1_G0F087")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(myReader("tb1_G0F084") >= myReader("tb1_G0F087"), "○", "△")

                Loop
            End If
            ' The reader is disposed and cleared here so that Finally does not dispose it twice.
            ' On an exception, Finally does the disposal instead.
            myReader.Dispose()
            myReader = Nothing
        Catch OdbcEx As Exception
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' so the failing check can be identified.
            Throw New Exception("CHKGF21_3 " & OdbcEx.Message, OdbcEx)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' True only means the query ran. Failed rules are reported through the △ marks in
        ' GETUERRW, not through the return value.
        Return True

    End Function

End Class
