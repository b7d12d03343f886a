' Cross-checks the monthly B report by joining GETUB0 and GETUB02 rows on fiscal year, month,
' prefecture and insurer code, for the globally selected year, month and prefecture. Each joined
' row becomes one new column of the shared GETUERRW grid, numbered by the shared counter OUTCNT.
' The column holds 20 checks. Each check stores a check code in row 6+k, the left value in row
' 90+k, the right value in row 174+k and a ○/× verdict in row 258+k, with k running 0 to 19. The
' globals used in the WHERE clause and the dbj connection must be set before the call.
Option Explicit On

Imports System.Data.Odbc
Partial Public Class ClsCheck

    ''' <summary>
    ''' GETUB0（月報B表）・GETUB02（月報B表（包括算入分、その他、小規模除介、大規模））
    ''' </summary>
    Public Function GB0CHK92(g選択 As Integer) As Boolean
        Dim sFuncName As String
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        ' Holds the NENDO value of the current row; later steps re-read the column directly rather
        ' than using this variable.
        Dim xNENDO As Date

        SQL = ""
        SQL = "SELECT "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TUKI As tb1_TUKI"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.G0B179 As tb1_G0B179"
        SQL += ", tb1.G0B181 As tb1_G0B181"
        SQL += ", tb1.G0B175 As tb1_G0B175"
        SQL += ", tb1.G0B186 As tb1_G0B186"
        SQL += ", tb1.G0B200 As tb1_G0B200"
        SQL += ", tb1.G0B108 As tb1_G0B108"
        SQL += ", tb1.G0B109 As tb1_G0B109"
        SQL += ", tb1.G0B111 As tb1_G0B111"
        SQL += ", tb1.G0B112 As tb1_G0B112"
        SQL += ", tb1.G0B072 As tb1_G0B072"
        SQL += ", tb1.G0B115 As tb1_G0B115"
        SQL += ", tb1.G0B073 As tb1_G0B073"
        SQL += ", tb1.G0B125 As tb1_G0B125"
        SQL += ", tb1.G0B075 As tb1_G0B075"
        SQL += ", tb1.G0B135 As tb1_G0B135"
        SQL += ", tb1.G0B152 As tb1_G0B152"
        SQL += ", tb1.G0B160 As tb1_G0B160"
        SQL += ", tb1.G0B123 As tb1_G0B123"
        SQL += ", tb1.G0B118 As tb1_G0B118"
        SQL += ", tb1.G0B133 As tb1_G0B133"
        SQL += ", tb1.G0B128 As tb1_G0B128"
        SQL += ", tb1.G0B140 As tb1_G0B140"
        SQL += ", tb1.G0B154 As tb1_G0B154"
        SQL += ", tb1.G0B077 As tb1_G0B077"
        SQL += ", tb1.G0B078 As tb1_G0B078"
        SQL += ", tb1.G0B079 As tb1_G0B079"
        SQL += ", tb2.G0B248 As tb2_G0B248"
        SQL += ", tb2.G0B284 As tb2_G0B284"
        SQL += ", tb2.G0B250 As tb2_G0B250"
        SQL += ", tb2.G0B258 As tb2_G0B258"
        SQL += ", tb2.G0B287 As tb2_G0B287"
        SQL += ", tb2.G0B220 As tb2_G0B220"
        SQL += ", tb2.G0B231 As tb2_G0B231"
        SQL += ", tb2.G0B333 As tb2_G0B333"
        SQL += ", tb2.G0B249 As tb2_G0B249"
        SQL += ", tb2.G0B334 As tb2_G0B334"
        SQL += ", tb2.G0B253 As tb2_G0B253"
        SQL += ", tb2.G0B479 As tb2_G0B479"
        SQL += ", tb2.G0B480 As tb2_G0B480"
        SQL += ", tb2.G0B501 As tb2_G0B501"
        SQL += ", tb2.G0B502 As tb2_G0B502"
        SQL += ", tb2.G0B506 As tb2_G0B506"
        SQL += ", tb2.G0B507 As tb2_G0B507"
        SQL += " FROM GETUB0 As tb1 "
        SQL += " INNER JOIN GETUB02 As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TUKI =  tb2.TUKI AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD"
        ' When g選択 is 0, only the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked. When it is 1, every
        ' insurer whose SEL is 1 in 保険者マスタ is checked. Any other value makes both OR branches
        ' false, so no rows are read. In all cases HCD must lie in 300–887 or equal 888.
        SQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND (tb1.HCD between 300 AND 887 OR tb1.HCD=888) "

        ' Stays False until the reader has been fully consumed; any failure leaves through the
        ' rethrow in the Catch block.
        GB0CHK92 = False

        sFuncName = "GB0CHK92"
        Try
            dr = dbj.ExecuteSql2(SQL)
            ' With no rows, nothing is appended to GETUERRW and the function still returns True.
            If dr.HasRows Then

                While dr.Read = True

                    xNENDO = dr("tb1_NENDO")
                    ' The month is cut from the yyyyMMdd form of TUKI: 2024/04/01 gives
                    ' "20240401", characters 4–5 are "04", so i月 is 4.
                    Dim i月 As Decimal = CDec(DateTime.Parse(dr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2))
                    ' 22 marks an April or May row whose TUKI calendar year differs from the NENDO
                    ' year, otherwise 21. For example, NENDO 2023/04/01 with TUKI 2024/05/01 gives
                    ' month 5, years 2023≠2024, so the result is 22.
                    Dim i年度 As New Decimal(If((i月 = 4 Or i月 = 5) And DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy"), 22, 21))

                    ' OUTCNT is shared with other checks, so this row's column is appended after
                    ' whatever is already there. ReDim Preserve can only grow the last dimension,
                    ' so rows stay fixed at 0–400 while columns grow.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    GETUERRW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = dr("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dr("tb1_HCD")
                    ' Repeats the same 22/21 rule as i年度 so the code is kept in the grid.
                    GETUERRW(4, OUTCNT) = If((i月 = 4 Or i月 = 5) And DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy"), 22, 21)

                    ' 21 selects the current-year report label; 22 selects the previous-year
                    ' label.
                    GETUERRW(5, OUTCNT) = If(i年度 = 21, "事業月報Ｂ表", "前年度事業月報Ｂ表")

                    '事業者数
                    GETUERRW(6, OUTCNT) = "EGBC217"
                    ' Display values go through Val and "#,0", so 12345 shows as "12,345"; the
                    ' verdict below compares the raw column values instead.
                    GETUERRW(90, OUTCNT) = Val(dr("tb2_G0B250")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(dr("tb2_G0B284")).ToString("#,0")
                    ' The first check compares G0B250 with G0B284; ○ means equal and × means they
                    ' differ.
                    GETUERRW(258, OUTCNT) = If(dr("tb2_G0B250") = dr("tb2_G0B284"), "○", "×")

                    '利用回数（訪問介護）
                    GETUERRW(7, OUTCNT) = "EGBC213"
                    ' G0B250 is reused here as the left side, this time against G0B258.
                    GETUERRW(91, OUTCNT) = Val(dr("tb2_G0B250")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(dr("tb2_G0B258")).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(dr("tb2_G0B250") = dr("tb2_G0B258"), "○", "×")

                    '利用回数（夜間対応型訪問介護）
                    GETUERRW(8, OUTCNT) = "EGBC218"
                    GETUERRW(92, OUTCNT) = Val(dr("tb2_G0B253")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(dr("tb2_G0B287")).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(dr("tb2_G0B253") = dr("tb2_G0B287"), "○", "×")

                    '利用回数（小規模多機能型）
                    GETUERRW(9, OUTCNT) = "EGBC210"
                    GETUERRW(93, OUTCNT) = Val(dr("tb2_G0B220")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(dr("tb2_G0B231")).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(dr("tb2_G0B220") = dr("tb2_G0B231"), "○", "×")

                    'サービス提供回数内訳（訪問介護）　Ｂ表
                    GETUERRW(10, OUTCNT) = "EGBC205"
                    ' G0B179 is the left side of both this check and the one at row 12.
                    GETUERRW(94, OUTCNT) = Val(dr("tb1_G0B179")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(dr("tb1_G0B181")).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dr("tb1_G0B179") = dr("tb1_G0B181"), "○", "×")

                    '総実利用者（訪問介護）　Ｂ表
                    GETUERRW(11, OUTCNT) = "EGBC208"
                    GETUERRW(95, OUTCNT) = Val(dr("tb1_G0B175")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(dr("tb1_G0B186")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dr("tb1_G0B175") = dr("tb1_G0B186"), "○", "×")

                    '総サービス提供回数（訪問介護）　Ｂ表
                    GETUERRW(12, OUTCNT) = "EGBC209"
                    GETUERRW(96, OUTCNT) = Val(dr("tb1_G0B179")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(dr("tb1_G0B200")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(dr("tb1_G0B179") = dr("tb1_G0B200"), "○", "×")

                    'サービス提供回数内訳（定期巡回・随時対応型）　Ｂ表
                    GETUERRW(13, OUTCNT) = "EGBC214"
                    GETUERRW(97, OUTCNT) = Val(dr("tb1_G0B108")).ToString("#,0")
                    ' The right side is the sum of three columns: for example, 10 + 5 + 3 = 18,
                    ' shown as "18".
                    GETUERRW(181, OUTCNT) = Val(dr("tb1_G0B109") + dr("tb1_G0B111") + dr("tb1_G0B112")).ToString("#,0")
                    ' The verdict recomputes the same three-column sum: G0B108 = 18 against 10 + 5
                    ' + 3 gives ○.
                    GETUERRW(265, OUTCNT) = If(dr("tb1_G0B108") = dr("tb1_G0B109") + dr("tb1_G0B111") + dr("tb1_G0B112"), "○", "×")

                    '総実利用者（定期巡回・随時対応型訪問介護看護）　Ｂ表
                    GETUERRW(14, OUTCNT) = "EGBC200"
                    GETUERRW(98, OUTCNT) = Val(dr("tb1_G0B072")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(dr("tb1_G0B115")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dr("tb1_G0B072") = dr("tb1_G0B115"), "○", "×")

                    '総サービス提供回数（定期巡回・随時対応型訪問介護看護）　Ｂ表
                    GETUERRW(15, OUTCNT) = "EGBC201"
                    GETUERRW(99, OUTCNT) = Val(dr("tb1_G0B073")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(dr("tb1_G0B125")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dr("tb1_G0B073") = dr("tb1_G0B125"), "○", "×")

                    '支給決定者数（夜間対応型訪問介護）　Ｂ表
                    GETUERRW(16, OUTCNT) = "EGBC202"
                    GETUERRW(100, OUTCNT) = Val(dr("tb1_G0B075")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(dr("tb1_G0B135")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dr("tb1_G0B075") = dr("tb1_G0B135"), "○", "×")

                    '夜間対応型訪問介護利用者数　Ｂ表
                    GETUERRW(17, OUTCNT) = "EGBC203"
                    GETUERRW(101, OUTCNT) = Val(dr("tb1_G0B152")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(dr("tb1_G0B160")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dr("tb1_G0B152") = dr("tb1_G0B160"), "○", "×")

                    '（再掲）認知症の方（複数チェックの方は１カウント）
                    GETUERRW(18, OUTCNT) = "EGBC215"
                    GETUERRW(102, OUTCNT) = Val(dr("tb1_G0B123")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(dr("tb1_G0B118")).ToString("#,0")
                    ' The restated subset only has to be no larger than the total, so the check
                    ' uses <= instead of equality: 3 against 10 gives ○, and 11 against 10 gives
                    ' ×.
                    GETUERRW(270, OUTCNT) = If(dr("tb1_G0B123") <= dr("tb1_G0B118"), "○", "×")

                    '（再掲）知的障害の方（複数チェックの方は１カウント）
                    GETUERRW(19, OUTCNT) = "EGBC216"
                    GETUERRW(103, OUTCNT) = Val(dr("tb1_G0B133")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(dr("tb1_G0B128")).ToString("#,0")
                    ' The same <= rule applies as for the dementia subset above.
                    GETUERRW(271, OUTCNT) = If(dr("tb1_G0B133") <= dr("tb1_G0B128"), "○", "×")

                    '支給決定者数（小規模多機能型居宅介護）　Ｂ表
                    GETUERRW(20, OUTCNT) = "EGBC204"
                    GETUERRW(104, OUTCNT) = Val(dr("tb1_G0B140")).ToString("#,0")
                    ' The right side here is a four-column sum: 20 + 4 + 3 + 1 = 28, which is
                    ' shown as "28".
                    GETUERRW(188, OUTCNT) = Val(dr("tb1_G0B154") + dr("tb1_G0B077") + dr("tb1_G0B078") + dr("tb1_G0B079")).ToString("#,0")
                    ' ○ requires G0B140 to equal the full four-term sum; in the example above that
                    ' means 28.
                    GETUERRW(272, OUTCNT) = If(dr("tb1_G0B140") = dr("tb1_G0B154") + dr("tb1_G0B077") + dr("tb1_G0B078") + dr("tb1_G0B079"), "○", "×")

                    '小規模多機能型利用者数　Ｂ表
                    GETUERRW(21, OUTCNT) = "EGBC211"
                    ' From this point to the end, both sides come from GETUB02.
                    GETUERRW(105, OUTCNT) = Val(dr("tb2_G0B248")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(dr("tb2_G0B333")).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(dr("tb2_G0B248") = dr("tb2_G0B333"), "○", "×")

                    '小規模多機能型登録者数　Ｂ表
                    GETUERRW(22, OUTCNT) = "EGBC212"
                    GETUERRW(106, OUTCNT) = Val(dr("tb2_G0B249")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(dr("tb2_G0B334")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dr("tb2_G0B249") = dr("tb2_G0B334"), "○", "×")

                    'サービス提供回数　Ｂ表
                    GETUERRW(23, OUTCNT) = "EGBC220"
                    GETUERRW(107, OUTCNT) = Val(dr("tb2_G0B479")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(dr("tb2_G0B480")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(dr("tb2_G0B479") = dr("tb2_G0B480"), "○", "×")

                    '延利用日数　Ｂ表
                    GETUERRW(24, OUTCNT) = "EGBC222"
                    GETUERRW(108, OUTCNT) = Val(dr("tb2_G0B501")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(dr("tb2_G0B506")).ToString("#,0")
                    ' The left and right sides come from columns G0B501 and G0B506.
                    GETUERRW(276, OUTCNT) = If(dr("tb2_G0B501") = dr("tb2_G0B506"), "○", "×")

                    '延宿泊日数　Ｂ表
                    GETUERRW(25, OUTCNT) = "EGBC223"
                    GETUERRW(109, OUTCNT) = Val(dr("tb2_G0B502")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(dr("tb2_G0B507")).ToString("#,0")
                    ' This is the last check; its verdict fills row 277, so rows 278–400 of the
                    ' column stay unset here.
                    GETUERRW(277, OUTCNT) = If(dr("tb2_G0B502") = dr("tb2_G0B507"), "○", "×")

                End While

            End If
            ' Setting the reader to Nothing after disposing it keeps the Finally block from
            ' disposing it a second time.
            dr.Dispose()
            dr = Nothing

            ' Set only after every row has been written, so True means all columns for this query
            ' are in GETUERRW.
            GB0CHK92 = True

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException.
            Throw New Exception(sFuncName & " " & ex.Message, ex)
        Finally
            ' On the failure path the reader is still open here, so this is where it is closed.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class
