' Checks the JISY08KF721 rows for one year, prefecture and KBN value, and appends one result row
' per record to the shared HJERRW array, advancing the shared OUTCNT counter. J070211FCHK builds
' its query from the shared gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values and reads the rows
' through dbj.ExecuteSql2. For each row it compares J0010 with J0011 to pick a status mark. Rows
' go after whatever OUTCNT already holds, so successive calls add to the same array.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' 02_(7)3　短期入所療養介護
    ''' </summary>
    ''' <param name="g選択">0.すべて 1.県レコード</param>
    Public Function J070211FCHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        Dim DR As OdbcDataReader = Nothing
        Dim SQL As String = ""

        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.CHKKEY As tb1_CHKKEY"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0010 As tb1_J0010"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & " FROM JISY08KF721 As tb1 "
        SQL = SQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND "
        SQL = SQL & "tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND "
        ' In SQL, AND binds tighter than OR. With g選択=0 the test becomes (HCD=gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND
        ' 0=0) OR (SEL=1 AND 0=1), which keeps only that one HCD. With g選択=1 the first branch
        ' fails, and a row is kept for any HCD whose 保険者マスタ SEL is 1.
        SQL = SQL & "((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR "
        SQL = SQL & "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND "
        SQL = SQL & "tb1.HCD between 300 AND 887 AND "
        ' Single quotes in g区分 are doubled so the value stays one string literal. A Nothing g区分
        ' matches KBN = ''.
        SQL = SQL & "tb1.KBN = '" & If(g区分, "").Replace("'", "''") & "'"

        ' Any failure is rethrown below, so a normal return always yields True.
        J070211FCHK = False

        Try
            DR = dbj.ExecuteSql2(SQL)

            If DR.HasRows = True Then

                Do Until DR.Read <> True
                    Dim WW_NENDO As Date = DR.Item("tb1_NENDO")
                    ' The two flags never both equal 1, because one needs J0010 empty and the
                    ' other needs it non-empty. For example, J0010="" with J0011=5 sets only
                    ' ｴﾗｰA_1, and J0010="X" with J0011=0 sets only ｴﾗｰA_2.
                    Dim ｴﾗｰA_1 As Decimal = If(DR.Item("tb1_J0010") = "" And DR.Item("tb1_J0011") <> 0, 1, 0)
                    Dim ｴﾗｰA_2 As Decimal = If(DR.Item("tb1_J0010") <> "" And DR.Item("tb1_J0011") = 0, 1, 0)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. Rows therefore use the
                    ' second subscript, the 401 columns stay fixed, and earlier rows survive the
                    ' resize.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = DR.Item("tb1_NENDO")
                    ' Characters at zero-based offset 15, length 2, of CHKKEY are converted with
                    ' Val and passed to HIdukeWA along with the year as yyyyMMdd. Val yields 0 for
                    ' non-numeric text.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(DR.Item("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = DR.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = DR.Item("tb1_HCD")

                    ' Each KBN value maps to a form code and a form title. Any unlisted value
                    ' leaves both columns empty.
                    Select Case g区分
                        Case "7211"
                            HJERRW(4, OUTCNT) = "154"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－１）附表"
                        Case "7211Z"
                            HJERRW(4, OUTCNT) = "155"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－1)附表続紙"
                        Case "7212"
                            HJERRW(4, OUTCNT) = "157"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－２）附表"
                        Case "7212Z"
                            HJERRW(4, OUTCNT) = "158"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－2)附表続紙"
                        Case "7213"
                            HJERRW(4, OUTCNT) = "160"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－３）附表"
                        Case "7213Z"
                            HJERRW(4, OUTCNT) = "161"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－3)附表続紙"
                        Case "7214"
                            HJERRW(4, OUTCNT) = "163"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－４）附表"
                        Case "7214Z"
                            HJERRW(4, OUTCNT) = "164"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－4)附表続紙"
                        Case "7215"
                            HJERRW(4, OUTCNT) = "166"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－５）附表"
                        Case "7215Z"
                            HJERRW(4, OUTCNT) = "167"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－5)附表続紙"
                        Case "7216"
                            HJERRW(4, OUTCNT) = "169"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－６）附表"
                        Case "7216Z"
                            HJERRW(4, OUTCNT) = "170"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－6)附表続紙"
                        Case "7217"
                            HJERRW(4, OUTCNT) = "172"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－７）附表"
                        Case "7217Z"
                            HJERRW(4, OUTCNT) = "173"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－7)附表続紙"
                        Case "7218"
                            HJERRW(4, OUTCNT) = "175"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－８）附表"
                        Case "7218Z"
                            HJERRW(4, OUTCNT) = "176"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－8)附表続紙"
                        Case "7219"
                            HJERRW(4, OUTCNT) = "178"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－９）附表"
                        Case "7219Z"
                            HJERRW(4, OUTCNT) = "179"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1－9)附表続紙"
                        Case "721A"
                            HJERRW(4, OUTCNT) = "181"
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－10）附表"
                        Case "721AZ"
                            HJERRW(4, OUTCNT) = "182"
                            HJERRW(5, OUTCNT) = "様式第７－２(その1-10)附表続紙"
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select

                    ' The row gets EJ72F01 whenever either field holds a value. The column is
                    ' blank only when J0010 is empty and J0011 is 0.
                    HJERRW(6, OUTCNT) = If(DR.Item("tb1_J0010") = "" And DR.Item("tb1_J0011") = 0, "", "EJ72F01")

                    HJERRW(86, OUTCNT) = DR.Item("tb1_J0010")
                    ' The value is formatted with thousands separators, so 12345 becomes "12,345".
                    HJERRW(166, OUTCNT) = Val(DR.Item("tb1_J0011")).ToString("#,0")

                    ' The mark is ○ when neither flag is set, × when J0010 is missing but J0011 is
                    ' non-zero, and △ when J0010 is present but J0011 is zero.
                    HJERRW(246, OUTCNT) = If(ｴﾗｰA_1 + ｴﾗｰA_2 = 0, "○", If(ｴﾗｰA_1 = 1, "×", If(ｴﾗｰA_2 = 1, "△", "")))
                Loop
            End If
            ' Setting DR to Nothing after disposing it keeps the Finally block from disposing it a
            ' second time.
            DR.Dispose()
            DR = Nothing
        Catch ex As Exception
            ' The KBN value is prefixed to the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J070211FCHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            If Not DR Is Nothing Then DR.Dispose()
        End Try

        J070211FCHK = True
    End Function

End Class
