' Copies per-division values from the work table JISY07WK into the division-numbered slot columns
' of JISY07011 rows whose DIV is 6, for the year, prefecture and insurer held in the class fields
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. One joined SELECT is read row by row through db, and
' each row produces one UPDATE sent through db while the reader is still open. Three of the
' written values are products of a work-table value and a rate, rounded with cm.Round. Option
' Strict Off lets the Object values from the reader convert to Decimal and Integer implicitly.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO
Partial Public Class ClsKousin

    ''' <summary>
    ''' 市町村別更新処理
    ''' </summary>
    Public Function J060112更13(gikbn1 As Integer) As Boolean

        ' The reader is declared outside the Try so that Finally can dispose it. It stays Nothing
        ' if ExecuteSql2 throws before returning.
        Dim dr As OdbcDataReader = Nothing
        ' This stays False unless every row has been updated. A query that matches no rows still
        ' ends in True.
        J060112更13 = False
        Dim strSQL As String
        Dim w_UPDATE As String
        ' w_J0041, w_J0341 and w_J0641 are each multiplied by w_J0044. All four are reassigned on
        ' every row, so no value carries over between rows.
        Dim w_J0041 As Decimal
        Dim w_J0044 As Decimal
        Dim w_J0341 As Decimal
        Dim w_J0641 As Decimal
        ' Selects the two-digit column suffix for the current row. The SELECT lists suffixes 01 to
        ' 09, and the WHERE clause keeps tb2.DIV at 9 or less.
        Dim w_DIV As Integer

        ' Both tables have a DIV column, so every column is aliased with a tb1_ or tb2_ prefix.
        ' This keeps dr("tb1_DIV") and dr("tb2_DIV") apart.
        strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each column group has nine slots, suffixed 01 to 09. These are the same names the UPDATE
        ' builds from tb2.DIV.
        strSQL &= ",tb1.J100101 as tb1_J100101"
        strSQL &= ",tb1.J100102 as tb1_J100102"
        strSQL &= ",tb1.J100103 as tb1_J100103"
        strSQL &= ",tb1.J100104 as tb1_J100104"
        strSQL &= ",tb1.J100105 as tb1_J100105"
        strSQL &= ",tb1.J100106 as tb1_J100106"
        strSQL &= ",tb1.J100107 as tb1_J100107"
        strSQL &= ",tb1.J100108 as tb1_J100108"
        strSQL &= ",tb1.J100109 as tb1_J100109"
        strSQL &= ",tb1.J100201 as tb1_J100201"
        strSQL &= ",tb1.J100202 as tb1_J100202"
        strSQL &= ",tb1.J100203 as tb1_J100203"
        strSQL &= ",tb1.J100204 as tb1_J100204"
        strSQL &= ",tb1.J100205 as tb1_J100205"
        strSQL &= ",tb1.J100206 as tb1_J100206"
        strSQL &= ",tb1.J100207 as tb1_J100207"
        strSQL &= ",tb1.J100208 as tb1_J100208"
        strSQL &= ",tb1.J100209 as tb1_J100209"
        strSQL &= ",tb1.J100301 as tb1_J100301"
        strSQL &= ",tb1.J100302 as tb1_J100302"
        strSQL &= ",tb1.J100303 as tb1_J100303"
        strSQL &= ",tb1.J100304 as tb1_J100304"
        strSQL &= ",tb1.J100305 as tb1_J100305"
        strSQL &= ",tb1.J100306 as tb1_J100306"
        strSQL &= ",tb1.J100307 as tb1_J100307"
        strSQL &= ",tb1.J100308 as tb1_J100308"
        strSQL &= ",tb1.J100309 as tb1_J100309"
        strSQL &= ",tb1.J100401 as tb1_J100401"
        strSQL &= ",tb1.J100402 as tb1_J100402"
        strSQL &= ",tb1.J100403 as tb1_J100403"
        strSQL &= ",tb1.J100404 as tb1_J100404"
        strSQL &= ",tb1.J100405 as tb1_J100405"
        strSQL &= ",tb1.J100406 as tb1_J100406"
        strSQL &= ",tb1.J100407 as tb1_J100407"
        strSQL &= ",tb1.J100408 as tb1_J100408"
        strSQL &= ",tb1.J100409 as tb1_J100409"
        strSQL &= ",tb1.J104001 as tb1_J104001"
        strSQL &= ",tb1.J104002 as tb1_J104002"
        strSQL &= ",tb1.J104003 as tb1_J104003"
        strSQL &= ",tb1.J104004 as tb1_J104004"
        strSQL &= ",tb1.J104005 as tb1_J104005"
        strSQL &= ",tb1.J104006 as tb1_J104006"
        strSQL &= ",tb1.J104007 as tb1_J104007"
        strSQL &= ",tb1.J104008 as tb1_J104008"
        strSQL &= ",tb1.J104009 as tb1_J104009"
        strSQL &= ",tb1.J104101 as tb1_J104101"
        strSQL &= ",tb1.J104102 as tb1_J104102"
        strSQL &= ",tb1.J104103 as tb1_J104103"
        strSQL &= ",tb1.J104104 as tb1_J104104"
        strSQL &= ",tb1.J104105 as tb1_J104105"
        strSQL &= ",tb1.J104106 as tb1_J104106"
        strSQL &= ",tb1.J104107 as tb1_J104107"
        strSQL &= ",tb1.J104108 as tb1_J104108"
        strSQL &= ",tb1.J104109 as tb1_J104109"
        strSQL &= ",tb1.J104401 as tb1_J104401"
        strSQL &= ",tb1.J104402 as tb1_J104402"
        strSQL &= ",tb1.J104403 as tb1_J104403"
        strSQL &= ",tb1.J104404 as tb1_J104404"
        strSQL &= ",tb1.J104405 as tb1_J104405"
        strSQL &= ",tb1.J104406 as tb1_J104406"
        strSQL &= ",tb1.J104407 as tb1_J104407"
        strSQL &= ",tb1.J104408 as tb1_J104408"
        strSQL &= ",tb1.J104409 as tb1_J104409"
        strSQL &= ",tb1.J104501 as tb1_J104501"
        strSQL &= ",tb1.J104502 as tb1_J104502"
        strSQL &= ",tb1.J104503 as tb1_J104503"
        strSQL &= ",tb1.J104504 as tb1_J104504"
        strSQL &= ",tb1.J104505 as tb1_J104505"
        strSQL &= ",tb1.J104506 as tb1_J104506"
        strSQL &= ",tb1.J104507 as tb1_J104507"
        strSQL &= ",tb1.J104508 as tb1_J104508"
        strSQL &= ",tb1.J104509 as tb1_J104509"
        strSQL &= ",tb1.J134101 as tb1_J134101"
        strSQL &= ",tb1.J134102 as tb1_J134102"
        strSQL &= ",tb1.J134103 as tb1_J134103"
        strSQL &= ",tb1.J134104 as tb1_J134104"
        strSQL &= ",tb1.J134105 as tb1_J134105"
        strSQL &= ",tb1.J134106 as tb1_J134106"
        strSQL &= ",tb1.J134107 as tb1_J134107"
        strSQL &= ",tb1.J134108 as tb1_J134108"
        strSQL &= ",tb1.J134109 as tb1_J134109"
        strSQL &= ",tb1.J134501 as tb1_J134501"
        strSQL &= ",tb1.J134502 as tb1_J134502"
        strSQL &= ",tb1.J134503 as tb1_J134503"
        strSQL &= ",tb1.J134504 as tb1_J134504"
        strSQL &= ",tb1.J134505 as tb1_J134505"
        strSQL &= ",tb1.J134506 as tb1_J134506"
        strSQL &= ",tb1.J134507 as tb1_J134507"
        strSQL &= ",tb1.J134508 as tb1_J134508"
        strSQL &= ",tb1.J134509 as tb1_J134509"
        strSQL &= ",tb1.J164101 as tb1_J164101"
        strSQL &= ",tb1.J164102 as tb1_J164102"
        strSQL &= ",tb1.J164103 as tb1_J164103"
        strSQL &= ",tb1.J164104 as tb1_J164104"
        strSQL &= ",tb1.J164105 as tb1_J164105"
        strSQL &= ",tb1.J164106 as tb1_J164106"
        strSQL &= ",tb1.J164107 as tb1_J164107"
        strSQL &= ",tb1.J164108 as tb1_J164108"
        strSQL &= ",tb1.J164109 as tb1_J164109"
        strSQL &= ",tb1.J164501 as tb1_J164501"
        strSQL &= ",tb1.J164502 as tb1_J164502"
        strSQL &= ",tb1.J164503 as tb1_J164503"
        strSQL &= ",tb1.J164504 as tb1_J164504"
        strSQL &= ",tb1.J164505 as tb1_J164505"
        strSQL &= ",tb1.J164506 as tb1_J164506"
        strSQL &= ",tb1.J164507 as tb1_J164507"
        strSQL &= ",tb1.J164508 as tb1_J164508"
        strSQL &= ",tb1.J164509 as tb1_J164509"

        ' These tb2 columns are the source values written into the tb1 slots.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0001 as tb2_J0001"
        strSQL &= ",tb2.J0002 as tb2_J0002"
        strSQL &= ",tb2.J0003 as tb2_J0003"
        strSQL &= ",tb2.J0004 as tb2_J0004"
        strSQL &= ",tb2.J0040 as tb2_J0040"
        strSQL &= ",tb2.J0041 as tb2_J0041"
        strSQL &= ",tb2.J0044 as tb2_J0044"
        strSQL &= ",tb2.J0341 as tb2_J0341"
        strSQL &= ",tb2.J0641 as tb2_J0641"
        ' The filter is on tb1.DIV = 06, which compares as the number 6. The year is quoted as
        ' text, and the prefecture and insurer codes are concatenated as unquoted numbers.
        strSQL &= " from JISY07011 as tb1"
        ' DIV is not part of the join, so one tb1 row pairs with every work-table row of the same
        ' year, prefecture and insurer. It can therefore appear once per division.
        strSQL &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' When gikbn1 is 0, only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read. When it is 1, every insurer whose
        ' SEL is 1 in 保険者マスタ is read. Any other value matches nothing.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
            " and   " & gikbn1.ToString & " = 0)" &
            " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " &
            " and   " & gikbn1.ToString & "= 1)) " &
            " and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 06 and tb2.DIV <= 9"
        ' Both the query and every UPDATE run inside the Try. Any failure is rethrown, so the
        ' caller gets either True or an exception, never False.
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                ' Each Read advances one joined row. Its UPDATE is executed before the next Read,
                ' so the reader and the updates are in use at the same time.
                While dr.Read
                    ' Converting a NULL in any of these columns to Decimal throws, which aborts
                    ' the run.
                    w_J0041 = dr("tb2_J0041")
                    ' The rate is rounded once here. That same value is stored and used in every
                    ' product below.
                    w_J0044 = cm.Round(dr("tb2_J0044"), 4, 0)
                    ' These two values are written as read, with no rounding. Only their products
                    ' with the rate are rounded.
                    w_J0341 = dr("tb2_J0341")
                    w_J0641 = dr("tb2_J0641")

                    ' w_UPDATE is reassigned here rather than appended to, so each statement holds
                    ' only the current row's columns.
                    w_UPDATE = "UPDATE JISY07011 SET "
                    ' Each work-table division gives one UPDATE of the same PKSEQ row, and each
                    ' UPDATE fills only that division's slot. The key columns are rewritten with
                    ' their current values.
                    w_UPDATE += " NENDO =  '" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' TCD, HCD and DIV go in as unquoted numbers. DIV takes tb1's value, so the
                    ' row keeps DIV 6 whatever the work-table division is.
                    w_UPDATE += ",TCD =  " & dr("tb1_TCD")
                    w_UPDATE += ",HCD =  " & dr("tb1_HCD")
                    w_UPDATE += ",DIV =  " & dr("tb1_DIV")
                    w_UPDATE += ",CHKKEY =  '" & dr("tb1_CHKKEY").ToString.Replace("'", "''") & "'"

                    ' The Object from the reader is converted to Integer implicitly. A NULL here
                    ' throws and aborts the run like the Decimal columns.
                    w_DIV = dr("tb2_DIV")
                    ' The division number is padded to two digits. For example, DIV 3 writes
                    ' J100103.
                    w_UPDATE += ",J1001" & w_DIV.ToString("d2") & "='" & dr("tb2_J0001").ToString.Replace("'", "''") & "'"
                    ' Text values are quoted with embedded single quotes doubled. For example, a'b
                    ' is written as 'a''b'.
                    w_UPDATE += ",J1002" & w_DIV.ToString("d2") & "='" & dr("tb2_J0002").ToString.Replace("'", "''") & "'"
                    w_UPDATE += ",J1003" & w_DIV.ToString("d2") & "='" & dr("tb2_J0003").ToString.Replace("'", "''") & "'"
                    w_UPDATE += ",J1004" & w_DIV.ToString("d2") & "='" & dr("tb2_J0004").ToString.Replace("'", "''") & "'"
                    w_UPDATE += ",J1040" & w_DIV.ToString("d2") & "='" & dr("tb2_J0040").ToString.Replace("'", "''") & "'"
                    ' Numeric values are concatenated without quotes, using Decimal's default
                    ' string form.
                    w_UPDATE += ",J1041" & w_DIV.ToString("d2") & "=" & w_J0041
                    ' The stored rate is the same four-place value used in the three products
                    ' below. A later reader of J1044nn can therefore reproduce J1045nn from
                    ' J1041nn.
                    w_UPDATE += ",J1044" & w_DIV.ToString("d2") & "=" & w_J0044
                    ' The amount is multiplied by the rounded rate before the second rounding. For
                    ' example, 1234 × 0.1234 = 152.2756 is passed to cm.Round(…, 0, 1).
                    w_UPDATE += ",J1045" & w_DIV.ToString("d2") & "=" & cm.Round(w_J0041 * w_J0044, 0, 1)
                    ' J1345nn and J1645nn are derived the same way as J1045nn. Each product is
                    ' rounded on its own with cm.Round(…, 0, 1), not summed first.
                    w_UPDATE += ",J1341" & w_DIV.ToString("d2") & "=" & w_J0341
                    w_UPDATE += ",J1345" & w_DIV.ToString("d2") & "=" & cm.Round(w_J0341 * w_J0044, 0, 1)
                    w_UPDATE += ",J1641" & w_DIV.ToString("d2") & "=" & w_J0641
                    w_UPDATE += ",J1645" & w_DIV.ToString("d2") & "=" & cm.Round(w_J0641 * w_J0044, 0, 1)

                    ' Only PKSEQ is matched, so the statement changes just the tb1 row that was
                    ' read. When a tb1 row has several divisions, the statements for that row
                    ' write to different suffixes.
                    w_UPDATE += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Statements are sent one at a time as rows are read, with no batching.
                    db.ExecuteSql(w_UPDATE)

                End While
            End If
            ' This is reached only after the loop finishes without an exception, including when
            ' HasRows was False.
            J060112更13 = True

        Catch ex As Exception
            ' The method name is added to the message and the cause is kept as the inner
            ' exception. Nothing here undoes updates already sent for earlier rows.
            Throw New Exception("J060112更13 " & ex.Message, ex)
        Finally
            'Freeing Resource
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function


End Class
