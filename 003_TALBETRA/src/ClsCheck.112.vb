' Cross-checks annual report figures for the selected fiscal year and prefecture, either for one
' insurer or for every insurer flagged in the insurer master, and records each comparison in the
' shared HJERRW grid. Each function builds one SQL query and reads its rows through
' dbj.ExecuteSql2. For each row it increments the shared OUTCNT, widens HJERRW by one column and
' fills that column. Rows 0 to 6 of a column hold the year, month, prefecture, insurer, check
' number, report title and item codes, and rows from 86, 166 and 246 onward hold the reported
' value, the expected value and a ○/× match mark. Results from successive calls accumulate because
' nothing here resets OUTCNT or HJERRW, and Option Strict Off is what lets the reader's Object
' values be added, subtracted and compared directly.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class ClsCheck

#Region "実績年報C（３）"
    ''' <summary>
    ''' Compares each JISNC13 value J1083..J7083 with J1011..J5011 from JISNC11 and J6011..J7011
    ''' from JISNC11A, joined on year, prefecture and insurer, and writes seven item entries per
    ''' result row with check number 5.
    ''' </summary>
    Public Function TALRORA13CHK(ByVal g選択 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim i As Integer
        Dim Sql As String = ""

        TALRORA13CHK = False
        Sql = "SELECT "
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        Sql = Sql & ", tb1.TUKI As tb1_TUKI"
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        Sql = Sql & ", tb1.HCD As tb1_HCD"
        Sql = Sql & ", tb1.J1083 As tb1_J1083"
        Sql = Sql & ", tb1.J2083 As tb1_J2083"
        Sql = Sql & ", tb1.J3083 As tb1_J3083"
        Sql = Sql & ", tb1.J4083 As tb1_J4083"
        Sql = Sql & ", tb1.J5083 As tb1_J5083"
        Sql = Sql & ", tb1.J6083 As tb1_J6083"
        Sql = Sql & ", tb1.J7083 As tb1_J7083"
        Sql = Sql & ", tb2.J1011 As tb2_J1011"
        Sql = Sql & ", tb2.J2011 As tb2_J2011"
        Sql = Sql & ", tb2.J3011 As tb2_J3011"
        Sql = Sql & ", tb2.J4011 As tb2_J4011"
        Sql = Sql & ", tb2.J5011 As tb2_J5011"
        Sql = Sql & ", tb3.J6011 As tb3_J6011"
        Sql = Sql & ", tb3.J7011 As tb3_J7011"
        Sql = Sql & " FROM JISNC13 As tb1 "
        Sql = Sql & " LEFT JOIN JISNC11 As tb2"
        Sql = Sql & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        Sql = Sql & " LEFT JOIN JISNC11A As tb3"
        Sql = Sql & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        ' g選択 is pasted in as a literal, so with g選択=0 the filter reads "HCD=<insurer> AND 0=0 OR
        ' ... AND 0=1" and keeps only that one insurer, while with g選択=1 the first branch fails
        ' and only insurers whose master SEL is 1 remain; both cases are further limited to HCD
        ' 001 to 887.
        Sql = Sql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        Try

            dr = CType(dbj.ExecuteSql2(Sql), OdbcDataReader)
            If dr.HasRows = True Then
                ' Do Until dr.Read <> True advances the reader on each pass and stops after the
                ' last row; the HasRows test only skips the loop for an empty result.
                Do Until dr.Read <> True
                    ' NENDO is converted to Date here; a value that cannot convert raises an error
                    ' that the Catch rewraps with this function's name.
                    Dim WK_NENDO As Date = dr("tb1_NENDO")

                    ' Each slot starts as "0", so a join partner that is absent or DBNull counts
                    ' as zero: if JISNC11 has no row for the insurer, WK_0 to WK_4 are 0 and the
                    ' mark is ○ only where the JISNC13 value is also 0.
                    Dim m_fld(7) As String
                    For i = 0 To 7
                        m_fld(i) = "0"
                    Next i
                    ' Inside the loop HasRows is True, which converts to -1, so the copies below
                    ' run for every row and only DBNull keeps the default.
                    If dr.HasRows <> 0 Then
                        If IsDBNull(dr("tb2_J1011")) <> True Then
                            m_fld(0) = dr("tb2_J1011")
                        End If
                        If IsDBNull(dr("tb2_J2011")) <> True Then
                            m_fld(1) = dr("tb2_J2011")
                        End If
                        If IsDBNull(dr("tb2_J3011")) <> True Then
                            m_fld(2) = dr("tb2_J3011")
                        End If
                        If IsDBNull(dr("tb2_J4011")) <> True Then
                            m_fld(3) = dr("tb2_J4011")
                        End If
                        If IsDBNull(dr("tb2_J5011")) <> True Then
                            m_fld(4) = dr("tb2_J5011")
                        End If
                        If IsDBNull(dr("tb3_J6011")) <> True Then
                            m_fld(5) = dr("tb3_J6011")
                        End If
                        If IsDBNull(dr("tb3_J7011")) <> True Then
                            m_fld(6) = dr("tb3_J7011")
                        End If
                    End If

                    Dim WK_0 As Decimal
                    Dim WK_1 As Decimal
                    Dim WK_2 As Decimal
                    Dim WK_3 As Decimal
                    Dim WK_4 As Decimal
                    Dim WK_5 As Decimal
                    Dim WK_6 As Decimal
                    ' Val turns each text slot into a number, so "0" or a numeric string becomes
                    ' the expected value compared below.
                    WK_0 = Val(m_fld(0))
                    WK_1 = Val(m_fld(1))
                    WK_2 = Val(m_fld(2))
                    WK_3 = Val(m_fld(3))
                    WK_4 = Val(m_fld(4))
                    WK_5 = Val(m_fld(5))
                    WK_6 = Val(m_fld(6))

                    ' OUTCNT is shared across checks and must grow before the ReDim so that the
                    ' new column index exists.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only change the last dimension, so the 401 item rows stay
                    ' fixed and each result row becomes a new column while earlier columns keep
                    ' their contents.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ''部数はともかくタイトルは表示する
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")                                 ''年度*
                    If IsDBNull(dr("tb1_TUKI")) <> True Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")                              ''月次*
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")                                   ''都道府県番号*
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")                                   ''保健者番号*
                    ' The check number identifies which report produced this column: 5 here, 6 for
                    ' the separate table and 7 for report G.
                    HJERRW(4, OUTCNT) = 5                                               ''内部№
                    HJERRW(5, OUTCNT) = "実績年報Ｃ（３）"
                    ' Item k (0 to 6) uses row 6+k for its code, 86+k for the JISNC13 value, 166+k
                    ' for the joined value and 246+k for the mark, so the rows are 80 apart.
                    HJERRW(6, OUTCNT) = "EJ0C031"
                    ' Adding 0 forces a numeric late-bound value before Val; "#,0" groups
                    ' thousands, so 1234567 prints as 1,234,567.
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J1083") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(WK_0).ToString("#,0")
                    ' ○ when the reported value equals the joined value and × otherwise; for
                    ' example, J1083=500 with J1011=500 gives ○, and with 498 it gives ×.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J1083") + 0 = WK_0, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ0C032"
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J2083") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(WK_1).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dr("tb1_J2083") + 0 = WK_1, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ0C033"
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J3083") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(WK_2).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dr("tb1_J3083") + 0 = WK_2, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ0C034"
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J4083") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(WK_3).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dr("tb1_J4083") + 0 = WK_3, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ0C035"
                    HJERRW(90, OUTCNT) = Val(dr("tb1_J5083") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(WK_4).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(dr("tb1_J5083") + 0 = WK_4, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ0C036"
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J6083") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(WK_5).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dr("tb1_J6083") + 0 = WK_5, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ0C037"
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J7083") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(WK_6).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dr("tb1_J7083") + 0 = WK_6, "○", "×")

                Loop
            End If

            ' Disposing and clearing dr on the success path stops the Finally block from disposing
            ' it a second time; on an error, Finally does the disposal.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original as the inner
            ' exception, so the caller can see which check failed.
            Throw New Exception("TALRORA13CHK " + ex.Message, ex)
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped; errors leave through the Throw above rather than
        ' through a False result.
        TALRORA13CHK = True
    End Function
#End Region
#Region "実績年報C別表"
    ''' <summary>
    ''' Checks the JISNC2 separate table: J0053 should equal J0051 minus J0052, J0054 and J0055,
    ''' which gives one item entry per row with check number 6.
    ''' </summary>
    Public Function TALRORA2CHK(ByVal g選択 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim Sql As String = ""

        TALRORA2CHK = False
        Sql = "SELECT "
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        Sql = Sql & ", tb1.TUKI As tb1_TUKI"
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        Sql = Sql & ", tb1.HCD As tb1_HCD"
        Sql = Sql & ", tb1.J0053 As tb1_J0053"
        Sql = Sql & ", tb1.J0051 As tb1_J0051"
        Sql = Sql & ", tb1.J0052 As tb1_J0052"
        Sql = Sql & ", tb1.J0054 As tb1_J0054"
        Sql = Sql & ", tb1.J0055 As tb1_J0055"
        Sql = Sql & " FROM JISNC2 As tb1 "
        ' Same insurer selection as TALRORA13CHK, over HCD 001 to 887.
        Sql = Sql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        Try

            dr = CType(dbj.ExecuteSql2(Sql), OdbcDataReader)
            If dr.HasRows = True Then
                Do Until dr.Read <> True
                    Dim WK_NENDO As Date = dr("tb1_NENDO")

                    OUTCNT = OUTCNT + 1

                    ReDim Preserve HJERRW(400, OUTCNT)
                    ''部数はともかくタイトルは表示する
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")                                  ''年度*
                    If IsDBNull(dr("tb1_TUKI")) <> True Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")                                ''月次*
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")                                  ''都道府県番号*
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")                                  ''保健者番号*
                    HJERRW(4, OUTCNT) = 6                                               ''内部№
                    HJERRW(5, OUTCNT) = "実績年報Ｃ別表"
                    HJERRW(6, OUTCNT) = "EJ0C201"
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0053") + 0).ToString("#,0")

                    ' Expected value: with J0051=100, J0052=20, J0054=5 and J0055=5, this gives
                    ' 70.
                    HJERRW(166, OUTCNT) = Val(dr("tb1_J0051") - dr("tb1_J0052") - dr("tb1_J0054") - dr("tb1_J0055") + 0).ToString("#,0")

                    ' ○ when J0053 equals that difference, for example 70 against 70; the
                    ' difference is recomputed from the reader rather than taken from the
                    ' formatted text in row 166.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0053") + 0 = dr("tb1_J0051") - dr("tb1_J0052") - dr("tb1_J0054") - dr("tb1_J0055") + 0, "○", "×")

                Loop
            End If

            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            Throw New Exception("TALRORA2CHK " + ex.Message, ex)
        Finally
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
        TALRORA2CHK = True
    End Function
#End Region

#Region "実績年報G"
    ''' <summary>
    ''' Checks report G in JISNG: J0113 should equal J0111 minus J0112 and J0115; otherwise it
    ''' follows TALRORA2CHK, with check number 7.
    ''' </summary>
    Public Function JNG0CHK(ByVal g選択 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim Sql As String = ""

        JNG0CHK = False
        Sql = "SELECT "
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        Sql = Sql & ", tb1.TUKI As tb1_TUKI"
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        Sql = Sql & ", tb1.HCD As tb1_HCD"
        Sql = Sql & ", tb1.J0113 As tb1_J0113"
        Sql = Sql & ", tb1.J0111 As tb1_J0111"
        Sql = Sql & ", tb1.J0112 As tb1_J0112"
        Sql = Sql & ", tb1.J0115 As tb1_J0115"
        Sql = Sql & " FROM JISNG As tb1 "
        ' Unlike the other two checks, insurers here are limited to HCD 001 to 299.
        Sql = Sql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        Try

            dr = CType(dbj.ExecuteSql2(Sql), OdbcDataReader)
            If dr.HasRows = True Then
                Do Until dr.Read <> True
                    Dim WK_NENDO As Date = dr("tb1_NENDO")

                    OUTCNT = OUTCNT + 1

                    ReDim Preserve HJERRW(400, OUTCNT)
                    ''部数はともかくタイトルは表示する
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")                                ''年度*
                    If IsDBNull(dr("tb1_TUKI")) <> True Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")                              ''月次*
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")                                 ''都道府県番号*
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")                                  ''保健者番号*
                    HJERRW(4, OUTCNT) = 7                                               ''内部№
                    HJERRW(5, OUTCNT) = "実績年報Ｇ"
                    ''20140507EJ0C121 →EJ0G001
                    HJERRW(6, OUTCNT) = "EJ0G001"
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0113") + 0).ToString("#,0")

                    ' For example, J0111=300, J0112=40 and J0115=10 give 250, so a J0113 of 250 is
                    ' marked ○ in row 246.
                    HJERRW(166, OUTCNT) = Val(dr("tb1_J0111") - dr("tb1_J0112") - dr("tb1_J0115") + 0).ToString("#,0")

                    HJERRW(246, OUTCNT) = If(dr("tb1_J0113") + 0 = dr("tb1_J0111") - dr("tb1_J0112") - dr("tb1_J0115") + 0, "○", "×")

                Loop
            End If

            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            Throw New Exception("JNG0CHK " + ex.Message, ex)
        Finally
            ' dr is non-Nothing here only when an exception interrupted the Try, because the
            ' success path has already cleared it.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
        JNG0CHK = True
    End Function
#End Region


End Class
