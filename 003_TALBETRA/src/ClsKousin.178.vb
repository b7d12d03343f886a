' Recalculates the derived amount columns of JISY08F31C for one year and prefecture code, and
' copies descriptive columns into those rows from the matching JISY08F31 row. The method selects
' the target rows, reads their base amounts and looks up two rates per row. It computes several
' rounded amounts, chooses one of them by DIV, and writes the results back to each row by PKSEQ.
Option Explicit On
Option Strict Off

Imports System
Imports System.Math
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matched row has been updated, including when no row matches. Any
    ''' failure is rethrown with the method name prefixed to the message.
    ''' </summary>
    Public Function J07033F更1(ByVal gikbn1 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql As String
        Dim sSQL As String

        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0002 as tb1_J0002"
        sql += ",tb1.J0003 as tb1_J0003"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0010 as tb1_J0010"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"

        sql += " from JISY08F31C as tb1"
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' When gikbn1 is 0, only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is matched. When gikbn1 is 1,
        ' every HCD whose 保険者マスタ row has SEL = 1 is matched. Any other value matches no rows.
        sql += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or"
        sql += " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        sql += "  and  tb1.HCD between 001 and 299 "

        Try

            myReader = db.ExecuteSql2(sql)

            If myReader.HasRows Then
                Do Until myReader.Read = False

                    Dim J0001_ As Date = myReader("tb1_NENDO")
                    Dim J0011_ As Decimal = myReader("tb1_J0011")
                    Dim J0012_ As Decimal = myReader("tb1_J0012")
                    Dim J0014_ As Decimal = myReader("tb1_J0014")
                    Dim J0015_ As Decimal = myReader("tb1_J0015")
                    Dim J0016_ As Decimal = myReader("tb1_J0016")

                    ' The rate J0017 comes from the JISY08F31 row with the same NENDO, TCD, HCD
                    ' and DIV, not from this row's own J0017 column.
                    Dim J0017_ As Decimal = Refer2("JISY08F31", "J0017", "NENDO = '" & myReader("tb1_NENDO") & "'" _
                                               & " And " & "TCD" & " = " & myReader("tb1_TCD") _
                                               & " And " & "HCD" & " = " & myReader("tb1_HCD") _
                                               & " And " & "DIV" & " = " & myReader("tb1_DIV"), "")

                    ' A second rate is read from 基礎率 for this year, using 区分コード 09.
                    Dim J0017_2 As Decimal = Refer2("基礎率", "率", "年度 = '" & J0001_ & "' And 区分コード = 09", "")

                    ' Each formatted result is an integer string with group separators, which is
                    ' implicitly converted back to Decimal. Example: J0011=1000, J0014=200 and
                    ' J0017=0.5 give a base of 800 and J0018=400.
                    Dim J0018_ As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((J0011_ - J0014_) * J0017_, 0, 1))
                    ' J0018_1 is 70% of J0018 and J0018_2 is J0018 times the 基礎率 rate. With the
                    ' example and a rate of 0.1, these are 280 and 40, so J0018_3 is 320.
                    Dim J0018_1 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0018_ * 7 / 10, 0, 1))
                    Dim J0018_2 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0018_ * J0017_2, 0, 1))
                    Dim J0018_3 As Decimal = J0018_1 + J0018_2
                    ' J0018_4 adds J0016 to 70% of the same base. With J0016=40 in the example, it
                    ' is 560+40=600.
                    Dim J0018_4 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(((J0011_ - J0014_) * 7 / 10), 0, 1) + J0016_)

                    ' A zero base gives a ratio of 0 instead of dividing by zero. Otherwise the
                    ' ratio is kept to 8 decimals, e.g. 600/800=0.75.
                    Dim J0019_1 As Decimal = If((J0011_ - J0014_) = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(J0018_4 / (J0011_ - J0014_), 8, 0)))

                    ' Applying the ratio to J0018 gives 0.75*400=300 in the example.
                    Dim J0019_ As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0019_1 * J0018_, 0, 1))
                    Dim J0020_ As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(J0012_ * J0017_, 0, 1))
                    Dim hantei As Decimal

                    ' DIV 1–9 stores J0018_3, DIV 10–18 stores J0019_, and any other DIV stores
                    ' J0020_ (J0012 times the rate).
                    If myReader("tb1_DIV") >= 1 And myReader("tb1_DIV") <= 9 Then
                        hantei = J0018_3
                    ElseIf myReader("tb1_DIV") >= 10 And myReader("tb1_DIV") <= 18 Then
                        hantei = J0019_
                    Else
                        hantei = J0020_
                    End If

                    sSQL = "UPDATE JISY08F31C SET "
                    ' J0001–J0004 and J0010 are copied as text from the matching JISY08F31 row.
                    ' Single quotes are doubled so the copied values stay inside the SQL string
                    ' literal.
                    sSQL += " J0001 =  '" & Replace(Refer("JISY08F31", "J0001", "NENDO = '" & myReader("tb1_NENDO") & "'" _
                                               & " And " & "TCD" & " = " & myReader("tb1_TCD") _
                                               & " And " & "HCD" & " = " & myReader("tb1_HCD") _
                                               & " And " & "DIV" & " = " & myReader("tb1_DIV"), ""), "'", "''") & "'"
                    sSQL += ",J0002 =  '" & Replace(Refer("JISY08F31", "J0002", "NENDO = '" & myReader("tb1_NENDO") & "'" _
                                               & " And " & "TCD" & " = " & myReader("tb1_TCD") _
                                               & " And " & "HCD" & " = " & myReader("tb1_HCD") _
                                               & " And " & "DIV" & " = " & myReader("tb1_DIV"), ""), "'", "''") & "'"
                    sSQL += ",J0003 =  '" & Replace(Refer("JISY08F31", "J0003", "NENDO = '" & myReader("tb1_NENDO") & "'" _
                                               & " And " & "TCD" & " = " & myReader("tb1_TCD") _
                                               & " And " & "HCD" & " = " & myReader("tb1_HCD") _
                                               & " And " & "DIV" & " = " & myReader("tb1_DIV"), ""), "'", "''") & "'"
                    sSQL += ",J0004 =  '" & Replace(Refer("JISY08F31", "J0004", "NENDO = '" & myReader("tb1_NENDO") & "'" _
                                               & " And " & "TCD" & " = " & myReader("tb1_TCD") _
                                               & " And " & "HCD" & " = " & myReader("tb1_HCD") _
                                               & " And " & "DIV" & " = " & myReader("tb1_DIV"), ""), "'", "''") & "'"
                    sSQL += ",J0010 =  '" & Replace(Refer("JISY08F31", "J0010", "NENDO = '" & myReader("tb1_NENDO") & "'" _
                                               & " And " & "TCD" & " = " & myReader("tb1_TCD") _
                                               & " And " & "HCD" & " = " & myReader("tb1_HCD") _
                                               & " And " & "DIV" & " = " & myReader("tb1_DIV"), ""), "'", "''") & "'"

                    ' J0013 is J0011 less J0012, J0014 and J0015.
                    sSQL += ",J0013 =  " & J0011_ - J0012_ - J0014_ - J0015_
                    sSQL += ",J0017 =  " & J0017_
                    sSQL += ",J0018 =  " & J0018_
                    ' J0019 receives the DIV-selected amount, not J0019_.
                    sSQL += ",J0019 =  " & hantei

                    sSQL += "" & " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"

                    ' Each row is updated immediately, while the reader is still open on the
                    ' selection.
                    db.ExecuteSql(sSQL)

                Loop
            End If

            ret = True

            Return ret

        Catch ex As Exception
            ' The original exception is kept as the inner exception.
            Throw New Exception("J07033F更1 " & ex.Message, ex)
        Finally

            ' The reader is disposed on both the success path and the failure path.
            If myReader IsNot Nothing Then myReader.Dispose()

        End Try

    End Function

End Class
