' Builds yearly working tables for one prefecture code in three steps, using the shared db
' connection and the globals gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. JB53集0 clears earlier JB05031 and JB05032
' rows and all of JISY07WK, then writes one JB05032 row of fixed codes and check keys. JB53集1
' expands qualifying JISY07001 records into JISY07WK, one row per filled slot. JB53集2 rebuilds
' JISY07WK2 by summing those rows. JB53集1 appends without deleting, so JB53集0 has to run first or
' rows pile up, and JB53集2 only sees what JB53集1 has written.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc

Partial Public Class ClsSumm

    'UPGRADE_NOTE: db は、新しい Object 型の Object として宣言されました。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A6D18AA2-8AAD-475D-B304-677C037D5AC8"' をクリックしてください。

    ''' <summary>
    ''' JB53集0 JISY07WK
    ''' </summary>
    Public Function JB53集0() As Boolean

        ' ret stays False until every statement has run. Failures are rethrown wrapped, so a
        ' normal return always yields True.
        Dim ret As Boolean = False
        Dim Sql As String
        Dim HOSID As String
        Dim SONID As String
        '異動無し
        HOSID = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "99900"
        '医科
        SONID = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "88800"
        '合計
        Dim GOKEI As String = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00000"
        ' Each check key is the gﾈﾝﾄﾞ year formatted as yyyy, then six zeros, then the prefecture
        ' code padded to two digits, then a five-digit tail. For example, year 2023 and code 7
        ' give HOSID 20230000000799900.
        Try
            Sql = "Delete From JB05031 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            Sql = Sql & "Delete From JB05032 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            ' JISY07WK is cleared for every year and code, not just the current ones. JB53集1 only
            ' appends, so this delete is what stops repeated runs from duplicating rows.
            Sql = Sql & "Delete From JISY07WK;"

            ' The three deletes go out as one semicolon-separated batch in a single call.
            Call db.ExecuteSql(Sql)

            Sql = "Insert Into JB05032 ("
            Sql = Sql & " NENDO"
            Sql = Sql & ",TCD"
            Sql = Sql & ",HCD01"
            Sql = Sql & ",HCD02"
            Sql = Sql & ",HCD03"
            Sql = Sql & ",DIV01"
            Sql = Sql & ",DIV02"
            Sql = Sql & ",DIV03"
            Sql = Sql & ",CHKKEY01"
            Sql = Sql & ",CHKKEY02"
            Sql = Sql & ",CHKKEY03"
            Sql = Sql & ")"
            Sql = Sql & " Values("

            Sql = Sql & " '" & gﾈﾝﾄﾞ & "'"
            Sql = Sql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
            ' HCD01 to HCD03 carry 999, 888 and 0. Each pairs with CHKKEY01 to CHKKEY03, whose
            ' last five characters are that code followed by 00. All the DIV columns are 0.
            Sql = Sql & ",999"
            Sql = Sql & ",888"
            Sql = Sql & ",000"
            Sql = Sql & ",0"
            Sql = Sql & ",0"
            Sql = Sql & ",0"
            Sql = Sql & ",'" & HOSID & "'"
            Sql = Sql & ",'" & SONID & "'"
            Sql = Sql & ",'" & GOKEI & "'"

            Sql = Sql & ");"
            Call db.ExecuteSql(Sql)

            ret = True

        Catch ex As Exception
            ' Prefixes the step name to the message and keeps the original as the inner exception,
            ' so callers can tell which step failed.
            Throw New Exception("JB53集0 " & ex.Message, ex)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' JB53集1 JISY07WK事業所集計ワ－クテーブル
    ''' </summary>
    Public Function JB53集1() As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim Sql As String
        Dim WkSql As String
        Dim SqlIns As String = ""

        Sql = "Select"
        Sql = Sql & " tb1.*"
        Sql = Sql & " From JISY07001 As tb1"
        Sql = Sql & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql = Sql & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql = Sql & "   And tb1.HCD Between 1 And 299"
        Sql = Sql & "   And (tb1.DIV = 00 Or tb1.DIV = 04)"
        ' The scalar subquery keeps a record only when its 報告マスタ row for the same TCD and HCD has
        ' J_ADD = 1. With no matching row the subquery is NULL and the record is dropped.
        Sql = Sql & "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        Sql = Sql & " Order By tb1.HCD"
        Sql = Sql & ";"

        Try
            ' HasRows guards the loop, so an empty result still falls through to a True return.
            rs = db.ExecuteSql2(Sql)
            If rs.HasRows = True Then
                Do While rs.Read
                    ' WkSql is reset for each record, so each batch holds only that record's slot
                    ' inserts.
                    WkSql = ""

                    SqlIns = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    ' SqlIns is the shared prefix for every slot of the current record. DIV is
                    ' written as 0 whether the source DIV was 00 or 04.
                    SqlIns &= " Values('" & rs("NENDO") & "'," & rs("TCD") & "," & rs("HCD") & ",0,"

                    ' Fifteen slots, with suffixes 01 to 15, are handled alike. A slot is written
                    ' only when its J1041nn value is nonzero, taking J1002nn as J0002 with single
                    ' quotes doubled, an empty J0040, J1041nn as J0041 and J1045nn as J0045. For
                    ' example, J104101 = 3 and J104103 = 2 with the rest zero give two inserts.
                    If rs("J104101") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100201").ToString().Replace("'", "''") & "',''," & rs("J104101") & "," & rs("J104501") & ");"
                    End If

                    If rs("J104102") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100202").ToString().Replace("'", "''") & "',''," & rs("J104102") & "," & rs("J104502") & ");"
                    End If

                    If rs("J104103") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100203").ToString().Replace("'", "''") & "',''," & rs("J104103") & "," & rs("J104503") & ");"
                    End If

                    If rs("J104104") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100204").ToString().Replace("'", "''") & "',''," & rs("J104104") & "," & rs("J104504") & ");"
                    End If

                    If rs("J104105") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100205").ToString().Replace("'", "''") & "',''," & rs("J104105") & "," & rs("J104505") & ");"
                    End If

                    If rs("J104106") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100206").ToString().Replace("'", "''") & "',''," & rs("J104106") & "," & rs("J104506") & ");"
                    End If

                    If rs("J104107") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100207").ToString().Replace("'", "''") & "',''," & rs("J104107") & "," & rs("J104507") & ");"
                    End If

                    If rs("J104108") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100208").ToString().Replace("'", "''") & "',''," & rs("J104108") & "," & rs("J104508") & ");"
                    End If

                    If rs("J104109") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100209").ToString().Replace("'", "''") & "',''," & rs("J104109") & "," & rs("J104509") & ");"
                    End If

                    If rs("J104110") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100210").ToString().Replace("'", "''") & "',''," & rs("J104110") & "," & rs("J104510") & ");"
                    End If

                    If rs("J104111") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100211").ToString().Replace("'", "''") & "',''," & rs("J104111") & "," & rs("J104511") & ");"
                    End If

                    If rs("J104112") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100212").ToString().Replace("'", "''") & "',''," & rs("J104112") & "," & rs("J104512") & ");"
                    End If

                    If rs("J104113") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100213").ToString().Replace("'", "''") & "',''," & rs("J104113") & "," & rs("J104513") & ");"
                    End If

                    If rs("J104114") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100214").ToString().Replace("'", "''") & "',''," & rs("J104114") & "," & rs("J104514") & ");"
                    End If

                    If rs("J104115") <> 0 Then
                        WkSql &= SqlIns & "'" & rs("J100215").ToString().Replace("'", "''") & "',''," & rs("J104115") & "," & rs("J104515") & ");"
                    End If

                    ' All inserts for one record go in one batched call. A record with every slot
                    ' zero causes no call.
                    If WkSql <> "" Then
                        Call db.ExecuteSql(WkSql)
                    End If
                Loop
            End If

            ret = True

        Catch ex As Exception
            Throw New Exception("JB53集1 " & ex.Message, ex)

        Finally
            ' Disposing in Finally closes the reader whether the loop completes or throws.
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' JB53集2 JISY07WK2事業所集計ワ－クテーブル
    ''' </summary>
    Public Function JB53集2() As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim Sql As String
        Dim WkSql As String

        ' This runs before the Try, so a failure here propagates without the JB53集2 prefix.
        WkSql = "Delete From JISY07WK2;"

        Call db.ExecuteSql(WkSql)

        Sql = "Select"
        Sql = Sql & " tb1.NENDO"
        Sql = Sql & ",tb1.TCD"
        Sql = Sql & ",tb1.HCD"
        Sql = Sql & ",tb1.J0002"
        Sql = Sql & ",Sum(tb1.J0041) As J0041"
        Sql = Sql & ",Sum(tb1.J0045) As J0045"
        Sql = Sql & " From JISY07WK As tb1"
        Sql = Sql & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql = Sql & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Rows with the same HCD and J0002 text merge into one, summing J0041 and J0045. For
        ' example, two slots of HCD 5 both named X, with J0041 of 3 and 2, give one row with 5.
        ' J0040 and DIV are not carried over.
        Sql = Sql & " Group By tb1.NENDO , tb1.TCD , tb1.HCD , tb1.J0002"
        ' Sorting by J0002 then HCD fixes only the order in which rows are inserted.
        Sql = Sql & " Order By tb1.J0002 , tb1.HCD"
        Sql = Sql & ";"

        Try
            rs = db.ExecuteSql2(Sql)
            If rs.HasRows = True Then
                Do While rs.Read
                    WkSql = "Insert Into JISY07WK2 ("
                    WkSql &= " NENDO"
                    WkSql &= ",TCD"
                    WkSql &= ",HCD"
                    WkSql &= ",J0002"
                    WkSql &= ",J0041"
                    WkSql &= ",J0045"
                    WkSql &= ")"
                    WkSql &= " Values("
                    WkSql &= " '" & rs("NENDO") & "'"
                    WkSql &= "," & rs("TCD")
                    WkSql &= "," & rs("HCD")
                    ' Single quotes in J0002 are doubled again because the grouped value is
                    ' rebuilt into a new string literal.
                    WkSql &= ",'" & rs("J0002").ToString().Replace("'", "''") & "'"
                    WkSql &= "," & rs("J0041")
                    WkSql &= "," & rs("J0045")
                    WkSql &= ");"

                    ' Each grouped row is inserted with its own call.
                    Call db.ExecuteSql(WkSql)
                Loop
            End If

            ret = True

        Catch ex As Exception
            Throw New Exception("JB53集2 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        Return ret

    End Function

End Class
