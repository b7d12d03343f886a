' Checks each JISY09F21A row for the current year and prefecture for consistency between J0010 and
' J0011, and appends one column per row to the shared HJERRW grid. The shared OUTCNT counter is
' advanced for each appended row. g選択 chooses the insurer scope.
Imports TALBETRA.fmMain
Imports TALBETRA.ClsCom
Imports TALBETRA.csBinaryValue
Imports System.Data.Odbc
Imports TALBETRA.Modules

Partial Public Class ClsCheck

    '保険者マスタ番号(振興局)
    '保険者マスタ番号(保健者)
    '年度



#Region "チェック関数"

    Function J08022FCHK(ByVal g選択 As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.CHKKEY As tb1_CHKKEY"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0010 As tb1_J0010"
        strSQL += ", tb1.J0011 As tb1_J0011"


        strSQL += " FROM JISY09F21A As tb1 "
        ' g選択 0 keeps only the current HCD; 1 keeps each HCD whose 保険者マスタ SEL is 1. Both modes
        ' also require HCD 300–887.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "

        'SQL作成
        '********************
        J08022FCHK = False
        Try

            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows Then
                While dbReader.Read

                    Dim WNENDO As Date = dbReader("tb1_NENDO")

                    Dim err2 As Decimal
                    Dim err6 As Decimal


                    ' err2 marks a nonzero J0011 with an empty J0010, and err6 marks a filled
                    ' J0010 with a zero J0011. For example, "" and 5 gives err2=1, err6=0.
                    err2 = If(dbReader("tb1_J0010") = "" And dbReader("tb1_J0011") <> 0, 1, 0)
                    err6 = If(dbReader("tb1_J0010") <> "" And dbReader("tb1_J0011") = 0, 1, 0)

                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so each row is a new column
                    ' at index OUTCNT.
                    ReDim Preserve HJERRW(400, OUTCNT)


                    HJERRW(0, OUTCNT) = dbReader("tb1_NENDO")
                    ' Val of the two characters starting at zero-based index 15 of CHKKEY is
                    ' passed to HIdukeWA with the year date.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(dbReader("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = dbReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = dbReader("tb1_HCD")
                    HJERRW(4, OUTCNT) = 656
                    HJERRW(5, OUTCNT) = "様式第８－２（その２）附表"
                    HJERRW(6, OUTCNT) = If(dbReader("tb1_J0010") = "" And dbReader("tb1_J0011") = 0, "", "EJ82F01")

                    HJERRW(86, OUTCNT) = dbReader("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(dbReader("tb1_J0011")).ToString("#,0")
                    ' The two flags cannot both be 1, so the mark is ○ for none, × for err2, △ for
                    ' err6.
                    HJERRW(246, OUTCNT) = If((err2 + err6) = 0, "○", If(err2 = 1, "×", If(err6 = 1, "△", "")))

                End While
            End If

            dbReader.Dispose()
            dbReader = Nothing

        Catch ex As Exception
            Throw New Exception("J08022FCHK " + ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try
        J08022FCHK = True
    End Function

#End Region

End Class
