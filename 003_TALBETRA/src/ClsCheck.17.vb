' Cross-checks yearly report figures per insurer. Each of the four checks queries rows for year
' gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, compares column J5191 with the sum of its breakdown
' columns, and appends one result row per record to the shared array HJERRW. The checks share
' OUTCNT as the running row count, so each call continues after whatever earlier checks wrote, and
' rows accumulate across calls. A row is written for every record, matching or not. Column 246
' holds ○ when the total equals the breakdown sum and × otherwise, while page number, sheet name
' and error code identify which check produced the row.
Partial Public Class ClsCheck

#Region "事業状況報告（年報）"

    ''' <summary>
    ''' g選択 picks the scope: 0 checks only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 checks every insurer
    ''' flagged SEL=1 in 保険者マスタ. Any other value matches neither branch and yields no rows. Returns
    ''' True when done, and failures arrive as exceptions.
    ''' </summary>
    Public Function J06003CHK(g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim cmd As String = ""

        cmd = "SELECT "
        cmd = cmd & " tb1.NENDO As tb1_NENDO"
        cmd = cmd & ", tb1.TUKI As tb1_TUKI"
        cmd = cmd & ", tb1.TCD As tb1_TCD"
        cmd = cmd & ", tb1.HCD As tb1_HCD"
        cmd = cmd & ", tb2.J5191 As tb2_J5191"
        cmd = cmd & ", tb2.J1191 As tb2_J1191"
        cmd = cmd & ", tb2.J2191 As tb2_J2191"
        cmd = cmd & ", tb2.J3191 As tb2_J3191"
        cmd = cmd & ", tb2.J4191 As tb2_J4191"
        cmd = cmd & " FROM JISY07001 As tb1 "
        ' The join pairs each tb1 row with its tb2 row on year, prefecture, insurer and DIV, so
        ' the DIV filter below narrows both tables at once.
        cmd = cmd & " INNER JOIN JISY07002 As tb2 On tb1.NENDO = " &
                                " tb2.NENDO AND tb1.TCD = " &
                                " tb2.TCD AND tb1.HCD = " &
                                " tb2.HCD AND tb1.DIV = " &
                                " tb2.DIV"

        ' SQL AND binds tighter than OR. With g選択=0 the clause reads (HCD=insurer AND 0=0) OR
        ' (SEL=1 AND 0=1), which leaves only the single-insurer branch; with 1, only the master
        ' SEL flag matters. An insurer with no master row gives a NULL comparison and drops out.
        ' The literal 001 is the number 1, so the range is 1–299. DIV=02 separates this check's
        ' rows from the DIV=03 rows that J06004CHK reads.
        cmd = cmd & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 AND tb1.DIV=02 "

        ' False is set first, but the Catch rethrows, so a caller sees either True or an
        ' exception.
        J06003CHK = False
        Try
            dr = dbj.ExecuteSql2(cmd)
            If dr.HasRows = True Then
                Do Until dr.Read = False
                    Dim wkNendo As Date = CDate(dr!tb1_NENDO)

                    '事業状況報告（年報）（要支援者認定）
                    OUTCNT += 1
                    ' ReDim Preserve may only grow the last dimension, so rows are indexed by the
                    ' second subscript. The first bound must stay 400 in every check that writes
                    ' to this array.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr!tb1_NENDO                '年度
                    If IsDBNull(dr!tb1_TUKI) = False Then
                        HJERRW(1, OUTCNT) = dr!tb1_TUKI            '月
                    Else
                        ' A null month is stored as an empty string, so this cell never holds
                        ' DBNull.
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr!tb1_TCD      '都道府県番号
                    HJERRW(3, OUTCNT) = dr!tb1_HCD      '保険者番号
                    HJERRW(4, OUTCNT) = 704                         'エラーページ番号
                    HJERRW(5, OUTCNT) = "様式第６（その３）"        'エラーシート名
                    HJERRW(6, OUTCNT) = "EJ06341"                   'エラーコード
                    ' Val yields a Double, and "#,0" adds group separators with no decimals; for
                    ' example, 12345 becomes "12,345".
                    HJERRW(86, OUTCNT) = Val(dr!tb2_J5191 + 0).ToString("#,0")                         ' 1）
                    HJERRW(166, OUTCNT) = Val(dr!tb2_J1191 + dr!tb2_J2191 + dr!tb2_J3191 + dr!tb2_J4191 + 0).ToString("#,0")                         ' 2）
                    ' Worked example: J5191=1200 with J1191..J4191 = 300, 400, 200 and 300 sums to
                    ' 1200, so the row gets ○. If J4191 were 250, the sum would be 1150 and the
                    ' row would get ×. The comparison uses the raw column values, not the
                    ' formatted strings above.
                    HJERRW(246, OUTCNT) = If(dr!tb2_J5191 + 0 = dr!tb2_J1191 + dr!tb2_J2191 + dr!tb2_J3191 + dr!tb2_J4191 + 0, "○", "×")
                Loop
            End If
            ' Clearing dr after disposing keeps the Finally block from disposing it a second time.
            ' On an exception path, Finally does the disposal instead.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("J06003CHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        J06003CHK = True
    End Function

    ''' <summary>
    ''' Same flow as J06003CHK, but with DIV=03 and a two-column breakdown (J2191, J3191) instead of
    ''' four.
    ''' </summary>
    Public Function J06004CHK(g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim cmd As String = ""

        cmd = "SELECT "
        cmd = cmd & " tb1.NENDO As tb1_NENDO"
        cmd = cmd & ", tb1.TUKI As tb1_TUKI"
        cmd = cmd & ", tb1.TCD As tb1_TCD"
        cmd = cmd & ", tb1.HCD As tb1_HCD"
        cmd = cmd & ", tb2.J5191 As tb2_J5191"
        cmd = cmd & ", tb2.J2191 As tb2_J2191"
        cmd = cmd & ", tb2.J3191 As tb2_J3191"
        cmd = cmd & " FROM JISY07001 As tb1 "
        cmd = cmd & " INNER JOIN JISY07002 As tb2 On tb1.NENDO = " &
                                " tb2.NENDO AND tb1.TCD = " &
                                " tb2.TCD AND tb1.HCD = " &
                                " tb2.HCD AND tb1.DIV = " &
                                " tb2.DIV"

        ' Scope and insurer-range rules match J06003CHK, and DIV=03 picks the other half of the
        ' joined data.
        cmd = cmd & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 AND tb1.DIV=03 "

        J06004CHK = False
        Try
            dr = dbj.ExecuteSql2(cmd)
            If dr.HasRows = True Then
                Do Until dr.Read = False
                    Dim wkNendo As Date = CDate(dr!tb1_NENDO)

                    '事業状況報告（年報）（要介護認定）
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr!tb1_NENDO                '年度
                    If IsDBNull(dr!tb1_TUKI) = False Then
                        HJERRW(1, OUTCNT) = dr!tb1_TUKI            '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr!tb1_TCD      '都道府県番号
                    HJERRW(3, OUTCNT) = dr!tb1_HCD      '保険者番号
                    HJERRW(4, OUTCNT) = 705                         'エラーページ番号
                    HJERRW(5, OUTCNT) = "様式第６（その４）"        'エラーシート名
                    HJERRW(6, OUTCNT) = "EJ06441"                   'エラーコード
                    HJERRW(86, OUTCNT) = Val(dr!tb2_J5191 + 0).ToString("#,0")                         ' 1）
                    HJERRW(166, OUTCNT) = Val(dr!tb2_J2191 + dr!tb2_J3191 + 0).ToString("#,0")                         ' 2）
                    ' For example, J5191=500 with J2191=320 and J3191=180 gives 500=500 and ○.
                    ' J1191 and J4191 are not read by this check.
                    HJERRW(246, OUTCNT) = If(dr!tb2_J5191 + 0 = dr!tb2_J2191 + dr!tb2_J3191 + 0, "○", "×")
                Loop
            End If
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            Throw New Exception("J06004CHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        J06004CHK = True
    End Function

    ''' <summary>
    ''' Reads the single table JISY07002A with no join and no DIV filter, so the total and all four
    ''' breakdown columns come from the same row, hence the tb1_ aliases.
    ''' </summary>
    Public Function J06005CHK(g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim cmd As String = ""

        cmd = "SELECT "
        cmd = cmd & " tb1.NENDO As tb1_NENDO"
        cmd = cmd & ", tb1.TUKI As tb1_TUKI"
        cmd = cmd & ", tb1.TCD As tb1_TCD"
        cmd = cmd & ", tb1.HCD As tb1_HCD"
        cmd = cmd & ", tb1.J5191 As tb1_J5191"
        cmd = cmd & ", tb1.J1191 As tb1_J1191"
        cmd = cmd & ", tb1.J2191 As tb1_J2191"
        cmd = cmd & ", tb1.J3191 As tb1_J3191"
        cmd = cmd & ", tb1.J4191 As tb1_J4191"
        cmd = cmd & " FROM JISY07002A As tb1 "

        ' Same scope and insurer-range rules as J06003CHK, minus the DIV condition.
        cmd = cmd & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J06005CHK = False
        Try
            dr = dbj.ExecuteSql2(cmd)
            If dr.HasRows = True Then
                Do Until dr.Read = False
                    Dim wkNendo As Date = CDate(dr!tb1_NENDO)

                    '状況報告（年報）（要介護認定件数（平成27年４月以降に行われた要介護認定のうち、直近の要介護認定の有効期間に係るもの））
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr!tb1_NENDO                '年度
                    If IsDBNull(dr!tb1_TUKI) = False Then
                        HJERRW(1, OUTCNT) = dr!tb1_TUKI            '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr!tb1_TCD      '都道府県番号
                    HJERRW(3, OUTCNT) = dr!tb1_HCD      '保険者番号
                    HJERRW(4, OUTCNT) = 706                         'エラーページ番号
                    HJERRW(5, OUTCNT) = "様式第６（その５）"        'エラーシート名
                    HJERRW(6, OUTCNT) = "EJ06541"                   'エラーコード
                    HJERRW(86, OUTCNT) = Val(dr!tb1_J5191 + 0).ToString("#,0")                         ' 1）
                    HJERRW(166, OUTCNT) = Val(dr!tb1_J1191 + dr!tb1_J2191 + dr!tb1_J3191 + dr!tb1_J4191 + 0).ToString("#,0")                         ' 2）
                    ' Same ○/× rule as J06003CHK, applied to J1191 through J4191 of the same table
                    ' row.
                    HJERRW(246, OUTCNT) = If(dr!tb1_J5191 + 0 = dr!tb1_J1191 + dr!tb1_J2191 + dr!tb1_J3191 + dr!tb1_J4191 + 0, "○", "×")
                Loop
            End If
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            Throw New Exception("J06005CHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        J06005CHK = True
    End Function

    ''' <summary>
    ''' Identical to J06005CHK except that it reads JISY07002B and tags rows with page 707, sheet
    ''' その６ and code EJ06641.
    ''' </summary>
    Public Function J06006CHK(g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim cmd As String = ""

        cmd = "SELECT "
        cmd = cmd & " tb1.NENDO As tb1_NENDO"
        cmd = cmd & ", tb1.TUKI As tb1_TUKI"
        cmd = cmd & ", tb1.TCD As tb1_TCD"
        cmd = cmd & ", tb1.HCD As tb1_HCD"
        cmd = cmd & ", tb1.J5191 As tb1_J5191"
        cmd = cmd & ", tb1.J1191 As tb1_J1191"
        cmd = cmd & ", tb1.J2191 As tb1_J2191"
        cmd = cmd & ", tb1.J3191 As tb1_J3191"
        cmd = cmd & ", tb1.J4191 As tb1_J4191"
        cmd = cmd & " FROM JISY07002B As tb1 "


        ' Same filter as J06005CHK. Without a DIV condition, every row in range for the year,
        ' prefecture and scope produces an output row.
        cmd = cmd & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        J06006CHK = False
        Try
            dr = dbj.ExecuteSql2(cmd)
            If dr.HasRows = True Then
                Do Until dr.Read = False
                    Dim wkNendo As Date = CDate(dr!tb1_NENDO)

                    '事業状況報告（年報）（要介護認定件数（平成27年３月以前に行われた要介護認定のうち、直近の要介護認定の有効期間に係るもの））
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr!tb1_NENDO                '年度
                    If IsDBNull(dr!tb1_TUKI) = False Then
                        HJERRW(1, OUTCNT) = dr!tb1_TUKI            '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr!tb1_TCD      '都道府県番号
                    HJERRW(3, OUTCNT) = dr!tb1_HCD      '保険者番号
                    HJERRW(4, OUTCNT) = 707                         'エラーページ番号
                    HJERRW(5, OUTCNT) = "様式第６（その６）"        'エラーシート名
                    HJERRW(6, OUTCNT) = "EJ06641"                   'エラーコード
                    HJERRW(86, OUTCNT) = Val(dr!tb1_J5191 + 0).ToString("#,0")                         ' 1）
                    HJERRW(166, OUTCNT) = Val(dr!tb1_J1191 + dr!tb1_J2191 + dr!tb1_J3191 + dr!tb1_J4191 + 0).ToString("#,0")                         ' 2）
                    HJERRW(246, OUTCNT) = If(dr!tb1_J5191 + 0 = dr!tb1_J1191 + dr!tb1_J2191 + dr!tb1_J3191 + dr!tb1_J4191 + 0, "○", "×")
                Loop
            End If
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            Throw New Exception("J06006CHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        J06006CHK = True
    End Function

#End Region


End Class
