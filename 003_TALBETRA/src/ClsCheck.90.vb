' Reads this year's form 8-4 supplementary-table rows for the current prefecture and appends one
' result column per row to the shared HJERRW array, advancing the shared counter OUTCNT. The
' caller must set gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ first, and HJERRW and OUTCNT carry
' results between check functions.
Partial Public Class ClsCheck

#Region "★★★★★ J0804FCHK ★★★★★"
    Public Function J0804FCHK(g選択 As Integer) As Boolean
        Dim mySq As Odbc.OdbcDataReader = Nothing
        Dim SQLcmd As String = ""
        'SQL文作成
        SQLcmd = "SELECT "
        SQLcmd &= " tb1.NENDO As tb1_NENDO"
        SQLcmd &= ", tb1.CHKKEY As tb1_CHKKEY"
        SQLcmd &= ", tb1.TCD As tb1_TCD"
        SQLcmd &= ", tb1.HCD As tb1_HCD"
        SQLcmd &= ", tb1.J0010 As tb1_J0010"
        SQLcmd &= ", tb1.J0011 As tb1_J0011"
        SQLcmd &= " FROM JISY09F41 As tb1 "

        ' With g選択=0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; with 1, every insurer whose SEL in
        ' 保険者マスタ is 1 matches; any other value matches no rows.
        SQLcmd &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "

        J0804FCHK = False
        Try
            mySq = dbj.ExecuteSql2(SQLcmd)
            If mySq.HasRows Then
                While mySq.Read
                    Dim nendo As Date = mySq("tb1_NENDO")
                    ' 値 is 1 when J0010 is empty but J0011 is nonzero, and 未 is 1 when J0010 is
                    ' filled but J0011 is 0, so at most one of them is 1.
                    Dim 値 As Decimal = If((mySq("tb1_J0010") = "" And mySq("tb1_J0011") <> 0), 1, 0)
                    Dim 未 As Decimal = If((mySq("tb1_J0010") <> "" And mySq("tb1_J0011") = 0), 1, 0)
                    OUTCNT += 1
                    ' Preserve can resize only the last dimension, so each row becomes a new
                    ' column, with 401 slots per column.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    'HJERRW(0,..) 会計年度
                    HJERRW(0, OUTCNT) = mySq("tb1_NENDO")
                    'HJERRW(1,..) 作成日付+エラーコード-枝番
                    HJERRW(1, OUTCNT) = HIdukeWA(DateTime.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(mySq("tb1_CHKKEY").SubString(15, 2)), "D")
                    'HJERRW(2,..) 都道府県
                    HJERRW(2, OUTCNT) = mySq("tb1_TCD")
                    'HJERRW(3,..) 保険者
                    HJERRW(3, OUTCNT) = mySq("tb1_HCD")
                    'HJERRW(4,..) 様式コード
                    HJERRW(4, OUTCNT) = 662  '様式コード 様式番号８－４附表
                    'HJERRW(5,..) 様式名
                    HJERRW(5, OUTCNT) = "様式第８－４附表"
                    'HJERRW(6,..) エラーnoリスト
                    HJERRW(6, OUTCNT) = If((mySq("tb1_J0010") = "" And mySq("tb1_J0011") = 0), "", "EJ84F01")
                    'HJERRW(86,..) J0010 書式(正)
                    HJERRW(86, OUTCNT) = mySq("tb1_J0010")
                    'HJERRW(166,..) J0011 編成・再編成年月日(正)
                    HJERRW(166, OUTCNT) = Val(mySq("tb1_J0011")).ToString("#,0")
                    'HJERRW(246,..) チェック区分
                    HJERRW(246, OUTCNT) = If(値 + 未 = 0, "○", If(値 = 1, "×", If(未 = 1, "△", "")))
                End While
            End If
            ' Setting the reader to Nothing keeps the Finally block from disposing it a second
            ' time.
            mySq.Dispose() : mySq = Nothing
        Catch ex As Exception
            ' The function name is prefixed so the caller can tell which check failed.
            Throw New Exception("J0804FCHK " & ex.Message, ex)
        Finally
            If mySq IsNot Nothing Then
                mySq.Dispose()
            End If
        End Try
        ' Returns True on every run that finishes, even when no rows were found.
        Return True
    End Function
#End Region

End Class
