' Rebuilds the rows of table JB04001 for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, one division (DIV
' 01 to 04) per JB40x集 method. Each method first deletes its own division's rows. It then reads
' the qualifying source rows and inserts one JB04001 row per source row, all through the shared db
' object. None of these methods reads JB04001, so the order they are called in does not change
' what they write. Values are spliced into the SQL text, with ZeroIfDBNull turning database nulls
' into 0, and each method returns True or throws an exception tagged with its name.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class ClsSumm

    ''' <summary>
    ''' Builds division 01 from JISY01 columns J0061 to J0066, plus three values fetched through
    ''' Refer2; JB0014 is not in this division's column list.
    ''' </summary>
    Function JB401集() As Boolean
        Dim dtlRdr As Data.Odbc.OdbcDataReader = Nothing
        Dim retBln As Boolean = False
        Dim selectSql As String, insertSql As String, updateSql As String, deleteSql As String, schkey As String
        ' wkDiv, the literal in the delete's div = 01 and the "01" suffix of schkey are three
        ' separate spellings of the division and must be changed together.
        Dim wkDiv As String = "01" '除外
        ' Clearing the division before inserting lets the method be rerun without duplicating
        ' rows; whatever the select returns replaces what was there.
        deleteSql = "delete from JB04001"
        deleteSql += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 01;"
        selectSql = "select "
        selectSql += " tb1.NENDO as tb1_NENDO"
        selectSql += ",tb1.TCD as tb1_TCD"
        selectSql += ",tb1.HCD as tb1_HCD"
        selectSql += ",tb1.J0061 as tb1_J0061"
        selectSql += ",tb1.NENDO  as tb1_NENDO "
        selectSql += ",tb1.TCD  as tb1_TCD "
        selectSql += ",tb1.HCD  as tb1_HCD "
        selectSql += ",tb1.J0062 as tb1_J0062"
        selectSql += ",tb1.J0065 as tb1_J0065"
        selectSql += ",tb1.J0064 as tb1_J0064"
        selectSql += ",tb1.J0063 as tb1_J0063"
        selectSql += ",tb1.J0066 as tb1_J0066"
        selectSql += " from JISY01 as tb1"
        ' A row qualifies when HCD lies in 1..887 inclusive and the 報告マスタ row with the same TCD
        ' and HCD has J_ADD = 1. With no such 報告マスタ row the subquery yields NULL and the row is
        ' skipped. Under standard SQL, more than one matching row makes the scalar subquery fail.
        selectSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                    & " and  tb1.HCD between 001 and 887 " _
                    & " and   (select J_ADD from 報告マスタ where " _
                    & " TCD = tb1.TCD " _
                    & " and  HCD = tb1.HCD)  = 1 "

        Try
            '　削除処理
            db.ExecuteSql(deleteSql)
            '　対象レコード選択　
            dtlRdr = db.ExecuteSql2(selectSql)
            ' With no qualifying rows nothing is inserted, the delete still stands, and the method
            ' still reports success.
            If dtlRdr.HasRows Then
                While dtlRdr.Read
                    ' The key is gﾈﾝﾄﾞ formatted as "yyyy", six zeros, the code as two digits, HCD
                    ' as three digits when numeric, then the division. For example, year 2023,
                    ' code 13 and HCD 5 give "2023" & "000000" & "13" & "005" & "01" =
                    ' "20230000001300501", 17 characters.
                    schkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dtlRdr("tb1_HCD")) & "01"
                    insertSql = "insert into JB04001("
                    insertSql += "  NENDO"
                    insertSql += " ,TCD"
                    insertSql += " ,HCD"
                    insertSql += " ,DIV"
                    insertSql += " ,CHKKEY"
                    insertSql += " ,JB0012"
                    insertSql += " ,JB0013"
                    insertSql += " ,JB0015"
                    insertSql += " ,JB0016"
                    insertSql += " ,JB0017"
                    insertSql += " ,JB0018"
                    insertSql += " ,JB0019"
                    insertSql += " ,JB0020"
                    insertSql += " ,JB0021"
                    insertSql += ")"
                    insertSql += " values("
                    ' Only NENDO and CHKKEY are quoted. Every other value goes in as written, so
                    ' each column read must hold a numeric value. A DBNull value is written as
                    ' 0, the column default, which JB4集3 adds up.
                    insertSql += " " & "'" + dtlRdr("tb1_NENDO") + "'" 'NENDO
                    insertSql += "," & dtlRdr("tb1_TCD") 'TCD
                    insertSql += "," & dtlRdr("tb1_HCD") 'HCD
                    insertSql += "," & wkDiv  'DIV
                    insertSql += ",'" & schkey & "'" 'CHKKEY
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0061")) 'JB0012

                    ' JB0013 is taken from JISY10.J0082 for this row's NENDO, TCD and HCD with DIV
                    ' 00. Refer2's result is appended unquoted, so it must be usable as SQL text
                    ' on its own.
                    insertSql += "," & Refer2("JISY10", "J0082", "NENDO = '" & dtlRdr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtlRdr("tb1_TCD") & " And " & "HCD" & " = " & dtlRdr("tb1_HCD") & " And " & "DIV" & " = " & "00", "") 'JB0013
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0062")) 'JB0015
                    ' JB0016 and JB0017 come from J5222 and J5223 of JISY07001C, matched on NENDO,
                    ' TCD and HCD only, with no DIV condition.
                    insertSql += "," & Refer2("JISY07001C", "J5222", "NENDO = '" & dtlRdr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtlRdr("tb1_TCD") & " And " & "HCD" & " = " & dtlRdr("tb1_HCD"), "") 'JB0016
                    insertSql += "," & Refer2("JISY07001C", "J5223", "NENDO = '" & dtlRdr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dtlRdr("tb1_TCD") & " And " & "HCD" & " = " & dtlRdr("tb1_HCD"), "") 'JB0017
                    '差引可能計算額は無し
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0065")) 'JB0018
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0064")) 'JB0019
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0063")) 'JB0020
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0066")) 'JB0021
                    insertSql += ");"

                    ' Each row is inserted by its own statement while the reader is still open. A
                    ' failure part way stops the loop, with the delete and the earlier inserts
                    ' already executed.
                    db.ExecuteSql(insertSql)
                End While
            End If

            ' This is reached only after every row is inserted. Because the Catch always rethrows,
            ' the method either returns True or raises, never False.
            retBln = True
        Catch ex As Exception
            ' The method name is prefixed to the message so a caller running several divisions can
            ' tell which one failed; the original exception is kept as InnerException.
            Throw New Exception("JB401集 " & ex.Message, ex)
        Finally
            ' This runs on both paths; dtlRdr stays Nothing if the delete or ExecuteSql2 threw
            ' before it was assigned.
            If dtlRdr IsNot Nothing Then dtlRdr.Dispose()
        End Try
        Return retBln
    End Function

    ' Returns the value as written in SQL, or 0 when it is DBNull.
    Private Function ZeroIfDBNull(ByVal v As Object) As String
        ' For example, DBNull gives "0" and a value 1234 gives "1234"; the caller splices the text
        ' straight into the VALUES list.
        If IsDBNull(v) Then Return "0"
        Return CStr(v)
    End Function

    ''' <summary>
    ''' Same pattern as JB401集 for division 02. It copies J0081 to J0084 of JISY01 one-to-one into
    ''' JB0012 to JB0015, with no lookups.
    ''' </summary>
    Function JB402集() As Boolean
        Dim dtlRdr As Data.Odbc.OdbcDataReader = Nothing
        Dim retBln As Boolean = False
        Dim selectSql As String, insertSql As String, updateSql As String, deleteSql As String, schkey As String
        ' Must agree with the div = 02 in the delete and the "02" suffix of schkey.
        Dim wkDiv As String = "02" '除外
        deleteSql = "delete from JB04001"
        deleteSql += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 02;"
        selectSql = "select "
        selectSql += " tb1.NENDO as tb1_NENDO"
        selectSql += ",tb1.TCD as tb1_TCD"
        selectSql += ",tb1.HCD as tb1_HCD"
        selectSql += ",tb1.J0081 as tb1_J0081"
        selectSql += ",tb1.J0082 as tb1_J0082"
        selectSql += ",tb1.J0083 as tb1_J0083"
        selectSql += ",tb1.J0084 as tb1_J0084"
        selectSql += " from JISY01 as tb1"
        selectSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                    & " and  tb1.HCD between 001 and 887 " _
                    & " and   (select J_ADD from 報告マスタ where " _
                    & " TCD = tb1.TCD " _
                    & " and  HCD = tb1.HCD)  = 1 "

        Try
            '　削除処理
            db.ExecuteSql(deleteSql)
            '　対象レコード選択　
            dtlRdr = db.ExecuteSql2(selectSql)
            If dtlRdr.HasRows Then
                While dtlRdr.Read
                    ' Keys of different divisions for the same HCD differ only in their last two
                    ' digits, e.g. HCD 5 ends "00502" here and "00501" in division 01.
                    schkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dtlRdr("tb1_HCD")) & "02"
                    insertSql = "insert into JB04001("
                    insertSql += "  NENDO"
                    insertSql += " ,TCD"
                    insertSql += " ,HCD"
                    insertSql += " ,DIV"
                    insertSql += " ,CHKKEY"
                    insertSql += " ,JB0012"
                    insertSql += " ,JB0013"
                    insertSql += " ,JB0014"
                    insertSql += " ,JB0015"
                    insertSql += ")"
                    insertSql += " values("
                    ' NENDO is taken from the row just read, which the WHERE clause matched to
                    ' gﾈﾝﾄﾞ, rather than from gﾈﾝﾄﾞ itself.
                    insertSql += " " & "'" + dtlRdr("tb1_NENDO") + "'" 'NENDO
                    insertSql += "," & dtlRdr("tb1_TCD") 'TCD
                    insertSql += "," & dtlRdr("tb1_HCD") 'HCD
                    insertSql += "," & wkDiv  'DIV
                    insertSql += ",'" & schkey & "'" 'CHKKEY
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0081")) 'JB0012
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0082")) 'JB0013
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0083")) 'JB0014
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0084")) 'JB0015
                    insertSql += ");"

                    db.ExecuteSql(insertSql)
                End While
            End If

            ' As in JB401集, only True is ever returned; any failure leaves through the Catch.
            retBln = True
        Catch ex As Exception
            Throw New Exception("JB402集 " & ex.Message, ex)
        Finally
            If dtlRdr IsNot Nothing Then dtlRdr.Dispose()
        End Try
        Return retBln
    End Function

    ''' <summary>
    ''' Division 03 reads the same column names J0081 to J0084 as JB402集, but from table JISY012,
    ''' and it narrows HCD to 300..887.
    ''' </summary>
    Function JB403集() As Boolean
        Dim dtlRdr As Data.Odbc.OdbcDataReader = Nothing
        Dim retBln As Boolean = False
        Dim selectSql As String, insertSql As String, updateSql As String, deleteSql As String, schkey As String
        ' Must agree with the div = 03 in the delete and the "03" suffix of schkey.
        Dim wkDiv As String = "03" '除外
        deleteSql = "delete from JB04001"
        deleteSql += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 03;"
        selectSql = "select "
        selectSql += " tb1.NENDO as tb1_NENDO"
        selectSql += ",tb1.TCD as tb1_TCD"
        selectSql += ",tb1.HCD as tb1_HCD"
        selectSql += ",tb1.J0081 as tb1_J0081"
        selectSql += ",tb1.J0082 as tb1_J0082"
        selectSql += ",tb1.J0083 as tb1_J0083"
        selectSql += ",tb1.J0084 as tb1_J0084"
        selectSql += " from JISY012 as tb1"
        ' Unlike the other divisions, HCD 1 to 299 are excluded here, so they never get a DIV 03
        ' row even when J_ADD is 1.
        selectSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                    & " and  tb1.HCD between 300 and 887 " _
                    & " and   (select J_ADD from 報告マスタ where " _
                    & " TCD = tb1.TCD " _
                    & " and  HCD = tb1.HCD)  = 1 "

        Try
            '　削除処理
            db.ExecuteSql(deleteSql)
            '　対象レコード選択　
            dtlRdr = db.ExecuteSql2(selectSql)
            If dtlRdr.HasRows Then
                While dtlRdr.Read
                    ' For example, year 2023, code 13 and HCD 300 give "20230000001330003".
                    schkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dtlRdr("tb1_HCD")) & "03"
                    insertSql = "insert into JB04001("
                    insertSql += "  NENDO"
                    insertSql += " ,TCD"
                    insertSql += " ,HCD"
                    insertSql += " ,DIV"
                    insertSql += " ,CHKKEY"
                    insertSql += " ,JB0012"
                    insertSql += " ,JB0013"
                    insertSql += " ,JB0014"
                    insertSql += " ,JB0015"
                    insertSql += ")"
                    insertSql += " values("
                    insertSql += " " & "'" + dtlRdr("tb1_NENDO") + "'" 'NENDO
                    insertSql += "," & dtlRdr("tb1_TCD") 'TCD
                    insertSql += "," & dtlRdr("tb1_HCD") 'HCD
                    insertSql += "," & wkDiv  'DIV
                    insertSql += ",'" & schkey & "'" 'CHKKEY
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0081")) 'JB0012
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0082")) 'JB0013
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0083")) 'JB0014
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0084")) 'JB0015
                    insertSql += ");"

                    db.ExecuteSql(insertSql)
                End While
            End If

            ' As in the other divisions, the method returns True or raises.
            retBln = True
        Catch ex As Exception
            Throw New Exception("JB403集 " & ex.Message, ex)
        Finally
            If dtlRdr IsNot Nothing Then dtlRdr.Dispose()
        End Try
        Return retBln
    End Function

    ''' <summary>
    ''' Division 04 copies J0091 to J0094 of JISY01 into JB0012 to JB0015. It uses the same HCD
    ''' range 1..887 and J_ADD filter as divisions 01 and 02.
    ''' </summary>
    Function JB404集() As Boolean
        Dim dtlRdr As Data.Odbc.OdbcDataReader = Nothing
        Dim retBln As Boolean = False
        Dim selectSql As String, insertSql As String, updateSql As String, deleteSql As String, schkey As String
        ' Must agree with the div = 04 in the delete and the "04" suffix of schkey.
        Dim wkDiv As String = "04" '除外
        deleteSql = "delete from JB04001"
        deleteSql += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 04;"
        selectSql = "select "
        selectSql += " tb1.NENDO as tb1_NENDO"
        selectSql += ",tb1.TCD as tb1_TCD"
        selectSql += ",tb1.HCD as tb1_HCD"
        selectSql += ",tb1.J0091 as tb1_J0091"
        selectSql += ",tb1.J0092 as tb1_J0092"
        selectSql += ",tb1.J0093 as tb1_J0093"
        selectSql += ",tb1.J0094 as tb1_J0094"
        selectSql += " from JISY01 as tb1"
        selectSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                    & " and  tb1.HCD between 001 and 887 " _
                    & " and   (select J_ADD from 報告マスタ where " _
                    & " TCD = tb1.TCD " _
                    & " and  HCD = tb1.HCD)  = 1 "

        Try
            '　削除処理
            db.ExecuteSql(deleteSql)
            '　対象レコード選択　
            dtlRdr = db.ExecuteSql2(selectSql)
            If dtlRdr.HasRows Then
                While dtlRdr.Read
                    ' For example, year 2023, code 13 and HCD 887 give "20230000001388704".
                    schkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dtlRdr("tb1_HCD")) & "04"
                    insertSql = "insert into JB04001("
                    insertSql += "  NENDO"
                    insertSql += " ,TCD"
                    insertSql += " ,HCD"
                    insertSql += " ,DIV"
                    insertSql += " ,CHKKEY"
                    insertSql += " ,JB0012"
                    insertSql += " ,JB0013"
                    insertSql += " ,JB0014"
                    insertSql += " ,JB0015"
                    insertSql += ")"
                    insertSql += " values("
                    insertSql += " " & "'" + dtlRdr("tb1_NENDO") + "'" 'NENDO
                    insertSql += "," & dtlRdr("tb1_TCD") 'TCD
                    insertSql += "," & dtlRdr("tb1_HCD") 'HCD
                    insertSql += "," & wkDiv  'DIV
                    insertSql += ",'" & schkey & "'" 'CHKKEY
                    ' Null source values become 0 here, as in the other divisions.
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0091")) 'JB0012
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0092")) 'JB0013
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0093")) 'JB0014
                    insertSql += "," & ZeroIfDBNull(dtlRdr("tb1_J0094")) 'JB0015
                    insertSql += ");"

                    db.ExecuteSql(insertSql)
                End While
            End If

            retBln = True
        Catch ex As Exception
            Throw New Exception("JB404集 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If dtlRdr IsNot Nothing Then dtlRdr.Dispose()
        End Try
        Return retBln
    End Function

End Class
