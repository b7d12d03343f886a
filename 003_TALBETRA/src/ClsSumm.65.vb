' Builds yearly summary rows for the year in gﾈﾝﾄﾞ and the prefecture code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ by
' sending SQL text through the shared db object. JBC2集3 totals the JISNC2 detail rows into one
' JBNC2 row with HCD 0, replacing any earlier such row, and adds derived subtotal columns. JB4集0
' deletes the JB04001 and JB04002 rows for the year, prefecture and gdiv. JB4集2 writes zero-filled
' JB04002 rows, one per matching prefecture master row, tagged with the DIV passed in. Each
' function either returns True or rethrows the error with its own name in front.
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.CallType
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Interaction
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports TALBETRA.MenuCmn
Partial Public Class ClsSumm

    '　生食集計処理

    Public Function JBC2集3() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened before
        ' disposing it.
        Dim rs As OdbcDataReader = Nothing

        ' The caller never actually receives False, because every failure inside the Try is
        ' rethrown rather than returned.
        JBC2集3 = False

        Dim Wsql As String
        Dim Wsql2 As String
        Dim WKEY As String   'key 年度（4）+月（2）+TCD（2）＋HCD（3）
        Dim WDIV As String   'ﾃﾞｰﾀ区分 1=予定 2=速報 3=確報

        Dim waedr_J0011 As Decimal
        Dim waedr_J0012 As Decimal
        Dim waedr_J0013 As Decimal
        Dim waedr_J0014 As Decimal
        Dim waedr_J0021 As Decimal
        Dim waedr_J0022 As Decimal
        Dim waedr_J0023 As Decimal
        Dim waedr_J0024 As Decimal
        Dim waedr_J0031 As Decimal
        Dim waedr_J0032 As Decimal
        Dim waedr_J0034 As Decimal
        Dim waedr_J0035 As Decimal
        Dim waedr_J0041 As Decimal
        Dim waedr_J0042 As Decimal
        Dim waedr_J0044 As Decimal
        Dim waedr_J0045 As Decimal
        Dim W53 As Decimal
        Dim W54 As Decimal

        ' 退避して初期化
        WKEY = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00003"
        ' WDIV is joined into the SQL without quotes, so DIV receives the number 03, that is 3.
        WDIV = "03"
        ' Only built here and run later; HCD 000 is the number 0, the same HCD value the insert
        ' below writes.
        Wsql = "delete from JBNC2"
        ' The summary row with hcd 0 is deleted after the totals are read. If the select finds no
        ' rows, nothing is inserted, the row is still deleted and the function still returns
        ' True.
        Wsql += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 000;"

        ' Both NENDO and TCD are fixed by the WHERE clause and are the GROUP BY keys, so the query
        ' returns at most one row.
        Wsql2 = "select "
        Wsql2 += " NENDO as tb1_NENDO "

        Wsql2 += ",TCD   as tb1_TCD "
        Wsql2 += ",sum(J0011) as tb1_J0011"
        Wsql2 += ",sum(J0012) as tb1_J0012"
        Wsql2 += ",sum(J0013) as tb1_J0013"
        Wsql2 += ",sum(J0014) as tb1_J0014"
        Wsql2 += ",sum(J0021) as tb1_J0021"
        Wsql2 += ",sum(J0022) as tb1_J0022"
        Wsql2 += ",sum(J0023) as tb1_J0023"
        Wsql2 += ",sum(J0024) as tb1_J0024"
        Wsql2 += ",sum(J0031) as tb1_J0031"
        Wsql2 += ",sum(J0032) as tb1_J0032"
        Wsql2 += ",sum(J0034) as tb1_J0034"
        Wsql2 += ",sum(J0035) as tb1_J0035"

        Wsql2 += ",sum(J0041) as tb1_J0041"
        Wsql2 += ",sum(J0042) as tb1_J0042"
        Wsql2 += ",sum(J0044) as tb1_J0044"
        Wsql2 += ",sum(J0045) as tb1_J0045"

        Wsql2 += " from JISNC2 as tb1"
        ' Detail rows count only if their HCD is from 001 to 887 and the 報告マスタ row for the same
        ' TCD and HCD has J_ADD = 1. A detail with no master row gets NULL from the subquery and
        ' is left out. The range also leaves out the HCD 0 summary row, so running this again does
        ' not add the old total into the new one.
        Wsql2 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                     & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                     & " and  tb1.HCD between 001 and 887 " _
                     & " " & " and   (select J_ADD from 報告マスタ where " _
                     & " TCD = tb1.TCD  and  HCD = tb1.HCD) " _
                     & " = 1 group by nendo, tcd;"

        Try

            rs = db.ExecuteSql2(Wsql2)

            If rs.HasRows Then

                ' A single Read is enough because at most one grouped row can come back.
                rs.Read()
                ' If a sum comes back as DBNull because every value in that column is NULL, the
                ' conversion to Decimal throws and the error reaches the Catch.
                waedr_J0011 = rs("tb1_J0011") '男　　13～19歳
                waedr_J0012 = rs("tb1_J0012") '女　　13～19歳
                waedr_J0013 = rs("tb1_J0013") '男　　20歳以上
                waedr_J0014 = rs("tb1_J0014") '女　　20歳以上

                waedr_J0021 = rs("tb1_J0021") '男　　地方大会
                waedr_J0022 = rs("tb1_J0022") '女　　地方大会
                waedr_J0023 = rs("tb1_J0023") '男　　特殊疾患
                waedr_J0024 = rs("tb1_J0024") '女　　特殊疾患

                waedr_J0031 = rs("tb1_J0031") '　現金・郵便振　89年度発生（即・継）
                waedr_J0032 = rs("tb1_J0032") '　自販機       89年度発生（即・継）
                waedr_J0034 = rs("tb1_J0034") '　即払い        89年度発生（即・継）
                waedr_J0035 = rs("tb1_J0035") '　継続受領      89年度発生（即・継）

                waedr_J0041 = rs("tb1_J0041") '　小額納付      89年度納付
                waedr_J0042 = rs("tb1_J0042") '　納期内納付    89年度納付
                waedr_J0044 = rs("tb1_J0044") '　期別納付      89年度納付
                waedr_J0045 = rs("tb1_J0045") '　継続分納付    89年度納付

                ' Remainder of the 3x group after taking out the other three parts. For example,
                ' J0031=100, J0032=20, J0034=30 and J0035=10 give W53=40.
                W53 = waedr_J0031 - waedr_J0032 - waedr_J0034 - waedr_J0035
                W54 = waedr_J0041 - waedr_J0042 - waedr_J0044 - waedr_J0045

                ' Deleting first keeps a single HCD 0 row per year and prefecture. Without it,
                ' each rerun would add another summary row.
                db.ExecuteSql(Wsql)
                Wsql = "insert into JBNC2("
                Wsql += "  NENDO" 'KEY
                Wsql += " ,TUKI"
                Wsql += " ,TCD"
                Wsql += " ,HCD"
                Wsql += " ,DIV"
                Wsql += " ,CHKKEY"
                Wsql += " ,JB0011"
                Wsql += " ,JB0012"
                Wsql += " ,JB0013"
                Wsql += " ,JB0014"
                Wsql += " ,JB0015"
                Wsql += " ,JB0021"
                Wsql += " ,JB0022"
                Wsql += " ,JB0023"
                Wsql += " ,JB0024"
                Wsql += " ,JB0025"
                Wsql += " ,JB0031"
                Wsql += " ,JB0032"
                Wsql += " ,JB0033"
                Wsql += " ,JB0034"
                Wsql += " ,JB0035"
                Wsql += " ,JB0041"
                Wsql += " ,JB0042"
                Wsql += " ,JB0043"
                Wsql += " ,JB0044"
                Wsql += " ,JB0045"
                Wsql += " ,JB0051"
                Wsql += " ,JB0052"
                Wsql += " ,JB0053"
                Wsql += " ,JB0054"
                Wsql += " ,JB0055"
                Wsql += ")"
                Wsql += " values("
                ' NENDO and TCD are read from the same grouped row, which the reader is still
                ' positioned on.
                Wsql += " '" & rs("tb1_NENDO") & "'" 'KEY
                Wsql += ",null"
                Wsql += "," & rs("tb1_TCD")
                Wsql += "," & 0
                Wsql += "," & WDIV
                ' For year 2020 and prefecture 5, WKEY is "2020" + "000000" + "05" + "00003" =
                ' "20200000000500003".
                Wsql += ",'" & WKEY & "'"
                Wsql += "," & waedr_J0011 '男　　13～19歳
                Wsql += "," & waedr_J0012 '女　　13～19歳
                Wsql += "," & waedr_J0013 '男　　20歳以上
                Wsql += "," & waedr_J0014 '女　　20歳以上
                Wsql += "," & waedr_J0011 - waedr_J0012 + waedr_J0013 + waedr_J0014

                Wsql += "," & waedr_J0021 '男　　地方大会
                Wsql += "," & waedr_J0022 '女　　地方大会
                Wsql += "," & waedr_J0023 '男　　特殊疾患
                Wsql += "," & waedr_J0024 '女　　特殊疾患
                Wsql += "," & waedr_J0021 - waedr_J0022 + waedr_J0023 + waedr_J0024

                Wsql += "," & waedr_J0031 '現金・郵便振　89年度発生（即・継）
                Wsql += "," & waedr_J0032 '自販機　89年度発生（即・継）
                ' JB0033 receives the same value as W53.
                Wsql += "," & waedr_J0031 - waedr_J0032 - waedr_J0034 - waedr_J0035
                Wsql += "," & waedr_J0034 '即払い　89年度発生（即・継）
                Wsql += "," & waedr_J0035 '継続受領　89年度発生（即・継）

                Wsql += "," & waedr_J0041 '小額納付　89年度納付
                Wsql += "," & waedr_J0042 '納期内納付　89年度納付
                ' JB0043 receives the same value as W54, built from J0041 minus J0042, J0044 and
                ' J0045.
                Wsql += "," & waedr_J0041 - waedr_J0042 - waedr_J0044 - waedr_J0045
                Wsql += "," & waedr_J0044 '期別納付　89年度納付
                Wsql += "," & waedr_J0045 '継続分納付　89年度納付

                ' The JB005x columns add the matching 3x and 4x figures pair by pair. JB0053 is
                ' W53+W54, so with W53=40 and W54=15 it becomes 55.
                Wsql += "," & waedr_J0031 + waedr_J0041
                Wsql += "," & waedr_J0032 + waedr_J0042
                Wsql += "," & W53 + W54
                Wsql += "," & waedr_J0034 + waedr_J0044
                Wsql += "," & waedr_J0035 + waedr_J0045

                Wsql += ");"

                db.ExecuteSql(Wsql)

            Else
                db.ExecuteSql(Wsql)
            End If

            JBC2集3 = True

        Catch ex As Exception

            ' Wraps the error with the function name and keeps the original as the inner exception
            ' for the caller.
            Throw New Exception("JBC2集3 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when the insert
            ' throws.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

    End Function

    Public Function JB4集0() As Boolean

        ' Like the other functions, this either ends True or throws.
        JB4集0 = False

        Dim Wsql As String

        ' 退避して初期化
        Wsql = "  Delete From JB04001 as tb1 "
        ' JB04001 is filtered on DIV, but JB04002 is filtered on DIV01, which is the column JB4集2
        ' fills with pDIV.
        Wsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                     & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                     & " " & " and  tb1.DIV =  " & gdiv.ToString & ";"
        Wsql += "  Delete From JB04002 as tb1 "
        Wsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                     & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                     & " " & " and  tb1.DIV01 =  " & gdiv.ToString & ";"

        Try

            ' Both DELETE statements go to the database in one call, separated by semicolons.
            db.ExecuteSql(Wsql)


            JB4集0 = True

        Catch ex As Exception

            Throw New Exception("JB4集0 " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Rows left by an earlier run are removed by JB4集0 only when its gdiv equals the pDIV given
    ''' here. Otherwise each call adds more rows.
    ''' </summary>
    Public Function JB4集2(ByVal pDIV As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing

        JB4集2 = False

        Dim Wsql2 As String
        Dim Wsql As String

        Wsql2 = "select *"
        Wsql2 += " from 都道府県ﾏｽﾀ as tb1"
        ' The TCD filter uses the global prefecture code, so only master rows for that one
        ' prefecture are looped over.
        Wsql2 += "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        Try
            rs = db.ExecuteSql2(Wsql2)

            If rs.HasRows Then

                ' One JB04002 row is inserted per master row read. If the master has no row for
                ' the prefecture, nothing is inserted.
                While rs.Read()
                    '加入者県別集計表
                    Wsql = "insert into JB04002("
                    Wsql += "  NENDO"
                    Wsql += " ,TCD"
                    Wsql += " ,HCD01"
                    Wsql += " ,HCD02"
                    Wsql += " ,HCD03"
                    Wsql += " ,DIV01"
                    Wsql += " ,DIV02"
                    Wsql += " ,DIV03"
                    Wsql += " ,CHKKEY"
                    Wsql += " ,件数01"
                    Wsql += " ,件数02"
                    Wsql += " ,件数03"
                    Wsql += " ,JB001201"
                    Wsql += " ,JB001202"
                    Wsql += " ,JB001203"
                    Wsql += " ,JB001301"
                    Wsql += " ,JB001302"
                    Wsql += " ,JB001303"
                    Wsql += " ,JB001401"
                    Wsql += " ,JB001402"
                    Wsql += " ,JB001403"
                    Wsql += " ,JB001501"
                    Wsql += " ,JB001502"
                    Wsql += " ,JB001503"
                    Wsql += " ,JB001601"
                    Wsql += " ,JB001602"
                    Wsql += " ,JB001603"
                    Wsql += " ,JB001701"
                    Wsql += " ,JB001702"
                    Wsql += " ,JB001703"
                    Wsql += " ,JB001801"
                    Wsql += " ,JB001802"
                    Wsql += " ,JB001803"
                    Wsql += " ,JB001901"
                    Wsql += " ,JB001902"
                    Wsql += " ,JB001903"
                    Wsql += " ,JB002001"
                    Wsql += " ,JB002002"
                    Wsql += " ,JB002003"
                    Wsql += " ,JB002101"
                    Wsql += " ,JB002102"
                    Wsql += " ,JB002103"
                    Wsql += ")"
                    Wsql += " values("
                    Wsql += " '" & gﾈﾝﾄﾞ & "'" 'KEY
                    ' TCD is written from the global value, not from the master row, although the
                    ' master row was selected by that same value.
                    Wsql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' HCD01, HCD02 and HCD03 are always 999, 888 and 0 in these rows.
                    Wsql += "," & 999
                    Wsql += "," & 888
                    Wsql += "," & 0
                    ' All three DIV columns get the same pDIV, and DIV01 is the one JB4集0 deletes
                    ' by.
                    Wsql += "," & pDIV 'WDIV
                    Wsql += "," & pDIV 'WDIV
                    Wsql += "," & pDIV 'WDIV
                    ' CHKKEY takes the first four characters of gﾈﾝﾄﾞ's text, then "000000", the
                    ' master TCD padded to two digits, "000" and pDIV padded to two digits. For
                    ' example, "2020", TCD 13 and pDIV 2 give "20200000001300002". If gﾈﾝﾄﾞ's text
                    ' is shorter than four characters, Substring throws and the Catch reports it.
                    Wsql += ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "000000" & String.Format("{0:00}", rs("TCD")) + "000" + pDIV.ToString("00") & "'"
                    ' Every count and JB figure starts at zero, so the row is an empty total with
                    ' the matching keys.
                    Wsql += "," & 0 '件数
                    Wsql += "," & 0 '件数
                    Wsql += "," & 0 '件数
                    Wsql += "," & 0 'JB0012
                    Wsql += "," & 0 'JB0012
                    Wsql += "," & 0 'JB0012
                    Wsql += "," & 0 'JB0013
                    Wsql += "," & 0 'JB0013
                    Wsql += "," & 0 'JB0013
                    Wsql += "," & 0 'JB0014
                    Wsql += "," & 0 'JB0014
                    Wsql += "," & 0 'JB0014
                    Wsql += "," & 0 'JB0015
                    Wsql += "," & 0 'JB0015
                    Wsql += "," & 0 'JB0015
                    Wsql += "," & 0 'JB0016
                    Wsql += "," & 0 'JB0016
                    Wsql += "," & 0 'JB0016
                    Wsql += "," & 0 'JB0017
                    Wsql += "," & 0 'JB0017
                    Wsql += "," & 0 'JB0017
                    Wsql += "," & 0 'JB0018
                    Wsql += "," & 0 'JB0018
                    Wsql += "," & 0 'JB0018
                    Wsql += "," & 0 'JB0019
                    Wsql += "," & 0 'JB0019
                    Wsql += "," & 0 'JB0019
                    Wsql += "," & 0 'JB0020
                    Wsql += "," & 0 'JB0020
                    Wsql += "," & 0 'JB0020
                    Wsql += "," & 0 'JB0021
                    Wsql += "," & 0 'JB0021
                    Wsql += "," & 0 'JB0021
                    Wsql += ");"

                    db.ExecuteSql(Wsql)

                End While

            End If

            ' Reached whether or not any master row was found.
            JB4集2 = True

        Catch ex As Exception

            Throw New Exception("JB4集2 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

    End Function

End Class
