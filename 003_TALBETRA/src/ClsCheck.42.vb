' Checks one annex form's rows, where the pairing of the J0010 text and the J0011 amount must be
' consistent, and adds one column per row to the shared HJERRW grid. OUTCNT also carries over
' between calls, so results from successive calls to J070221FCHK pile up in one grid. The g区分
' argument picks both the rows to read and the labels written into the grid.
Option Explicit On
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class ClsCheck
    '20191025 ADD BEGIN ------------------------------
    Public Function J070221FCHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        Dim cmdj As OdbcDataReader = Nothing
        Dim Sql, WrkSql As String, rtn As Boolean
        Dim NENDO As DateTime
        Dim NG1j As Decimal 'チェックエラー番号1用
        Dim NG2j As Decimal 'チェックエラー番号2用
        'SQL文の組み立て
        Sql = ""
        Sql = "SELECT "
        Sql = Sql & " tb1.NENDO As tb1_NENDO"
        Sql = Sql & ", tb1.CHKKEY As tb1_CHKKEY"
        Sql = Sql & ", tb1.TCD As tb1_TCD"
        Sql = Sql & ", tb1.HCD As tb1_HCD"
        Sql = Sql & ", tb1.J0010 As tb1_J0010"
        Sql = Sql & ", tb1.J0011 As tb1_J0011"
        Sql = Sql & " FROM JISY08KF721 As tb1 "
        ' With g選択=0 only the single HCD from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read. With g選択=1 every HCD whose
        ' master row has SEL=1 is read. Either way HCD must lie in 300–887. Quotes in g区分 are
        ' doubled before it goes into the SQL text.
        Sql = Sql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        rtn = False
        Try
            WrkSql = Sql
            cmdj = dbj.ExecuteSql2(Sql)
            If cmdj.HasRows = True Then     'Chk Traget Data Exists
                '   TARGET LOOP
                Do Until cmdj.Read = False
                    NENDO = cmdj("tb1_NENDO")
                    '    チェックエラー番号1セット(計算式)
                    'チェックエラー番号1：(J0010=空))AND(J0011<>空) ※データがない場合（空の場合）を対象とする
                    NG1j = If(cmdj("tb1_J0010") = "" And cmdj("tb1_J0011") <> 0, 1, 0)
                    ' ***** ERROR FORMAT エラーがあればここで編集を行う *****
                    '    チェックエラー番号2セット(計算式)
                    'チェックエラー番号2：(J0010<>空))AND(J0011=空)
                    NG2j = If(cmdj("tb1_J0010") <> "" And cmdj("tb1_J0011") = 0, 1, 0)
                    ' ***** ERROR FORMAT エラーがあればここで編集を行う *****

                    '    エラーが発生した時点でＯＵＴテーブルへの作成を行う
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the grid keeps 401 fixed
                    ' fields and gains one column per row.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = cmdj("tb1_NENDO")
                    ' Val reads the two characters at offset 15 of CHKKEY. That value goes to
                    ' HIdukeWA along with gﾈﾝﾄﾞ reformatted as yyyyMMdd.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(cmdj("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = cmdj("tb1_TCD")
                    HJERRW(3, OUTCNT) = cmdj("tb1_HCD")
                    ' The numbers for 7221 to 722A rise by 2 per form, from 253 to 271. Any other
                    ' category leaves both fields blank.
                    Select Case g区分 'エラーを起票した区分のチェック
                        Case "7221"
                            HJERRW(4, OUTCNT) = 253
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－１）附表"
                        Case "7222"
                            HJERRW(4, OUTCNT) = 255
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－２）附表"
                        Case "7223"
                            HJERRW(4, OUTCNT) = 257
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－３）附表"
                        Case "7224"
                            HJERRW(4, OUTCNT) = 259
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－４）附表"
                        Case "7225"
                            HJERRW(4, OUTCNT) = 261
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－５）附表"
                        Case "7226"
                            HJERRW(4, OUTCNT) = 263
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－６）附表"
                        Case "7227"
                            HJERRW(4, OUTCNT) = 265
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－７）附表"
                        Case "7228"
                            HJERRW(4, OUTCNT) = 267
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－８）附表"
                        Case "7229"
                            HJERRW(4, OUTCNT) = 269
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－９）附表"
                        Case "722A"
                            HJERRW(4, OUTCNT) = 271
                            HJERRW(5, OUTCNT) = "様式第７－２（その２－10）附表"
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select
                    ' The code stays blank only when J0010 is blank and J0011 is 0, which is the
                    ' row with no data.
                    HJERRW(6, OUTCNT) = If(cmdj("tb1_J0010") = "" And cmdj("tb1_J0011") = 0, "", "EJ72F01")

                    'エラー内容１（1行目）
                    HJERRW(86, OUTCNT) = CType(cmdj("tb1_J0010"), String)
                    'エラー内容２（2行目）
                    HJERRW(166, OUTCNT) = Val(cmdj("tb1_J0011")).ToString("#,0")
                    'エラー内容３（3行目）
                    HJERRW(246, OUTCNT) = If(((NG1j + NG2j) = 0), "○", If((NG1j = 1), "×", If((NG2j = 1), "△", "")))
                Loop
            End If
            cmdj.Dispose()
            cmdj = Nothing
        Catch ex As Exception
            ' The error is rethrown with the method name and category added in front, and the
            ' original exception is kept as the inner one.
            Throw New Exception("J070221FCHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            If Not cmdj Is Nothing Then
                cmdj.Dispose()
                cmdj = Nothing
            End If
        End Try
        ' True is returned whenever no exception occurred, even if no rows were read.
        rtn = True
        J070221FCHK = rtn
    End Function
    '20191025 ADD END --------------------------------
End Class
