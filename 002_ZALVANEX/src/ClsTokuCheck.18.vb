' Runs the checks for 事業月報Ｃ表（３）. Each public function reads one monthly table (GETUC02 or GETUC03)
' for the selected month and prefecture, covering either one insurer or every insurer flagged in
' 保険者マスタ, and appends one result row per record to the shared two-dimensional array GETUERRW. Both
' functions take their filters from the class-level values gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, query through dbj and advance the shared counter OUTCNT, so these must be set
' before either is called. Each row carries nine checks: four truncated ratios tested against
' fixed limits and five comparisons between two columns, each marked ○ on pass and △ otherwise.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck
    '=============================================================================
    '　チェックリスト作成C3(3)                                        ADD 2019/03/28
    '=============================================================================
    Public Function CHKGC32_3(g選択 As Integer) As Boolean
        ' The reader is disposed on the normal path and again in Finally only if it is still set,
        ' so an exception during reading cannot leave it open.
        Dim RS1 As OdbcDataReader = Nothing
        Dim SQL As String
        ' The four ratios are recomputed for every record before anything is written, so each
        ' result row uses only its own record's figures.
        Dim 取得率1 As Decimal
        Dim 取得率2 As Decimal
        Dim 取得率3 As Decimal
        Dim 取得率4 As Decimal

        SQL = ""
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TUKI As tb1_TUKI"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.G0C438 As tb1_G0C438"
        SQL = SQL & ", tb1.G0C439 As tb1_G0C439"
        SQL = SQL & ", tb1.G0C441 As tb1_G0C441"
        SQL = SQL & ", tb1.G0C442 As tb1_G0C442"
        SQL = SQL & ", tb1.G0C444 As tb1_G0C444"
        SQL = SQL & ", tb1.G0C445 As tb1_G0C445"
        SQL = SQL & ", tb1.G0C456 As tb1_G0C456"
        SQL = SQL & ", tb1.G0C457 As tb1_G0C457"
        SQL = SQL & ", tb1.G0C453 As tb1_G0C453"
        SQL = SQL & ", tb1.G0C450 As tb1_G0C450"
        SQL = SQL & " FROM GETUC02 As tb1 "
        ' g選択 is written into the SQL as a literal. With 0 the rows are limited to the single
        ' insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and with 1 to every insurer whose 保険者マスタ.SEL is 1. Any other value
        ' makes both branches false and returns no rows. TUKI is quoted as a string, while TCD and
        ' HCD are compared as numbers.
        SQL = SQL & " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "
        CHKGC32_3 = False
        Try
            ' A failure in the query or in any record below is caught and rethrown with the method
            ' name in front of the message.
            RS1 = dbj.ExecuteSql2(SQL)
            If RS1.HasRows Then
                Do Until RS1.Read() = False
                    Dim 年度 As Date = CDate(RS1("tb1_NENDO"))
                    '原爆a略
                    If Val(RS1("tb1_G0C438")) = 0 Then
                        取得率1 = 0
                    Else
                        取得率1 = Fix(Decimal.Parse(Val(RS1("tb1_G0C439")) / Val(RS1("tb1_G0C438"))))
                    End If

                    '原爆b略
                    If Val(RS1("tb1_G0C441")) = 0 Then
                        取得率2 = 0
                    Else
                        取得率2 = Fix(Decimal.Parse(Val(RS1("tb1_G0C442")) / Val(RS1("tb1_G0C441"))))
                    End If

                    '対がん認知症
                    If Val(RS1("tb1_G0C444")) = 0 Then
                        取得率3 = 0
                    Else
                        取得率3 = Fix(Decimal.Parse(Val(RS1("tb1_G0C445")) / Val(RS1("tb1_G0C444"))))
                    End If

                    'その他
                    If Val(RS1("tb1_G0C456")) = 0 Then
                        取得率4 = 0
                    Else
                        取得率4 = Fix(Decimal.Parse(Val(RS1("tb1_G0C457")) / Val(RS1("tb1_G0C456"))))
                    End If
                    ' OUTCNT is incremented before the row is filled, so each record lands in the
                    ' next free column after any rows earlier checks already added.
                    OUTCNT = OUTCNT + 1
                    ' Only the last dimension of a VB array can grow under Preserve, so rows live
                    ' in the second index and the 0–400 field index stays fixed.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Dates are normalised to yyyy/MM/dd text. TUKI may be NULL and then becomes
                    ' an empty string, whereas NENDO is parsed unconditionally.
                    GETUERRW(0, OUTCNT) = Date.Parse(RS1("tb1_NENDO")).ToString("yyyy/MM/dd")    'NENDO
                    If Not IsDBNull(RS1("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(RS1("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = RS1("tb1_TCD")    'TCD
                    GETUERRW(3, OUTCNT) = RS1("tb1_HCD")    'HCD
                    ' Both functions write the same category number and title, so their rows are
                    ' reported under one heading.
                    GETUERRW(4, OUTCNT) = 33
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（３）"
                    'NO1
                    GETUERRW(6, OUTCNT) = "EGC3006"
                    GETUERRW(90, OUTCNT) = 取得率1.ToString("#,0")
                    GETUERRW(174, OUTCNT) = CInt(31).ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(取得率1 <= 31, "○", "△")
                    'NO2
                    GETUERRW(7, OUTCNT) = "EGC3007"
                    GETUERRW(91, OUTCNT) = 取得率2.ToString("#,0")
                    ' CInt(1000 / 100) is 10, which matches the literal limit used in the ○/△ test
                    ' on the next line.
                    GETUERRW(175, OUTCNT) = CInt(1000 / 100).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(取得率2 <= 10, "○", "△")
                    'NO3
                    GETUERRW(8, OUTCNT) = "EGC3008"
                    GETUERRW(92, OUTCNT) = 取得率3.ToString("#,0")
                    GETUERRW(176, OUTCNT) = CInt(1000 / 100).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(取得率3 <= 10, "○", "△")
                    'NO4
                    GETUERRW(9, OUTCNT) = "EGC3010"
                    GETUERRW(93, OUTCNT) = 取得率4.ToString("#,0")
                    GETUERRW(177, OUTCNT) = CInt(31).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(取得率4 <= 31, "○", "△")
                    'NO5
                    GETUERRW(10, OUTCNT) = "EGC3033"
                    ' For the pair checks the displayed figures come from Val, but the test below
                    ' compares the raw field objects under late-bound Object comparison.
                    GETUERRW(94, OUTCNT) = Val(RS1("tb1_G0C438")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(RS1("tb1_G0C439")).ToString("#,0")
                    ' ○ when the first column does not exceed the second. For example, 120 and 150
                    ' give ○, and 160 and 150 give △.
                    GETUERRW(262, OUTCNT) = If(RS1("tb1_G0C438") <= RS1("tb1_G0C439"), "○", "△")
                    'NO6
                    GETUERRW(11, OUTCNT) = "EGC3034"
                    GETUERRW(95, OUTCNT) = Val(RS1("tb1_G0C441")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(RS1("tb1_G0C442")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(RS1("tb1_G0C441") <= RS1("tb1_G0C442"), "○", "△")
                    'NO7
                    GETUERRW(12, OUTCNT) = "EGC3035"
                    GETUERRW(96, OUTCNT) = Val(RS1("tb1_G0C444")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(RS1("tb1_G0C445")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(RS1("tb1_G0C444") <= RS1("tb1_G0C445"), "○", "△")
                    'NO8
                    GETUERRW(13, OUTCNT) = "EGC3056"
                    GETUERRW(97, OUTCNT) = Val(RS1("tb1_G0C438")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(RS1("tb1_G0C453")).ToString("#,0")
                    ' This check runs in the opposite direction: ○ when G0C438 is at least G0C453.
                    GETUERRW(265, OUTCNT) = If(RS1("tb1_G0C438") >= RS1("tb1_G0C453"), "○", "△")
                    'NO9
                    GETUERRW(14, OUTCNT) = "EGC3057"
                    GETUERRW(98, OUTCNT) = Val(RS1("tb1_G0C441")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(RS1("tb1_G0C450")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(RS1("tb1_G0C441") >= RS1("tb1_G0C450"), "○", "△")
                Loop
            End If
            ' Clearing RS1 after disposing it stops the Finally block from disposing the same
            ' reader a second time.
            RS1.Dispose()
            RS1 = Nothing
        Catch ex As Exception
            Throw New Exception("CHKGC32_3 " & ex.Message, ex)
        Finally
            If RS1 IsNot Nothing Then
                RS1.Dispose()
            End If
        End Try
        ' This line runs only when no exception escaped, so any normal return is True; failures
        ' reach the caller as the rethrown exception rather than as False.
        CHKGC32_3 = True
    End Function

    ''' <summary>
    ''' Same procedure as CHKGC32_3, but it reads GETUC03 with that table's own column set and
    ''' writes the codes EGC3011–EGC3059. Its rows share the category number and title, so they
    ''' appear alongside the GETUC02 results.
    ''' </summary>
    Public Function CHKGC33_3(g選択 As Integer) As Boolean
        Dim RS1 As OdbcDataReader = Nothing
        Dim SQL As String
        Dim 取得率1 As Decimal
        Dim 取得率2 As Decimal
        Dim 取得率3 As Decimal
        Dim 取得率4 As Decimal

        SQL = ""
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TUKI As tb1_TUKI"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.G0C462 As tb1_G0C462"
        SQL = SQL & ", tb1.G0C463 As tb1_G0C463"
        SQL = SQL & ", tb1.G0C465 As tb1_G0C465"
        SQL = SQL & ", tb1.G0C466 As tb1_G0C466"
        SQL = SQL & ", tb1.G0C468 As tb1_G0C468"
        SQL = SQL & ", tb1.G0C469 As tb1_G0C469"
        SQL = SQL & ", tb1.G0C480 As tb1_G0C480"
        SQL = SQL & ", tb1.G0C481 As tb1_G0C481"
        SQL = SQL & ", tb1.G0C477 As tb1_G0C477"
        SQL = SQL & ", tb1.G0C474 As tb1_G0C474"
        SQL = SQL & " FROM GETUC03 As tb1 "
        ' The filter matches the GETUC02 query exactly, so both tables are checked for the same
        ' month, prefecture and insurer selection.
        SQL = SQL & " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "
        CHKGC33_3 = False
        Try
            RS1 = dbj.ExecuteSql2(SQL)
            If RS1.HasRows Then
                Do Until RS1.Read() = False
                    Dim 年度 As Date = CDate(RS1("tb1_NENDO"))
                    '原爆a略
                    If Val(RS1("tb1_G0C462")) = 0 Then
                        取得率1 = 0
                    Else
                        取得率1 = Fix(Decimal.Parse(Val(RS1("tb1_G0C463")) / Val(RS1("tb1_G0C462"))))
                    End If

                    '原爆b略
                    If Val(RS1("tb1_G0C465")) = 0 Then
                        取得率2 = 0
                    Else
                        取得率2 = Fix(Decimal.Parse(Val(RS1("tb1_G0C466")) / Val(RS1("tb1_G0C465"))))
                    End If

                    '対がん認知症
                    If Val(RS1("tb1_G0C468")) = 0 Then
                        取得率3 = 0
                    Else
                        取得率3 = Fix(Decimal.Parse(Val(RS1("tb1_G0C469")) / Val(RS1("tb1_G0C468"))))
                    End If

                    'その他
                    If Val(RS1("tb1_G0C480")) = 0 Then
                        取得率4 = 0
                    Else
                        取得率4 = Fix(Decimal.Parse(Val(RS1("tb1_G0C481")) / Val(RS1("tb1_G0C480"))))
                    End If
                    OUTCNT = OUTCNT + 1
                    ' These rows append after any rows already produced by CHKGC32_3 in the same
                    ' run, because OUTCNT is shared and never reset here.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    GETUERRW(0, OUTCNT) = Date.Parse(RS1("tb1_NENDO")).ToString("yyyy/MM/dd")    'NENDO
                    If Not IsDBNull(RS1("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(RS1("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = RS1("tb1_TCD")    'TCD
                    GETUERRW(3, OUTCNT) = RS1("tb1_HCD")    'HCD
                    GETUERRW(4, OUTCNT) = 33
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（３）"
                    'NO1
                    GETUERRW(6, OUTCNT) = "EGC3011"
                    GETUERRW(90, OUTCNT) = 取得率1.ToString("#,0")
                    GETUERRW(174, OUTCNT) = CInt(31).ToString("#,0")
                    ' The ratio limits are 31 for items 1 and 4 and 10 for items 2 and 3, the same
                    ' as in CHKGC32_3.
                    GETUERRW(258, OUTCNT) = If(取得率1 <= 31, "○", "△")
                    'NO2
                    GETUERRW(7, OUTCNT) = "EGC3012"
                    GETUERRW(91, OUTCNT) = 取得率2.ToString("#,0")
                    GETUERRW(175, OUTCNT) = CInt(1000 / 100).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(取得率2 <= 10, "○", "△")
                    'NO3
                    GETUERRW(8, OUTCNT) = "EGC3013"
                    GETUERRW(92, OUTCNT) = 取得率3.ToString("#,0")
                    GETUERRW(176, OUTCNT) = CInt(1000 / 100).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(取得率3 <= 10, "○", "△")
                    'NO4
                    GETUERRW(9, OUTCNT) = "EGC3015"
                    GETUERRW(93, OUTCNT) = 取得率4.ToString("#,0")
                    GETUERRW(177, OUTCNT) = CInt(31).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(取得率4 <= 31, "○", "△")
                    'NO5
                    GETUERRW(10, OUTCNT) = "EGC3036"
                    GETUERRW(94, OUTCNT) = Val(RS1("tb1_G0C462")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(RS1("tb1_G0C463")).ToString("#,0")
                    ' ○ when G0C462 does not exceed G0C463, using the raw field values rather than
                    ' the Val results shown in 94 and 178.
                    GETUERRW(262, OUTCNT) = If(RS1("tb1_G0C462") <= RS1("tb1_G0C463"), "○", "△")
                    'NO6
                    GETUERRW(11, OUTCNT) = "EGC3037"
                    GETUERRW(95, OUTCNT) = Val(RS1("tb1_G0C465")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(RS1("tb1_G0C466")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(RS1("tb1_G0C465") <= RS1("tb1_G0C466"), "○", "△")
                    'NO7
                    GETUERRW(12, OUTCNT) = "EGC3038"
                    GETUERRW(96, OUTCNT) = Val(RS1("tb1_G0C468")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(RS1("tb1_G0C469")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(RS1("tb1_G0C468") <= RS1("tb1_G0C469"), "○", "△")
                    'NO8
                    GETUERRW(13, OUTCNT) = "EGC3058"
                    GETUERRW(97, OUTCNT) = Val(RS1("tb1_G0C462")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(RS1("tb1_G0C477")).ToString("#,0")
                    ' As with item 8 above, this check is reversed: ○ only when G0C462 is at least
                    ' G0C477.
                    GETUERRW(265, OUTCNT) = If(RS1("tb1_G0C462") >= RS1("tb1_G0C477"), "○", "△")
                    'NO9
                    GETUERRW(14, OUTCNT) = "EGC3059"
                    GETUERRW(98, OUTCNT) = Val(RS1("tb1_G0C465")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(RS1("tb1_G0C474")).ToString("#,0")
                    ' Last check for the record: ○ when G0C465 is at least G0C474.
                    GETUERRW(266, OUTCNT) = If(RS1("tb1_G0C465") >= RS1("tb1_G0C474"), "○", "△")
                Loop
            End If
            ' The reader is released before the Finally block, so a dispose does not happen twice
            ' on a successful run.
            RS1.Dispose()
            RS1 = Nothing
        Catch ex As Exception
            Throw New Exception("CHKGC33_3 " & ex.Message, ex)
        Finally
            If RS1 IsNot Nothing Then
                RS1.Dispose()
            End If
        End Try
        ' Like CHKGC32_3, this returns True whenever it returns at all, and any failure propagates
        ' as an exception.
        CHKGC33_3 = True
    End Function

End Class
