' Rebuilds the work table JISY07WK and then renumbers its DIV values. J060113更11 empties the table
' and selects matching JISY08F121 rows for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For each one it
' inserts a work row whose amounts come from Refer2 lookups on the row's own DIV and on its DIV+30
' partner. J060112更ST reads the work table back in HCD and descending J0041SORT order and rewrites
' DIV as a running number per TCD/HCD pair. Both methods build SQL by concatenation, escape text
' through SqlTextConv, return True once every row is processed, and rethrow failures prefixed with
' their own name.
Option Strict Off
Option Explicit On
Imports System
Imports System.Web.HttpContext
Imports System.Security
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsKousin

    '２　制約及び展開処理	
    Public Function J060112更ST() As Boolean
        Dim SQLstr1 As String
        Dim SQLstr2 As String
        Dim rd As OdbcDataReader = Nothing

        ' Only a completed pass sets True; any failure is rethrown instead of returning False.
        J060112更ST = False

        ' These hold the TCD/HCD of the previous row read, so a change in either one starts a new
        ' numbering run.
        Dim T060112更ST_TCD As Integer = 0
        Dim T060112更ST_HCD As Integer = 0
        Dim T060112更ST_DIV As Integer = 0

        SQLstr1 = "select "
        SQLstr1 += " tb1.NENDO as tb1_NENDO"
        SQLstr1 += ",tb1.TUKI as tb1_TUKI"
        SQLstr1 += ",tb1.TCD as tb1_TCD"
        SQLstr1 += ",tb1.HCD as tb1_HCD"
        SQLstr1 += ",tb1.DIV as tb1_DIV"
        SQLstr1 += ",tb1.CHKKEY as tb1_CHKKEY"
        SQLstr1 += ",tb1.J0001 as tb1_J0001"
        SQLstr1 += ",tb1.J0002 as tb1_J0002"
        SQLstr1 += ",tb1.J0003 as tb1_J0003"
        SQLstr1 += ",tb1.J0004 as tb1_J0004"
        SQLstr1 += ",tb1.J0040 as tb1_J0040"
        SQLstr1 += ",tb1.J0041 as tb1_J0041"
        SQLstr1 += ",tb1.J0042 as tb1_J0042"
        SQLstr1 += ",tb1.J0044 as tb1_J0044"
        SQLstr1 += ",tb1.J0045 as tb1_J0045"
        SQLstr1 += ",tb1.J0341 as tb1_J0341"
        SQLstr1 += ",tb1.J0345 as tb1_J0345"
        SQLstr1 += ",tb1.J0641 as tb1_J0641"
        SQLstr1 += ",tb1.J0645 as tb1_J0645"
        SQLstr1 += ",tb1.J0041SORT as tb1_J0041SORT"
        SQLstr1 += " from JISY07WK as tb1"
        ' This ordering decides the numbering: within an insurer, the row with the highest
        ' J0041SORT gets DIV 1, and ties fall back to J0001.
        SQLstr1 += " order by tb1.HCD,tb1.J0041SORT desc,tb1.J0001;"

        Try
            rd = db.ExecuteSql2(SQLstr1)

            If rd.HasRows Then
                Do While rd.Read
                    ' Example: three rows for HCD 301 with J0041SORT 900, 500 and 100 get DIV 1, 2
                    ' and 3, and the next HCD starts again at 1. A first row with TCD and HCD both
                    ' 0 also gets 1, because the counter starts at 0.
                    If T060112更ST_TCD <> rd("tb1_TCD") Or T060112更ST_HCD <> rd("tb1_HCD") Then
                        T060112更ST_TCD = rd("tb1_TCD")
                        T060112更ST_HCD = rd("tb1_HCD")
                        T060112更ST_DIV = 1
                    Else
                        T060112更ST_DIV = T060112更ST_DIV + 1
                    End If

                    SQLstr2 = "UPDATE JISY07WK SET "
                    SQLstr2 += " DIV =  " & T060112更ST_DIV
                    ' The row is found by CHKKEY, so every row sharing that key receives the same
                    ' DIV.
                    SQLstr2 += " where CHKKEY ='" & SqlTextConv(rd("tb1_CHKKEY")) & "';"
                    db.ExecuteSql(SQLstr2)
                Loop
            End If

            J060112更ST = True

        Catch ex As Exception
            Throw New Exception("J060112更ST " + ex.Message, ex)
        Finally
            ' The reader is disposed even when an update throws, because the read loop is still
            ' open while the updates run.
            If rd IsNot Nothing Then rd.Dispose()
        End Try


    End Function
    '0000011	1	まるめ１１－１
    Public Function J060113更11(gikbn1 As Integer) As Boolean
        Dim SQLstr1 As String
        Dim SQLstr2 As String
        Dim rd As OdbcDataReader = Nothing

        J060113更11 = False

        ' This runs outside the Try, so a failed delete is not wrapped with the method name.
        ' Clearing the table first means J060112更ST later numbers only rows from this run.
        db.ExecuteSql("Delete From JISY07WK")

        SQLstr1 = "select "
        SQLstr1 += " tb1.NENDO as tb1_NENDO"
        SQLstr1 += ",tb1.TUKI as tb1_TUKI"
        SQLstr1 += ",tb1.TCD as tb1_TCD"
        SQLstr1 += ",tb1.HCD as tb1_HCD"
        SQLstr1 += ",tb1.DIV as tb1_DIV"
        SQLstr1 += ",tb1.CHKKEY as tb1_CHKKEY"
        SQLstr1 += ",tb1.J0001 as tb1_J0001"
        SQLstr1 += ",tb1.J0002 as tb1_J0002"
        SQLstr1 += ",tb1.J0003 as tb1_J0003"
        SQLstr1 += ",tb1.J0004 as tb1_J0004"
        SQLstr1 += ",tb1.J0010 as tb1_J0010"
        SQLstr1 += ",tb1.J0017 as tb1_J0017"
        SQLstr1 += ",tb1.J0011 as tb1_J0011"
        SQLstr1 += ",tb1.J0014 as tb1_J0014"
        SQLstr1 += " from JISY08F121 as tb1"
        SQLstr1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLstr1 += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        SQLstr1 += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0 only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every insurer
        ' whose 保険者マスタ SEL is 1 matches. Any other value matches neither branch, so no rows are
        ' selected.
        SQLstr1 += " and   " & gikbn1.ToString & " = 0)"
        SQLstr1 += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        SQLstr1 += " and  tb1.J0010<>'' "
        SQLstr1 += " and  tb1.HCD between 300 and 887 "
        ' DIV 1–30 are the base rows. The subquery below checks the partner row at DIV+30 (31–60),
        ' so a base row is kept if either it or its partner has a nonzero J0011.
        SQLstr1 += " and  tb1.DIV between 01 and 30 "
        SQLstr1 += " and  (tb1.J0011<>0 "
        SQLstr1 += " or  ( (select J0011 from JISY08F121 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "

        Try
            rd = db.ExecuteSql2(SQLstr1)

            If rd.HasRows Then
                Do While rd.Read
                    SQLstr2 = "insert into JISY07WK("
                    SQLstr2 += "  NENDO"
                    SQLstr2 += " ,TUKI"
                    SQLstr2 += " ,TCD"
                    SQLstr2 += " ,HCD"
                    SQLstr2 += " ,DIV"
                    SQLstr2 += " ,CHKKEY"
                    SQLstr2 += " ,J0001"
                    SQLstr2 += " ,J0002"
                    SQLstr2 += " ,J0003"
                    SQLstr2 += " ,J0004"
                    SQLstr2 += " ,J0040"
                    SQLstr2 += " ,J0041"
                    SQLstr2 += " ,J0042"
                    SQLstr2 += " ,J0044"
                    SQLstr2 += " ,J0045"
                    SQLstr2 += " ,J0341"
                    SQLstr2 += " ,J0345"
                    SQLstr2 += " ,J0641"
                    SQLstr2 += " ,J0645"
                    SQLstr2 += " ,J0041SORT"
                    SQLstr2 += ")"
                    SQLstr2 += " values("
                    SQLstr2 += " '" & SqlTextConv(rd("tb1_NENDO")) & "'"
                    ' A null TUKI is written as SQL null rather than as an empty quoted string.
                    SQLstr2 += "," & IIf(IsDBNull(rd("tb1_TUKI")), "null", "'" & SqlTextConv(rd("tb1_TUKI")) & "'")
                    SQLstr2 += "," & rd("tb1_TCD").ToString
                    SQLstr2 += "," & rd("tb1_HCD").ToString
                    SQLstr2 += ",'" & SqlTextConv(rd("tb1_DIV")) & "'"
                    SQLstr2 += ",'" & SqlTextConv(rd("tb1_CHKKEY")) & "'"
                    SQLstr2 += ",'" & SqlTextConv(rd("tb1_J0001")) & "'"
                    SQLstr2 += ",'" & SqlTextConv(rd("tb1_J0002")) & "'"
                    SQLstr2 += ",'" & SqlTextConv(rd("tb1_J0003")) & "'"
                    SQLstr2 += ",'" & SqlTextConv(rd("tb1_J0004")) & "'"
                    SQLstr2 += ",'" & SqlTextConv(rd("tb1_J0010")) & "'"
                    ' Because & binds more loosely than + in VB, the DIV+30 inside the filter is
                    ' evaluated before concatenation. For DIV 5, the second lookup reads DIV 35.
                    ' The KBN 7117 results for both rows go into J0041.
                    SQLstr2 += "," & (Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & SqlTextConv(rd("tb1_NENDO")) & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") & " And KBN = '7117'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & SqlTextConv(rd("tb1_NENDO")) & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") + 30 & " And KBN = '7117'", "") + 0)
                    SQLstr2 += ",0"
                    ' J0017 + 0 is computed before the surrounding & concatenation and is stored
                    ' in J0044. J0042, J0045, J0345 and J0645 start at 0.
                    SQLstr2 += ",'" & rd("tb1_J0017") + 0 & "'"
                    SQLstr2 += ",0"
                    ' The same DIV/DIV+30 pairing with KBN 7118 fills J0341, and with 7119 it
                    ' fills J0641.
                    SQLstr2 += "," & (Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & SqlTextConv(rd("tb1_NENDO")) & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") & " And KBN = '7118'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & SqlTextConv(rd("tb1_NENDO")) & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") + 30 & " And KBN = '7118'", "") + 0)
                    SQLstr2 += ",0"
                    SQLstr2 += "," & (Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & SqlTextConv(rd("tb1_NENDO")) & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") & " And KBN = '7119'", "") + Refer2("JISY08KF711", "J0011-J0014", "NENDO = '" & SqlTextConv(rd("tb1_NENDO")) & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") + 30 & " And KBN = '7119'", "") + 0)
                    SQLstr2 += ",0"
                    ' The whole arithmetic expression is evaluated before it is concatenated: the
                    ' row's J0011 − J0014 plus the partner row's J0011-J0014 from JISY08F121. The
                    ' result becomes J0041SORT, which J060112更ST sorts on.
                    SQLstr2 += "," & rd("tb1_J0011") - rd("tb1_J0014") + Refer2("JISY08F121", "J0011-J0014", "NENDO = '" & SqlTextConv(rd("tb1_NENDO")) & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") + 30, "") + 0
                    SQLstr2 += ");"
                    db.ExecuteSql(SQLstr2)
                Loop
            End If
            J060113更11 = True
        Catch ex As Exception
            Throw New Exception("J060113更11 " + ex.Message, ex)
        Finally
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal. A DBNull value
    ''' converts to an empty string.
    ''' </summary>
    Private Shared Function SqlTextConv(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
