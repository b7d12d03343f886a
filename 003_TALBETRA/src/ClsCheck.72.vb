' Checks the fiscal-year rows of JISY08F41 for the current prefecture and adds one error-report
' column per row to HJERRW, advancing the shared counter OUTCNT. Callers read HJERRW and OUTCNT
' after it returns.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    '------------------------------------
    'ｴﾗｰ関連

    '汎用----------------------------------------------------------------------------
    Public Function J07041FCHK(ByVal g選択 As Integer) As Boolean
        '存在チェック
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlNnn As String = ""
        SqlNnn = ""
        SqlNnn = "SELECT "
        SqlNnn = SqlNnn + " tb1.NENDO As tb1_NENDO"
        SqlNnn = SqlNnn & ", tb1.CHKKEY As tb1_CHKKEY"
        SqlNnn = SqlNnn & ", tb1.TCD As tb1_TCD"
        SqlNnn = SqlNnn & ", tb1.HCD As tb1_HCD"
        SqlNnn = SqlNnn & ", tb1.J0010 As tb1_J0010"
        SqlNnn = SqlNnn & ", tb1.J0011 As tb1_J0011"
        SqlNnn = SqlNnn & " FROM JISY08F41 As tb1 "
        ' g選択 is written into the SQL as a literal: 0 keeps only the current insurer, and 1 keeps
        ' every insurer whose SEL in 保険者マスタ is 1. Either way HCD must be from 1 to 887.
        SqlNnn = SqlNnn + " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "
        '保険者及び年度が対象
        J07041FCHK = False
        Try
            dr = dbj.ExecuteSql2(SqlNnn)
            If dr.HasRows Then
                While dr.Read()
                    Dim wNENDO As Date = dr("tb1_NENDO")
                    ' For example, J0010 "" with J0011 5 gives 数=1 and mark ×, while J0010
                    ' non-empty with J0011 0 gives データ無=1 and mark △.
                    Dim 数 As Decimal = If(dr("tb1_J0010") = "" And dr("tb1_J0011") <> 0, 1, 0)
                    Dim データ無 As Decimal = If(dr("tb1_J0010") <> "" And dr("tb1_J0011") = 0, 1, 0)
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so rows are indexed by
                    ' OUTCNT and the 401 fields stay fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")                     ''年度
                    ' The number in CHKKEY characters 16–17 is passed to HIdukeWA together with
                    ' the year as yyyyMMdd.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(dr("tb1_CHKKEY").SubString(15, 2)), "D")    '行ｷｰ
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")                       '都道府県番号
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")                       '保険者番号
                    HJERRW(4, OUTCNT) = CStr(551)    'ＣＳＶデータ番号(=ｴﾗｰ番号)
                    HJERRW(5, OUTCNT) = "様式第７－４（その１）附表"                  '様式名
                    ' The item name is left blank when J0010 is empty and J0011 is zero.
                    HJERRW(6, OUTCNT) = If(dr("tb1_J0010") = "" And dr("tb1_J0011") = 0, "", "EJ74F01") '項目名
                    HJERRW(86, OUTCNT) = dr("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(dr("tb1_J0011")).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(数 + データ無 = 0, "○", If(数 = 1, "×", If(データ無 = 1, "△", "")))
                End While
            End If
            dr.Dispose()
            dr = Nothing
            Exit Try
        Catch ex As Exception
            Throw New Exception("J07041FCHK " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' True is reached only when no exception occurred, since failures are rethrown with the
        ' method name prefixed.
        J07041FCHK = True
    End Function

End Class
