' Clears chosen column groups in the JISY07031 rows picked by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and gikbn1, and keeps the other column groups as they were. J06031更12 builds one SELECT for the
' key columns and eleven groups of nine J columns, then walks the reader and sends one UPDATE per
' row through db. The three g values and db come from the class rather than from parameters, so
' they must be set before the call. The SELECT aliases and the names looked up on the reader must
' stay in step, or the lookups fail inside the loop.
Option Explicit On

Imports System.Data.Odbc
Imports System.Web.HttpContext

Partial Public Class ClsKousin

    '2020/12/10 追加
    Public Function J06031更12(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes it.
        Dim myReader As OdbcDataReader = Nothing
        ' Stays False until every row has been handled; the Catch rethrows, so this starting value
        ' never reaches a caller.
        Dim bRtn As Boolean = False

        ' Holds the one SELECT statement, built once before the Try and run once.
        Dim SQLSTR As String

        ' Holds the UPDATE text for the current row only; the assignment inside the loop starts it
        ' fresh, so nothing from an earlier row carries over.
        Dim KSQLSTR As String

        ' Every column gets a tb1_ alias, and the loop reads values by these aliases, so renaming
        ' one here means renaming the matching myReader key too.
        SQLSTR = "select "
        ' PKSEQ is not used in the filter; it is read back only to build the WHERE clause that
        ' targets the row in its UPDATE.
        SQLSTR = SQLSTR & " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO, TUKI, TCD, HCD, DIV and CHKKEY are selected here; all but TUKI are written back
        ' unchanged in the SET list.
        SQLSTR = SQLSTR & ",tb1.NENDO as tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TUKI as tb1_TUKI"
        SQLSTR = SQLSTR & ",tb1.TCD as tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD as tb1_HCD"
        SQLSTR = SQLSTR & ",tb1.DIV as tb1_DIV"
        SQLSTR = SQLSTR & ",tb1.CHKKEY as tb1_CHKKEY"

        ' Group J1001, the first of four groups (J1001 to J1004) that the UPDATE sets to empty
        ' strings regardless of what is read here.
        SQLSTR = SQLSTR & ",tb1.J100101 as tb1_J100101"
        SQLSTR = SQLSTR & ",tb1.J100102 as tb1_J100102"
        SQLSTR = SQLSTR & ",tb1.J100103 as tb1_J100103"
        SQLSTR = SQLSTR & ",tb1.J100104 as tb1_J100104"
        SQLSTR = SQLSTR & ",tb1.J100105 as tb1_J100105"
        SQLSTR = SQLSTR & ",tb1.J100106 as tb1_J100106"
        SQLSTR = SQLSTR & ",tb1.J100107 as tb1_J100107"
        SQLSTR = SQLSTR & ",tb1.J100108 as tb1_J100108"
        SQLSTR = SQLSTR & ",tb1.J100109 as tb1_J100109"
        SQLSTR = SQLSTR & ",tb1.J100201 as tb1_J100201"
        SQLSTR = SQLSTR & ",tb1.J100202 as tb1_J100202"
        SQLSTR = SQLSTR & ",tb1.J100203 as tb1_J100203"
        SQLSTR = SQLSTR & ",tb1.J100204 as tb1_J100204"
        SQLSTR = SQLSTR & ",tb1.J100205 as tb1_J100205"
        SQLSTR = SQLSTR & ",tb1.J100206 as tb1_J100206"
        SQLSTR = SQLSTR & ",tb1.J100207 as tb1_J100207"
        SQLSTR = SQLSTR & ",tb1.J100208 as tb1_J100208"
        SQLSTR = SQLSTR & ",tb1.J100209 as tb1_J100209"
        SQLSTR = SQLSTR & ",tb1.J100301 as tb1_J100301"
        SQLSTR = SQLSTR & ",tb1.J100302 as tb1_J100302"
        SQLSTR = SQLSTR & ",tb1.J100303 as tb1_J100303"
        SQLSTR = SQLSTR & ",tb1.J100304 as tb1_J100304"
        SQLSTR = SQLSTR & ",tb1.J100305 as tb1_J100305"
        SQLSTR = SQLSTR & ",tb1.J100306 as tb1_J100306"
        SQLSTR = SQLSTR & ",tb1.J100307 as tb1_J100307"
        SQLSTR = SQLSTR & ",tb1.J100308 as tb1_J100308"
        SQLSTR = SQLSTR & ",tb1.J100309 as tb1_J100309"
        SQLSTR = SQLSTR & ",tb1.J100401 as tb1_J100401"
        SQLSTR = SQLSTR & ",tb1.J100402 as tb1_J100402"
        SQLSTR = SQLSTR & ",tb1.J100403 as tb1_J100403"
        SQLSTR = SQLSTR & ",tb1.J100404 as tb1_J100404"
        SQLSTR = SQLSTR & ",tb1.J100405 as tb1_J100405"
        SQLSTR = SQLSTR & ",tb1.J100406 as tb1_J100406"
        SQLSTR = SQLSTR & ",tb1.J100407 as tb1_J100407"
        SQLSTR = SQLSTR & ",tb1.J100408 as tb1_J100408"
        SQLSTR = SQLSTR & ",tb1.J100409 as tb1_J100409"
        ' Group J1040 is selected here, and the UPDATE clears it to empty strings along with J1001
        ' to J1004.
        SQLSTR = SQLSTR & ",tb1.J104001 as tb1_J104001"
        SQLSTR = SQLSTR & ",tb1.J104002 as tb1_J104002"
        SQLSTR = SQLSTR & ",tb1.J104003 as tb1_J104003"
        SQLSTR = SQLSTR & ",tb1.J104004 as tb1_J104004"
        SQLSTR = SQLSTR & ",tb1.J104005 as tb1_J104005"
        SQLSTR = SQLSTR & ",tb1.J104006 as tb1_J104006"
        SQLSTR = SQLSTR & ",tb1.J104007 as tb1_J104007"
        SQLSTR = SQLSTR & ",tb1.J104008 as tb1_J104008"
        SQLSTR = SQLSTR & ",tb1.J104009 as tb1_J104009"
        ' Group J1041 is selected here and is zeroed in the UPDATE, so its read values do not
        ' reach the database again.
        SQLSTR = SQLSTR & ",tb1.J104101 as tb1_J104101"
        SQLSTR = SQLSTR & ",tb1.J104102 as tb1_J104102"
        SQLSTR = SQLSTR & ",tb1.J104103 as tb1_J104103"
        SQLSTR = SQLSTR & ",tb1.J104104 as tb1_J104104"
        SQLSTR = SQLSTR & ",tb1.J104105 as tb1_J104105"
        SQLSTR = SQLSTR & ",tb1.J104106 as tb1_J104106"
        SQLSTR = SQLSTR & ",tb1.J104107 as tb1_J104107"
        SQLSTR = SQLSTR & ",tb1.J104108 as tb1_J104108"
        SQLSTR = SQLSTR & ",tb1.J104109 as tb1_J104109"
        ' Group J1042 is one of three groups whose read values are written back, so these aliases
        ' must exist for the lookups in the loop.
        SQLSTR = SQLSTR & ",tb1.J104201 as tb1_J104201"
        SQLSTR = SQLSTR & ",tb1.J104202 as tb1_J104202"
        SQLSTR = SQLSTR & ",tb1.J104203 as tb1_J104203"
        SQLSTR = SQLSTR & ",tb1.J104204 as tb1_J104204"
        SQLSTR = SQLSTR & ",tb1.J104205 as tb1_J104205"
        SQLSTR = SQLSTR & ",tb1.J104206 as tb1_J104206"
        SQLSTR = SQLSTR & ",tb1.J104207 as tb1_J104207"
        SQLSTR = SQLSTR & ",tb1.J104208 as tb1_J104208"
        SQLSTR = SQLSTR & ",tb1.J104209 as tb1_J104209"
        ' Group J1044, selected here and set to zero in the UPDATE.
        SQLSTR = SQLSTR & ",tb1.J104401 as tb1_J104401"
        SQLSTR = SQLSTR & ",tb1.J104402 as tb1_J104402"
        SQLSTR = SQLSTR & ",tb1.J104403 as tb1_J104403"
        SQLSTR = SQLSTR & ",tb1.J104404 as tb1_J104404"
        SQLSTR = SQLSTR & ",tb1.J104405 as tb1_J104405"
        SQLSTR = SQLSTR & ",tb1.J104406 as tb1_J104406"
        SQLSTR = SQLSTR & ",tb1.J104407 as tb1_J104407"
        SQLSTR = SQLSTR & ",tb1.J104408 as tb1_J104408"
        SQLSTR = SQLSTR & ",tb1.J104409 as tb1_J104409"
        ' Group J1045, selected here and set to zero in the UPDATE.
        SQLSTR = SQLSTR & ",tb1.J104501 as tb1_J104501"
        SQLSTR = SQLSTR & ",tb1.J104502 as tb1_J104502"
        SQLSTR = SQLSTR & ",tb1.J104503 as tb1_J104503"
        SQLSTR = SQLSTR & ",tb1.J104504 as tb1_J104504"
        SQLSTR = SQLSTR & ",tb1.J104505 as tb1_J104505"
        SQLSTR = SQLSTR & ",tb1.J104506 as tb1_J104506"
        SQLSTR = SQLSTR & ",tb1.J104507 as tb1_J104507"
        SQLSTR = SQLSTR & ",tb1.J104508 as tb1_J104508"
        SQLSTR = SQLSTR & ",tb1.J104509 as tb1_J104509"
        ' Group J1047 is read here and copied back unchanged by the UPDATE.
        SQLSTR = SQLSTR & ",tb1.J104701 as tb1_J104701"
        SQLSTR = SQLSTR & ",tb1.J104702 as tb1_J104702"
        SQLSTR = SQLSTR & ",tb1.J104703 as tb1_J104703"
        SQLSTR = SQLSTR & ",tb1.J104704 as tb1_J104704"
        SQLSTR = SQLSTR & ",tb1.J104705 as tb1_J104705"
        SQLSTR = SQLSTR & ",tb1.J104706 as tb1_J104706"
        SQLSTR = SQLSTR & ",tb1.J104707 as tb1_J104707"
        SQLSTR = SQLSTR & ",tb1.J104708 as tb1_J104708"
        SQLSTR = SQLSTR & ",tb1.J104709 as tb1_J104709"
        ' Group J1048 is the last group in the list, also copied back unchanged; the FROM clause
        ' follows right after its final column.
        SQLSTR = SQLSTR & ",tb1.J104801 as tb1_J104801"
        SQLSTR = SQLSTR & ",tb1.J104802 as tb1_J104802"
        SQLSTR = SQLSTR & ",tb1.J104803 as tb1_J104803"
        SQLSTR = SQLSTR & ",tb1.J104804 as tb1_J104804"
        SQLSTR = SQLSTR & ",tb1.J104805 as tb1_J104805"
        SQLSTR = SQLSTR & ",tb1.J104806 as tb1_J104806"
        SQLSTR = SQLSTR & ",tb1.J104807 as tb1_J104807"
        SQLSTR = SQLSTR & ",tb1.J104808 as tb1_J104808"
        SQLSTR = SQLSTR & ",tb1.J104809 as tb1_J104809"


        ' The WHERE text is appended straight after this, and gikbn1 is pasted in as a literal.
        ' With gikbn1 = 1 the text holds "and 1 = 0" and "and 1= 1", so only the SEL branch can be
        ' true. With gikbn1 = 0 only the HCD branch can match.
        SQLSTR = SQLSTR & " from JISY07031 as tb1"

        ' The filter selects only DIV 00 rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. With gikbn1 = 0 it
        ' matches the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With gikbn1 = 1 it ignores gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
        ' matches every insurer whose 保険者マスタ row has SEL = 1. Any other gikbn1 value matches
        ' nothing, and the method still returns True. The subquery must yield at most one master
        ' row per TCD and HCD. A row with no master entry compares as NULL and is skipped.
        SQLSTR = SQLSTR & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & _
                                                               " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or " & _
                                                                "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & "  and  tb1.DIV = " & "00 "

        ' One Try covers both the SELECT and every UPDATE, so any failure in either is wrapped by
        ' the same Catch.
        Try
            ' The reader stays open while the UPDATEs run, so db must allow a command to run while
            ' a reader is open.
            myReader = db.ExecuteSql2(SQLSTR)
            ' With no matching rows nothing is written, and the method still reports success.
            If myReader.HasRows Then

                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop. Each pass turns one fetched row into one UPDATE.
                While myReader.Read = True
                    ' The assignment discards the previous row's statement; the SET list begins
                    ' with NENDO, which carries no leading comma.
                    KSQLSTR = "UPDATE JISY07031 SET "

                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are rewritten with their own
                    ' values. Only text columns are quoted.
                    KSQLSTR = KSQLSTR & " NENDO =  " & "'" & myReader("tb1_NENDO") & "'"
                    ' TCD and HCD go in unquoted, the same way the filter compares them with
                    ' tb1.TCD and tb1.HCD.
                    KSQLSTR = KSQLSTR & ",TCD =  " & myReader("tb1_TCD")
                    KSQLSTR = KSQLSTR & ",HCD =  " & myReader("tb1_HCD")
                    ' DIV is written without quotes, matching the filter's bare comparison with
                    ' 00.
                    KSQLSTR = KSQLSTR & ",DIV =  " & myReader("tb1_DIV")
                    ' CHKKEY is quoted like NENDO; every later SET item begins with its own comma,
                    ' so the list stays valid when an item is added or removed in the same
                    ' pattern.
                    KSQLSTR = KSQLSTR & ",CHKKEY =  " & "'" & myReader("tb1_CHKKEY") & "'"
                    ' Groups J1001 to J1004 and J1040 are cleared to empty strings.
                    KSQLSTR = KSQLSTR & ",J100101 =  ''"
                    KSQLSTR = KSQLSTR & ",J100102 =  ''"
                    KSQLSTR = KSQLSTR & ",J100103 =  ''"
                    KSQLSTR = KSQLSTR & ",J100104 =  ''"
                    KSQLSTR = KSQLSTR & ",J100105 =  ''"
                    KSQLSTR = KSQLSTR & ",J100106 =  ''"
                    KSQLSTR = KSQLSTR & ",J100107 =  ''"
                    KSQLSTR = KSQLSTR & ",J100108 =  ''"
                    KSQLSTR = KSQLSTR & ",J100109 =  ''"
                    KSQLSTR = KSQLSTR & ",J100201 =  ''"
                    KSQLSTR = KSQLSTR & ",J100202 =  ''"
                    KSQLSTR = KSQLSTR & ",J100203 =  ''"
                    KSQLSTR = KSQLSTR & ",J100204 =  ''"
                    KSQLSTR = KSQLSTR & ",J100205 =  ''"
                    KSQLSTR = KSQLSTR & ",J100206 =  ''"
                    KSQLSTR = KSQLSTR & ",J100207 =  ''"
                    KSQLSTR = KSQLSTR & ",J100208 =  ''"
                    KSQLSTR = KSQLSTR & ",J100209 =  ''"
                    KSQLSTR = KSQLSTR & ",J100301 =  ''"
                    KSQLSTR = KSQLSTR & ",J100302 =  ''"
                    KSQLSTR = KSQLSTR & ",J100303 =  ''"
                    KSQLSTR = KSQLSTR & ",J100304 =  ''"
                    KSQLSTR = KSQLSTR & ",J100305 =  ''"
                    KSQLSTR = KSQLSTR & ",J100306 =  ''"
                    KSQLSTR = KSQLSTR & ",J100307 =  ''"
                    KSQLSTR = KSQLSTR & ",J100308 =  ''"
                    KSQLSTR = KSQLSTR & ",J100309 =  ''"
                    KSQLSTR = KSQLSTR & ",J100401 =  ''"
                    KSQLSTR = KSQLSTR & ",J100402 =  ''"
                    KSQLSTR = KSQLSTR & ",J100403 =  ''"
                    KSQLSTR = KSQLSTR & ",J100404 =  ''"
                    KSQLSTR = KSQLSTR & ",J100405 =  ''"
                    KSQLSTR = KSQLSTR & ",J100406 =  ''"
                    KSQLSTR = KSQLSTR & ",J100407 =  ''"
                    KSQLSTR = KSQLSTR & ",J100408 =  ''"
                    KSQLSTR = KSQLSTR & ",J100409 =  ''"
                    ' J1040 is the last group given ''; from J1041 on, cleared columns get the
                    ' number 0 instead.
                    KSQLSTR = KSQLSTR & ",J104001 =  ''"
                    KSQLSTR = KSQLSTR & ",J104002 =  ''"
                    KSQLSTR = KSQLSTR & ",J104003 =  ''"
                    KSQLSTR = KSQLSTR & ",J104004 =  ''"
                    KSQLSTR = KSQLSTR & ",J104005 =  ''"
                    KSQLSTR = KSQLSTR & ",J104006 =  ''"
                    KSQLSTR = KSQLSTR & ",J104007 =  ''"
                    KSQLSTR = KSQLSTR & ",J104008 =  ''"
                    KSQLSTR = KSQLSTR & ",J104009 =  ''"
                    ' Groups J1041, J1044 and J1045 are cleared to zero.
                    KSQLSTR = KSQLSTR & ",J104101 =  " & 0
                    ' "& 0" appends the digit as text, giving for example ",J104102 =  0" in the
                    ' statement.
                    KSQLSTR = KSQLSTR & ",J104102 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104103 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104104 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104105 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104106 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104107 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104108 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104109 =  " & 0
                    ' Groups J1042, J1047 and J1048 are written back with the values just read, so
                    ' they keep their contents. They are inserted unquoted, so these columns must
                    ' hold numbers.
                    KSQLSTR = KSQLSTR & ",J104201 =  " & myReader("tb1_J104201")
                    ' Each value is turned to text as read; a stored 150 produces ",J104201 =
                    ' 150", which writes the same number back.
                    KSQLSTR = KSQLSTR & ",J104202 =  " & myReader("tb1_J104202")
                    KSQLSTR = KSQLSTR & ",J104203 =  " & myReader("tb1_J104203")
                    KSQLSTR = KSQLSTR & ",J104204 =  " & myReader("tb1_J104204")
                    KSQLSTR = KSQLSTR & ",J104205 =  " & myReader("tb1_J104205")
                    KSQLSTR = KSQLSTR & ",J104206 =  " & myReader("tb1_J104206")
                    KSQLSTR = KSQLSTR & ",J104207 =  " & myReader("tb1_J104207")
                    KSQLSTR = KSQLSTR & ",J104208 =  " & myReader("tb1_J104208")
                    KSQLSTR = KSQLSTR & ",J104209 =  " & myReader("tb1_J104209")
                    ' Group J1044 is zeroed the same way as J1041, with the digit 0 appended
                    ' unquoted.
                    KSQLSTR = KSQLSTR & ",J104401 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104402 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104403 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104404 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104405 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104406 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104407 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104408 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104409 =  " & 0
                    ' Group J1045 is the last zeroed group; the remaining items copy values from
                    ' the reader.
                    KSQLSTR = KSQLSTR & ",J104501 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104502 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104503 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104504 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104505 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104506 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104507 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104508 =  " & 0
                    KSQLSTR = KSQLSTR & ",J104509 =  " & 0
                    ' Group J1047 is restored from the reader, so any change made between the read
                    ' and this UPDATE would be overwritten by the read value.
                    KSQLSTR = KSQLSTR & ",J104701 =  " & myReader("tb1_J104701")
                    KSQLSTR = KSQLSTR & ",J104702 =  " & myReader("tb1_J104702")
                    KSQLSTR = KSQLSTR & ",J104703 =  " & myReader("tb1_J104703")
                    KSQLSTR = KSQLSTR & ",J104704 =  " & myReader("tb1_J104704")
                    KSQLSTR = KSQLSTR & ",J104705 =  " & myReader("tb1_J104705")
                    KSQLSTR = KSQLSTR & ",J104706 =  " & myReader("tb1_J104706")
                    KSQLSTR = KSQLSTR & ",J104707 =  " & myReader("tb1_J104707")
                    KSQLSTR = KSQLSTR & ",J104708 =  " & myReader("tb1_J104708")
                    KSQLSTR = KSQLSTR & ",J104709 =  " & myReader("tb1_J104709")
                    ' Group J1048 ends the SET list; the WHERE clause is appended directly after
                    ' its last item. For a row with PKSEQ 42 the statement ends " where PKSEQ =
                    ' 42;".
                    KSQLSTR = KSQLSTR & ",J104801 =  " & myReader("tb1_J104801")
                    KSQLSTR = KSQLSTR & ",J104802 =  " & myReader("tb1_J104802")
                    KSQLSTR = KSQLSTR & ",J104803 =  " & myReader("tb1_J104803")
                    KSQLSTR = KSQLSTR & ",J104804 =  " & myReader("tb1_J104804")
                    KSQLSTR = KSQLSTR & ",J104805 =  " & myReader("tb1_J104805")
                    KSQLSTR = KSQLSTR & ",J104806 =  " & myReader("tb1_J104806")
                    KSQLSTR = KSQLSTR & ",J104807 =  " & myReader("tb1_J104807")
                    KSQLSTR = KSQLSTR & ",J104808 =  " & myReader("tb1_J104808")
                    KSQLSTR = KSQLSTR & ",J104809 =  " & myReader("tb1_J104809")


                    ' PKSEQ identifies the row, so each statement changes exactly the row that was
                    ' read.
                    KSQLSTR = KSQLSTR & " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"

                    ' Each row gets its own statement. If one fails, the rows updated before it
                    ' keep their new values, and the exception ends the loop.
                    db.ExecuteSql(KSQLSTR)
                End While
            End If

            ' This is reached only when every UPDATE has run without an exception.
            bRtn = True

        Catch exp As Exception
            ' The message is prefixed with the method name, and the cause is kept as the inner
            ' exception.
            Throw New Exception("J06031更12 " & exp.Message, exp)
        Finally
            ' The reader is disposed on success and on failure. It is still Nothing if the query
            ' itself threw.
            If myReader IsNot Nothing Then
                ' Dispose runs only after the loop has ended or an exception has left it, so the
                ' reader stays open for the whole pass over the rows.
                myReader.Dispose()
            End If
        End Try

        ' Callers either get True or receive the wrapped exception; a zero-row match also returns
        ' True.
        Return bRtn
    End Function


End Class
