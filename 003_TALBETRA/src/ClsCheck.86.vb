' Reads the JISY09F31 rows for the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and appends
' one column per row to the shared HJERRW array, counted by OUTCNT, marking whether J0010 and
' J0011 agree.
Partial Public Class ClsCheck

    'チェックリスト

    ' ***********************************************************************************
    ' 機能      : JISY09F31テーブルからチェックリストを抽出
    '
    ' 返り値    : True     = 成功
    '             False    = 失敗
    '
    ' 機能説明  : JISY09F31テーブルから様式第８－３（その１）附表のチェック結果を抽出
    ' ***********************************************************************************
    Public Function J08031FCHK(g選択 As Integer) As Boolean
        J08031FCHK = False
        Dim myAdp As Odbc.OdbcDataReader = Nothing
        Dim mySql As String = ""
        mySql = "SELECT "
        mySql = mySql & " tb1.NENDO As tb1_NENDO"
        mySql = mySql & ", tb1.CHKKEY As tb1_CHKKEY"
        mySql = mySql & ", tb1.TCD As tb1_TCD"
        mySql = mySql & ", tb1.HCD As tb1_HCD"
        mySql = mySql & ", tb1.J0010 As tb1_J0010"
        mySql = mySql & ", tb1.J0011 As tb1_J0011"
        mySql = mySql & " FROM JISY09F31 As tb1 "
        ' With g選択=0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; with g選択=1, insurers whose 保険者マスタ SEL
        ' is 1; other values match nothing.
        mySql = mySql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "
        Try
            myAdp = dbj.ExecuteSql2(mySql)
            If myAdp.HasRows Then
                While myAdp.Read
                    Dim w_NENDO As Date = myAdp("tb1_NENDO")
                    Dim wERR1 As Decimal = If(CBool(myAdp("tb1_J0010") = "" And myAdp("tb1_J0011") <> 0), 1, 0)
                    Dim wERR2 As Decimal = If(CBool(myAdp("tb1_J0010") <> "" And myAdp("tb1_J0011") = 0), 1, 0)
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, so each record is a column
                    ' and OUTCNT is raised first.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = myAdp("tb1_NENDO")
                    ' Takes characters 16–17 of CHKKEY as a number; a key shorter than 17
                    ' characters throws.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(myAdp("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = myAdp("tb1_TCD")
                    HJERRW(3, OUTCNT) = myAdp("tb1_HCD")
                    HJERRW(4, OUTCNT) = 658
                    HJERRW(5, OUTCNT) = "様式第８－３（その１）附表"
                    ' Blank only when J0010 is empty and J0011 is zero; a row with both filled
                    ' still gets "EJ83F01".
                    HJERRW(6, OUTCNT) = If(CBool(myAdp("tb1_J0010") = "" And myAdp("tb1_J0011") = 0), "", "EJ83F01")
                    HJERRW(86, OUTCNT) = myAdp("tb1_J0010")
                    ' For example, 12345 becomes "12,345".
                    HJERRW(166, OUTCNT) = Val(myAdp("tb1_J0011")).ToString("#,0")

                    ' ○ when both are empty/zero or both are filled, × when J0010 is empty but
                    ' J0011 is nonzero, △ when J0010 is filled but J0011 is zero.
                    HJERRW(246, OUTCNT) = (If(wERR1 + wERR2 = 0, "○", (If(wERR1 = 1, "×", (If(wERR2 = 1, "△", ""))))))
                End While
            End If
            myAdp.Dispose()
            myAdp = Nothing
        Catch ex As Exception
            Throw New Exception("J08031FCHK " & ex.Message, ex)
        Finally
            If myAdp IsNot Nothing Then
                myAdp.Dispose()
            End If
        End Try
        ' Failures throw instead, so the function never returns False.
        J08031FCHK = True
    End Function

End Class
