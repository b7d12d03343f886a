' Builds one prefecture-wide total row for the current year in JBNC11A from the per-office rows of
' JISNC11A. A single select sums the J11xx, J60xx and J70xx amount columns over offices 001 to 299
' whose report master flag J_ADD is 1. The balance and group-total columns are then derived in
' code, any earlier total row (HCD 999) is deleted, and the new one is inserted. The year and
' prefecture number come from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before the call, and
' every statement goes through db.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports VB = Microsoft.VisualBasic
Imports Microsoft.SqlServer
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic.FileIO
Imports System.Text.RegularExpressions


Partial Public Class ClsSumm


    ''' <summary>
    ''' Returns True when it completes; any failure is rethrown rather than returned, so a caller
    ''' never receives False.
    ''' </summary>
    Public Function JBC11集1A() As Boolean
        Dim sdr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql1 As String
        Dim sql2 As String
        Dim sql3 As String

        Dim wkCHKKEY As String
        ' DIV is appended to the insert without quotes, so the database receives the numeric
        ' literal 01.
        Dim wkDIV As String = "01"

        ' The check key is the four-digit year, six zeros, the two-digit prefecture number and
        ' 99901. For prefecture 7 this gives year & "000000" & "07" & "99901", a 17-character key.
        wkCHKKEY = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "99901"

        sql3 = "delete from JBNC11A"
        ' The old total row is deleted before the insert so a rerun replaces it instead of adding a
        ' second hcd 999 row. It is deleted only after the sums have been read.
        sql3 = sql3 & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 999;"

        ' The query groups by nendo and tcd, and the where clause fixes both, so the result has at
        ' most one row.
        sql1 = "select "
        sql1 += " NENDO as tb1_NENDO "
        sql1 += ",TCD   as tb1_TCD "

        ' Only these columns are read. The columns ending in 3 and the 91 to 96 totals are not
        ' stored in the source and are computed below from these sums.
        sql1 += ",sum(J1101) as tb1_J1101"
        sql1 += ",sum(J1102) as tb1_J1102"
        sql1 += ",sum(J1106) as tb1_J1106"
        sql1 += ",sum(J1111) as tb1_J1111"
        sql1 += ",sum(J1112) as tb1_J1112"
        sql1 += ",sum(J1116) as tb1_J1116"
        sql1 += ",sum(J1121) as tb1_J1121"
        sql1 += ",sum(J1122) as tb1_J1122"
        sql1 += ",sum(J1126) as tb1_J1126"
        sql1 += ",sum(J1131) as tb1_J1131"
        sql1 += ",sum(J1132) as tb1_J1132"
        sql1 += ",sum(J1136) as tb1_J1136"

        sql1 += ",sum(J6011) as tb1_J6011"
        sql1 += ",sum(J6012) as tb1_J6012"
        sql1 += ",sum(J6016) as tb1_J6016"
        sql1 += ",sum(J6021) as tb1_J6021"
        sql1 += ",sum(J6022) as tb1_J6022"
        sql1 += ",sum(J6026) as tb1_J6026"
        sql1 += ",sum(J6032) as tb1_J6032"
        sql1 += ",sum(J6036) as tb1_J6036"

        sql1 += ",sum(J6061) as tb1_J6061"
        sql1 += ",sum(J6062) as tb1_J6062"
        sql1 += ",sum(J6066) as tb1_J6066"
        sql1 += ",sum(J6081) as tb1_J6081"
        sql1 += ",sum(J6082) as tb1_J6082"
        sql1 += ",sum(J6086) as tb1_J6086"

        sql1 += ",sum(J7011) as tb1_J7011"
        sql1 += ",sum(J7012) as tb1_J7012"
        sql1 += ",sum(J7016) as tb1_J7016"
        sql1 += ",sum(J7021) as tb1_J7021"
        sql1 += ",sum(J7022) as tb1_J7022"
        sql1 += ",sum(J7026) as tb1_J7026"
        sql1 += ",sum(J7032) as tb1_J7032"
        sql1 += ",sum(J7036) as tb1_J7036"

        sql1 += ",sum(J7061) as tb1_J7061"
        sql1 += ",sum(J7062) as tb1_J7062"
        sql1 += ",sum(J7066) as tb1_J7066"
        sql1 += ",sum(J7081) as tb1_J7081"
        sql1 += ",sum(J7082) as tb1_J7082"
        sql1 += ",sum(J7086) as tb1_J7086"

        sql1 += " from JISNC11A as tb1"
        ' The correlated subquery keeps an office only when its 報告マスタ row for the same TCD and HCD
        ' has J_ADD = 1. The HCD range also leaves out the 999 total row itself, so a rerun never
        ' adds the previous total into the new one.
        sql1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                " and  tb1.HCD between 001 and 299 " & _
                " and   (select J_ADD from 報告マスタ where " & _
                " TCD = tb1.TCD " & _
                " and  HCD = tb1.HCD)  = 1" & _
                " group by nendo, tcd;"

        Try
            sdr = db.ExecuteSql2(sql1)

            ' With no counted offices, nothing is inserted, but the old total is still deleted and
            ' the function still returns True.
            If sdr.HasRows Then

                ' Because of the grouping, one Read reaches the only possible row.
                sdr.Read()

                ' Each alias must match the tb1_ name in the select exactly. The values are
                ' converted to Decimal implicitly, which Option Strict Off allows.
                Dim J1101 As Decimal = sdr("tb1_J1101")
                Dim J1102 As Decimal = sdr("tb1_J1102")
                Dim J1106 As Decimal = sdr("tb1_J1106")

                Dim J1111 As Decimal = sdr("tb1_J1111")
                Dim J1112 As Decimal = sdr("tb1_J1112")
                Dim J1116 As Decimal = sdr("tb1_J1116")

                Dim J1121 As Decimal = sdr("tb1_J1121")
                Dim J1122 As Decimal = sdr("tb1_J1122")
                Dim J1126 As Decimal = sdr("tb1_J1126")

                Dim J1131 As Decimal = sdr("tb1_J1131")
                Dim J1132 As Decimal = sdr("tb1_J1132")
                Dim J1136 As Decimal = sdr("tb1_J1136")

                Dim J6011 As Decimal = sdr("tb1_J6011")
                Dim J6012 As Decimal = sdr("tb1_J6012")
                Dim J6016 As Decimal = sdr("tb1_J6016")

                Dim J6021 As Decimal = sdr("tb1_J6021")
                Dim J6022 As Decimal = sdr("tb1_J6022")
                Dim J6026 As Decimal = sdr("tb1_J6026")

                Dim J6032 As Decimal = sdr("tb1_J6032")
                Dim J6036 As Decimal = sdr("tb1_J6036")

                Dim J6061 As Decimal = sdr("tb1_J6061")
                Dim J6062 As Decimal = sdr("tb1_J6062")
                Dim J6066 As Decimal = sdr("tb1_J6066")

                Dim J6081 As Decimal = sdr("tb1_J6081")
                Dim J6082 As Decimal = sdr("tb1_J6082")
                Dim J6086 As Decimal = sdr("tb1_J6086")

                Dim J7011 As Decimal = sdr("tb1_J7011")
                Dim J7012 As Decimal = sdr("tb1_J7012")
                Dim J7016 As Decimal = sdr("tb1_J7016")

                Dim J7021 As Decimal = sdr("tb1_J7021")
                Dim J7022 As Decimal = sdr("tb1_J7022")
                Dim J7026 As Decimal = sdr("tb1_J7026")

                Dim J7032 As Decimal = sdr("tb1_J7032")
                Dim J7036 As Decimal = sdr("tb1_J7036")

                Dim J7061 As Decimal = sdr("tb1_J7061")
                Dim J7062 As Decimal = sdr("tb1_J7062")
                Dim J7066 As Decimal = sdr("tb1_J7066")

                Dim J7081 As Decimal = sdr("tb1_J7081")
                Dim J7082 As Decimal = sdr("tb1_J7082")
                Dim J7086 As Decimal = sdr("tb1_J7086")


                ' Each balance is the first amount minus the second and sixth, for example
                ' J6011=100, J6012=30 and J6016=20 give J6013=50. The 6032 and 7032 groups have no
                ' 1 column, so their balance starts from zero: J6032=5 and J6036=2 give J6033=-7.
                ' These locals feed only the 6093 and 7093 totals, while the other balances are
                ' recomputed inline in the values list.
                Dim J6013 As Decimal = J6011 - J6012 - J6016
                Dim J6033 As Decimal = 0 - J6032 - J6036
                Dim J6063 As Decimal = J6061 - J6062 - J6066
                Dim J6083 As Decimal = J6081 - J6082 - J6086
                Dim J7013 As Decimal = J7011 - J7012 - J7016
                Dim J7033 As Decimal = 0 - J7032 - J7036
                Dim J7063 As Decimal = J7061 - J7062 - J7066
                Dim J7083 As Decimal = J7081 - J7082 - J7086

                ' 合計（実総額）の作成
                sql2 = "insert into JBNC11A("
                sql2 += "  NENDO"
                sql2 += " ,TUKI"
                sql2 += " ,TCD"
                sql2 += " ,HCD"
                sql2 += " ,DIV"
                sql2 += " ,CHKKEY"

                ' The column list must stay in exactly the same order as the values appended
                ' below. Each group runs 1, 2, 3 (balance), 6, except the 6032 and 7032 groups,
                ' which have three columns.
                sql2 += " ,JB1101"
                sql2 += " ,JB1102"
                sql2 += " ,JB1103"
                sql2 += " ,JB1106"
                sql2 += " ,JB1111"
                sql2 += " ,JB1112"
                sql2 += " ,JB1113"
                sql2 += " ,JB1116"
                sql2 += " ,JB1121"
                sql2 += " ,JB1122"
                sql2 += " ,JB1123"
                sql2 += " ,JB1126"
                sql2 += " ,JB1131"
                sql2 += " ,JB1132"
                sql2 += " ,JB1133"
                sql2 += " ,JB1136"

                sql2 += " ,JB6011"
                sql2 += " ,JB6012"
                sql2 += " ,JB6013"
                sql2 += " ,JB6016"
                sql2 += " ,JB6021"
                sql2 += " ,JB6022"
                sql2 += " ,JB6023"
                sql2 += " ,JB6026"
                sql2 += " ,JB6032"
                sql2 += " ,JB6033"
                sql2 += " ,JB6036"
                sql2 += " ,JB6061"
                sql2 += " ,JB6062"
                sql2 += " ,JB6063"
                sql2 += " ,JB6066"
                sql2 += " ,JB6081"
                sql2 += " ,JB6082"
                sql2 += " ,JB6083"
                sql2 += " ,JB6086"
                sql2 += " ,JB6091"
                sql2 += " ,JB6092"
                sql2 += " ,JB6093"
                sql2 += " ,JB6096"

                sql2 += " ,JB7011"
                sql2 += " ,JB7012"
                sql2 += " ,JB7013"
                sql2 += " ,JB7016"
                sql2 += " ,JB7021"
                sql2 += " ,JB7022"
                sql2 += " ,JB7023"
                sql2 += " ,JB7026"
                sql2 += " ,JB7032"
                sql2 += " ,JB7033"
                sql2 += " ,JB7036"
                sql2 += " ,JB7061"
                sql2 += " ,JB7062"
                sql2 += " ,JB7063"
                sql2 += " ,JB7066"
                sql2 += " ,JB7081"
                sql2 += " ,JB7082"
                sql2 += " ,JB7083"
                sql2 += " ,JB7086"
                sql2 += " ,JB7091"
                sql2 += " ,JB7092"
                sql2 += " ,JB7093"
                sql2 += " ,JB7096"
                sql2 += ")"
                sql2 += " values("

                ' NENDO and TCD come from the result row, HCD is fixed at 999 to mark the total,
                ' and TUKI is left null.
                sql2 += " '" & sdr("tb1_NENDO") & "'"
                sql2 += ",null"
                sql2 += "," & sdr("tb1_TCD")
                sql2 += "," & 999 'hcd
                sql2 += "," & wkDIV
                sql2 += ",'" & wkCHKKEY & "'"

                sql2 += "," & J1101
                sql2 += "," & J1102
                ' The balance is written as an inline expression in the same position as its JB
                ' column; for example J1101=80, J1102=20 and J1106=10 store 50 in JB1103.
                sql2 += "," & (J1101 - J1102 - J1106)
                sql2 += "," & J1106

                sql2 += "," & J1111
                sql2 += "," & J1112
                sql2 += "," & (J1111 - J1112 - J1116)
                sql2 += "," & J1116

                sql2 += "," & J1121
                sql2 += "," & J1122
                sql2 += "," & (J1121 - J1122 - J1126)
                sql2 += "," & J1126

                sql2 += "," & J1131
                sql2 += "," & J1132
                sql2 += "," & (J1131 - J1132 - J1136)
                sql2 += "," & J1136

                sql2 += "," & J6011
                sql2 += "," & J6012
                sql2 += "," & (J6011 - J6012 - J6016)
                sql2 += "," & J6016

                sql2 += "," & J6021
                sql2 += "," & J6022
                sql2 += "," & (J6021 - J6022 - J6026)
                sql2 += "," & J6026

                ' With no 6031 column in either list, this group contributes three values, as does
                ' the 7032 group below.
                sql2 += "," & J6032
                sql2 += "," & (0 - J6032 - J6036)
                sql2 += "," & J6036

                sql2 += "," & J6061
                sql2 += "," & J6062
                sql2 += "," & (J6061 - J6062 - J6066)
                sql2 += "," & J6066

                sql2 += "," & J6081
                sql2 += "," & J6082
                sql2 += "," & (J6081 - J6082 - J6086)
                sql2 += "," & J6086

                ' The 6091 to 6096 totals add the 601x, 603x, 606x and 608x groups but not 602x,
                ' and 6091 has no 603x term. For example J6013=50, J6033=-7, J6063=10 and J6083=0
                ' give JB6093=53. This always equals JB6091 minus JB6092 minus JB6096, because
                ' each part keeps the same rule.
                sql2 += "," & (J6011 + J6061 + J6081)
                sql2 += "," & (J6012 + J6032 + J6062 + J6082)
                sql2 += "," & (J6013 + J6033 + J6063 + J6083)
                sql2 += "," & (J6016 + J6036 + J6066 + J6086)

                sql2 += "," & J7011
                sql2 += "," & J7012
                sql2 += "," & (J7011 - J7012 - J7016)
                sql2 += "," & J7016

                sql2 += "," & J7021
                sql2 += "," & J7022
                sql2 += "," & (J7021 - J7022 - J7026)
                sql2 += "," & J7026


                sql2 += "," & J7032
                sql2 += "," & (0 - J7032 - J7036)
                sql2 += "," & J7036

                sql2 += "," & J7061
                sql2 += "," & J7062
                sql2 += "," & (J7061 - J7062 - J7066)
                sql2 += "," & J7066

                sql2 += "," & J7081
                sql2 += "," & J7082
                sql2 += "," & (J7081 - J7082 - J7086)
                sql2 += "," & J7086

                ' These are the same four totals for the 70xx groups, with 702x likewise left out.
                sql2 += "," & (J7011 + J7061 + J7081)
                sql2 += "," & (J7012 + J7032 + J7062 + J7082)
                sql2 += "," & (J7013 + J7033 + J7063 + J7083)
                sql2 += "," & (J7016 + J7036 + J7066 + J7086)

                sql2 += ");"

                ' The delete runs before the insert, so if the insert throws, the year's total row
                ' stays absent until a later run succeeds.
                db.ExecuteSql(sql3)
                db.ExecuteSql(sql2)
            Else
                db.ExecuteSql(sql3)
            End If

            ret = True

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as InnerException, so the caller can tell which summary step failed.
            Throw New Exception("JBC11集1A " & ex.Message, ex)
        Finally
            ' The reader stays open through the delete and insert and is disposed here on both the
            ' success and failure paths.
            If sdr IsNot Nothing Then sdr.Dispose()
        End Try

        Return ret

    End Function

End Class
