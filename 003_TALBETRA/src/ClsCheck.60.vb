' Reads the year's attached-table count records for the current prefecture, either for one insurer
' or for every insurer whose SEL is 1 in 保険者マスタ, and appends one row per record to the shared
' HJERRW grid, advancing OUTCNT. Each row holds year, a date built from the year and CHKKEY,
' codes, form number 451, an error code and a ○/×/△ mark comparing J0010 with J0011.
Option Strict Off
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsCheck

    ''' <summary>
    ''' 入力チェック附表（７－３（その２））
    ''' </summary>
    ''' <remarks>
    ''' 付表計数レコードのチェックを行う。
    ''' </remarks>
    Public Function J07032FCHK(g選択 As Integer) As Boolean
        Dim objcmdj As OdbcDataReader = Nothing 'ｺﾏﾝﾄﾞｵﾌﾞｼﾞｪｸﾄ
        Dim strSQKj As String = "" 'ＳＱＬ分
        strSQKj = "SELECT "
        strSQKj &= " tb1.NENDO As tb1_NENDO"
        strSQKj &= ", tb1.CHKKEY As tb1_CHKKEY"
        strSQKj &= ", tb1.TCD As tb1_TCD"
        strSQKj &= ", tb1.HCD As tb1_HCD"
        strSQKj &= ", tb1.J0010 As tb1_J0010"
        strSQKj &= ", tb1.J0011 As tb1_J0011"
        strSQKj &= " FROM JISY08F111 As tb1 "
        strSQKj &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        strSQKj &= " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 is spliced in as a literal, so 0 keeps only the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ insurer and 1 keeps
        ' insurers flagged SEL=1.
        strSQKj &= " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0"
        strSQKj &= " OR ("
        strSQKj &= "select SEL "
        strSQKj &= "from 保険者マスタ "
        strSQKj &= "where TCD=tb1.TCD "
        strSQKj &= "AND HCD=tb1.HCD)=1"
        strSQKj &= " AND " & g選択 & "=1"
        strSQKj &= "))"
        strSQKj &= " AND tb1.HCD between 001 AND 887 "

        J07032FCHK = False

        Try
            'データリーダー作成
            objcmdj = dbj.ExecuteSql2(strSQKj)

            '検索されたレコード分繰返し
            If objcmdj.HasRows Then
                While objcmdj.Read

                    Dim wk_NENDO As Date = objcmdj("tb1_NENDO")               '年度
                    '診療(介護予防・日常生活)費用額の「円」単位額
                    Dim wk_J0011 As Decimal = If(objcmdj("tb1_J0010") = "" And objcmdj("tb1_J0011") <> 0, 1, 0)   '費用額
                    '診療(介護予防・日常生活)費用額の「千円」単位額
                    Dim wk_J0010 As Decimal = If(objcmdj("tb1_J0010") <> "" And objcmdj("tb1_J0011") = 0, 1, 0)   '費用額
                    Dim wk_KEY As Decimal

                    OUTCNT += 1                                      '１レコードのエラー数を加算
                    ' ReDim Preserve can only grow the last dimension, so the record counter is
                    ' the second index while the 401 columns stay fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = objcmdj("tb1_NENDO")
                    ' CHKKEY must hold at least 17 characters, or SubString throws and the error
                    ' is rewrapped below.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(objcmdj("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = objcmdj("tb1_TCD")
                    HJERRW(3, OUTCNT) = objcmdj("tb1_HCD")
                    HJERRW(4, OUTCNT) = 451
                    HJERRW(5, OUTCNT) = "様式第７－３（その２）附表"
                    ' Any filled field gives EJ73F01, even when both are filled and the mark is ○.
                    HJERRW(6, OUTCNT) = If(objcmdj("tb1_J0010") = "" And objcmdj("tb1_J0011") = 0, "", "EJ73F01")

                    HJERRW(86, OUTCNT) = objcmdj("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(objcmdj("tb1_J0011")).ToString("#,0")
                    wk_KEY = wk_J0011 + wk_J0010
                    ' For example, J0010 "" with J0011 500 gives wk_J0011 1 and ×, while both
                    ' empty or both filled give ○.
                    HJERRW(246, OUTCNT) = If(wk_KEY = 0, "○", If(wk_J0011 = 1, "×",
                                             If(wk_J0010 = 1, "△", "")))

                End While
            End If
            objcmdj.Dispose()
            objcmdj = Nothing

        Catch ex As Exception
            Throw New Exception("J07032FCHK " & ex.Message, ex)
        Finally
            ' Disposes the reader only when an exception skipped the normal disposal above.
            If Not objcmdj Is Nothing Then
                objcmdj.Dispose()
            End If
        End Try
        J07032FCHK = True
    End Function
End Class
