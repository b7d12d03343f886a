' Recalculates derived amounts in JISY08F41B for the current year and prefecture, taking rows of
' one insurer or of every insurer flagged in 保険者マスタ. Each selected row is read, combined with a
' rate from JISY08F41 and a base rate from 基礎率, and written back by PKSEQ through a separate
' UPDATE. The reader stays open for the whole loop while the updates run, and it is disposed at
' the end.
Option Explicit On

Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Linq
Imports System.Web
Imports System.Data.SqlClient
Imports System.Net.Mail

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the scope: 0 limits the query to the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every
    ''' insurer whose 保険者マスタ SEL is 1. Any other value matches no rows.
    ''' </summary>
    Public Function J07046F更1(gikbn1 As Integer) As Boolean

        Dim r1 As OdbcDataReader = Nothing
        ' This stays False only when an exception occurs, and the Catch rethrows it, so a normal
        ' return is always True.
        Dim flg As Boolean = False
        Try
            ''T取得
            Dim S As String = "select "
            S &= " tb1.PKSEQ as tb1_PKSEQ"
            S &= ",tb1.NENDO as tb1_NENDO"
            S &= ",tb1.TUKI as tb1_TUKI"
            S &= ",tb1.TCD as tb1_TCD"
            S &= ",tb1.HCD as tb1_HCD"
            S &= ",tb1.DIV as tb1_DIV"
            S &= ",tb1.CHKKEY as tb1_CHKKEY"
            S &= ",tb1.J0001 as tb1_J0001"
            S &= ",tb1.J0002 as tb1_J0002"
            S &= ",tb1.J0003 as tb1_J0003"
            S &= ",tb1.J0004 as tb1_J0004"
            S &= ",tb1.J0010 as tb1_J0010"
            S &= ",tb1.J0011 as tb1_J0011"
            S &= ",tb1.J0012 as tb1_J0012"
            S &= ",tb1.J0013 as tb1_J0013"
            S &= ",tb1.J0014 as tb1_J0014"
            S &= ",tb1.J0015 as tb1_J0015"
            S &= ",tb1.J0016 as tb1_J0016"
            S &= ",tb1.J0017 as tb1_J0017"
            S &= ",tb1.J0018 as tb1_J0018"
            S &= ",tb1.J0019 as tb1_J0019"
            S &= " from JISY08F41B as tb1"
            S &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
            S &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            ' The gikbn1 value is put into the SQL as a constant, so only one of the two OR
            ' branches can be true for a given call.
            S &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)"
            S &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
            ' Only insurer codes 1 to 299 are processed, whichever scope is chosen.
            S &= "  and  tb1.HCD between 001 and 299 "
            r1 = db.ExecuteSql2(S)
            If r1.HasRows = True Then
                While r1.Read
                    Dim pn As DateTime = r1("tb1_NENDO")
                    Dim tk As Decimal = r1("tb1_J0011")
                    Dim sd As Decimal = r1("tb1_J0012")
                    Dim td As Decimal = r1("tb1_J0014")
                    Dim gd As Decimal = r1("tb1_J0015")
                    Dim sj As Decimal = r1("tb1_J0016")
                    ' hh is the J0017 rate of the matching JISY08F41 row, found by year,
                    ' prefecture, insurer and DIV.
                    Dim hh As Decimal = Refer2("JISY08F41", "J0017", "NENDO = '" & r1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & r1("tb1_TCD") & " And " & "HCD" & " = " & r1("tb1_HCD") & " And " & "DIV" & " = " & r1("tb1_DIV"), "")
                    Dim kr As Decimal = Refer2("基礎率", "率", "年度 = '" & pn & "' And 区分コード = 09", "")
                    ' Each figure is rounded, formatted with separators and converted back to
                    ' Decimal. For example, tk=1000, td=200 and hh=0.5 give js=400, hr=320, and
                    ' with kr=0.1, hi=40, so ht=360.
                    Dim js As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((tk - td) * hh, 0, 1))
                    Dim hr As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(js * 8 / 10, 0, 1))
                    Dim hi As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(js * kr, 0, 1))
                    Dim ht As Decimal = hr + hi
                    Dim sb As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((tk - td) * 8 / 10, 0, 1) + sj)
                    ' With sj=10, the example gives sb=640+10=650 and tg=650/800=0.8125, so
                    ' hk=325. When tk equals td, tg is 0, which avoids dividing by zero.
                    Dim tg As Decimal = If(((tk - td) = 0), 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(sb / (tk - td), 8, 0)))
                    Dim hk As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(tg * js, 0, 1))
                    Dim kk As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(sd * hh, 0, 1))
                    ' DIV 1–9 stores ht, DIV 10–18 stores hk, and any other DIV stores kk.
                    Dim gp As Decimal = If((r1("tb1_DIV") >= 1 And r1("tb1_DIV") <= 9), ht, If((r1("tb1_DIV") >= 10 And r1("tb1_DIV") <= 18), hk, kk))
                    S = "UPDATE JISY08F41B SET "
                    ' The text columns are copied from the matching JISY08F41 row, and single
                    ' quotes are doubled so the SQL literal stays valid.
                    S &= " J0001 =  '" & Refer("JISY08F41", "J0001", "NENDO = '" & r1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & r1("tb1_TCD") & " And " & "HCD" & " = " & r1("tb1_HCD") & " And " & "DIV" & " = " & r1("tb1_DIV"), "").Replace("'", "''") & "'"
                    S &= ",J0002 =  '" & Refer("JISY08F41", "J0002", "NENDO = '" & r1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & r1("tb1_TCD") & " And " & "HCD" & " = " & r1("tb1_HCD") & " And " & "DIV" & " = " & r1("tb1_DIV"), "").Replace("'", "''") & "'"
                    S &= ",J0003 =  '" & Refer("JISY08F41", "J0003", "NENDO = '" & r1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & r1("tb1_TCD") & " And " & "HCD" & " = " & r1("tb1_HCD") & " And " & "DIV" & " = " & r1("tb1_DIV"), "").Replace("'", "''") & "'"
                    S &= ",J0004 =  '" & Refer("JISY08F41", "J0004", "NENDO = '" & r1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & r1("tb1_TCD") & " And " & "HCD" & " = " & r1("tb1_HCD") & " And " & "DIV" & " = " & r1("tb1_DIV"), "").Replace("'", "''") & "'"
                    S &= ",J0010 =  '" & Refer("JISY08F41", "J0010", "NENDO = '" & r1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & r1("tb1_TCD") & " And " & "HCD" & " = " & r1("tb1_HCD") & " And " & "DIV" & " = " & r1("tb1_DIV"), "").Replace("'", "''") & "'"
                    ' J0013 is the balance J0011 minus J0012, J0014 and J0015.
                    S &= ",J0013 =  " & (tk - sd - td - gd)
                    S &= ",J0017 =  " & hh
                    S &= ",J0018 =  " & js
                    S &= ",J0019 =  " & gp
                    S += " where PKSEQ = " & r1!tb1_PKSEQ & ";"
                    db.ExecuteSql(S)

                End While

            End If

            flg = True

        Catch ex As Exception
            ' The method name is added to the front of the message, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("J07046F更1 " & ex.Message, ex)
        Finally
            If r1 IsNot Nothing Then r1.Dispose()
        End Try
        '----------------------------------------------------------------------------------------
        Return flg
    End Function
End Class
