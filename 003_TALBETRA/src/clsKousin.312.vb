' Copies health-guidance figures from the work table JISY07WK into the DIV 00 summary rows of
' JISY07032. The method first reads summary and work rows joined on year, prefecture and insurer,
' for the current year and prefecture. For each joined row it builds one UPDATE that writes the
' work row's four text items, J0040 and three decimals into columns named by the work DIV. It
' sends each UPDATE through db.ExecuteSql while the reader from db.ExecuteSql2 is still open. It
' relies on db, cm and the global year, prefecture and insurer values being set before the call.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '保健事業分析システム　共通ファンクション
    '　作成日：2017.09.25

    '保数量、金額更新（保健指導）
    Public Function J06031更33(ByVal gikbn1 As Integer) As Boolean
        ' The reader is declared outside the Try so that the Finally block can dispose it on both
        ' success and failure.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False only until the loop finishes, because any failure is rethrown from the
        ' Catch. The function therefore returns True or throws, and it returns True even when no
        ' rows match.
        Dim rtn As Boolean = False
        Dim sql As String = ""
        ' Each column gets a tb1_ or tb2_ alias because both tables carry NENDO, TCD, HCD and DIV.
        ' Without the prefixes, the reader lookups by name below could not tell the two tables
        ' apart.
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J300101 as tb1_J300101"
        sql += ",tb1.J300102 as tb1_J300102"
        sql += ",tb1.J300103 as tb1_J300103"
        sql += ",tb1.J300104 as tb1_J300104"
        sql += ",tb1.J300105 as tb1_J300105"
        sql += ",tb1.J300106 as tb1_J300106"
        sql += ",tb1.J300107 as tb1_J300107"
        sql += ",tb1.J300201 as tb1_J300201"
        sql += ",tb1.J300202 as tb1_J300202"
        sql += ",tb1.J300203 as tb1_J300203"
        sql += ",tb1.J300204 as tb1_J300204"
        sql += ",tb1.J300205 as tb1_J300205"
        sql += ",tb1.J300206 as tb1_J300206"
        sql += ",tb1.J300207 as tb1_J300207"
        sql += ",tb1.J300301 as tb1_J300301"
        sql += ",tb1.J300302 as tb1_J300302"
        sql += ",tb1.J300303 as tb1_J300303"
        sql += ",tb1.J300304 as tb1_J300304"
        sql += ",tb1.J300305 as tb1_J300305"
        sql += ",tb1.J300306 as tb1_J300306"
        sql += ",tb1.J300307 as tb1_J300307"
        sql += ",tb1.J300401 as tb1_J300401"
        sql += ",tb1.J300402 as tb1_J300402"
        sql += ",tb1.J300403 as tb1_J300403"
        sql += ",tb1.J300404 as tb1_J300404"
        sql += ",tb1.J300405 as tb1_J300405"
        sql += ",tb1.J300406 as tb1_J300406"
        sql += ",tb1.J300407 as tb1_J300407"
        sql += ",tb1.J304001 as tb1_J304001"
        sql += ",tb1.J304002 as tb1_J304002"
        sql += ",tb1.J304003 as tb1_J304003"
        sql += ",tb1.J304004 as tb1_J304004"
        sql += ",tb1.J304005 as tb1_J304005"
        sql += ",tb1.J304006 as tb1_J304006"
        sql += ",tb1.J304007 as tb1_J304007"
        sql += ",tb1.J304101 as tb1_J304101"
        sql += ",tb1.J304102 as tb1_J304102"
        sql += ",tb1.J304103 as tb1_J304103"
        sql += ",tb1.J304104 as tb1_J304104"
        sql += ",tb1.J304105 as tb1_J304105"
        sql += ",tb1.J304106 as tb1_J304106"
        sql += ",tb1.J304107 as tb1_J304107"
        sql += ",tb1.J304201 as tb1_J304201"
        sql += ",tb1.J304202 as tb1_J304202"
        sql += ",tb1.J304203 as tb1_J304203"
        sql += ",tb1.J304204 as tb1_J304204"
        sql += ",tb1.J304205 as tb1_J304205"
        sql += ",tb1.J304206 as tb1_J304206"
        sql += ",tb1.J304207 as tb1_J304207"
        sql += ",tb1.J304401 as tb1_J304401"
        sql += ",tb1.J304402 as tb1_J304402"
        sql += ",tb1.J304403 as tb1_J304403"
        sql += ",tb1.J304404 as tb1_J304404"
        sql += ",tb1.J304405 as tb1_J304405"
        sql += ",tb1.J304406 as tb1_J304406"
        sql += ",tb1.J304407 as tb1_J304407"
        sql += ",tb1.J304501 as tb1_J304501"
        sql += ",tb1.J304502 as tb1_J304502"
        sql += ",tb1.J304503 as tb1_J304503"
        sql += ",tb1.J304504 as tb1_J304504"
        sql += ",tb1.J304505 as tb1_J304505"
        sql += ",tb1.J304506 as tb1_J304506"
        sql += ",tb1.J304507 as tb1_J304507"
        sql += ",tb1.J304701 as tb1_J304701"
        sql += ",tb1.J304702 as tb1_J304702"
        sql += ",tb1.J304703 as tb1_J304703"
        sql += ",tb1.J304704 as tb1_J304704"
        sql += ",tb1.J304705 as tb1_J304705"
        sql += ",tb1.J304706 as tb1_J304706"
        sql += ",tb1.J304707 as tb1_J304707"
        sql += ",tb1.J304801 as tb1_J304801"
        sql += ",tb1.J304802 as tb1_J304802"
        sql += ",tb1.J304803 as tb1_J304803"
        sql += ",tb1.J304804 as tb1_J304804"
        sql += ",tb1.J304805 as tb1_J304805"
        sql += ",tb1.J304806 as tb1_J304806"
        sql += ",tb1.J304807 as tb1_J304807"
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0001 as tb2_J0001"
        sql += ",tb2.J0002 as tb2_J0002"
        sql += ",tb2.J0003 as tb2_J0003"
        sql += ",tb2.J0004 as tb2_J0004"
        sql += ",tb2.J0040 as tb2_J0040"
        sql += ",tb2.J0041 as tb2_J0041"
        sql += ",tb2.J0044 as tb2_J0044"
        sql += ",tb2.J0045 as tb2_J0045"
        sql += " from JISY07032 as tb1"
        sql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The year is compared as a quoted text literal, while the prefecture and insurer numbers
        ' are inserted unquoted as numbers.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 = 0 takes only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 takes every insurer in the
        ' prefecture whose SEL in 保険者マスタ is 1. Any other value matches no rows.
        sql += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString() & " = 0)"
        ' The subquery reads SEL for the row's own prefecture and insurer, so the gikbn1 = 1
        ' branch is decided separately for each summary row.
        sql += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString() & "= 1))"
        sql += " and  tb1.NENDO = tb2.NENDO "
        sql += " and  tb1.TCD = tb2.TCD "
        sql += " and  tb1.HCD = tb2.HCD "
        ' Only the DIV = 00 summary row is written. Work rows up to DIV 7 pair with it, so one
        ' summary row may be updated several times, once per work row.
        sql += " and  tb1.DIV = 00 and tb2.DIV <= 7"
        Try
            ' ExecuteSql2 returns an open OdbcDataReader, which must be disposed once reading
            ' ends.
            dr = db.ExecuteSql2(sql)
            ' When nothing matches, the loop is skipped and the method still reports success.
            If dr.HasRows Then
                ' These hold the three numeric work values for the current row. Assigning a DBNull
                ' column to a Decimal throws, which sends control to the Catch.
                Dim J3041, J3044, J3045 As Decimal
                Dim DIV As Integer 'データ区分
                While dr.Read
                    'ワークの保健指導の各項目取得
                    J3041 = dr("tb2_J0041")
                    ' Only J0044 goes through cm.Round before it is written; J0041 and J0045 are
                    ' copied as read.
                    J3044 = cm.Round(dr("tb2_J0044"), 4, 0)
                    J3045 = dr("tb2_J0045")

                    ' A fresh UPDATE string is built for every joined row, so no text carries over
                    ' from the previous row.
                    Dim sqlu As String = "UPDATE JISY07032 SET "
                    ' The key columns and the J3042xx, J3047xx and J3048xx columns are set to the
                    ' values just read from this same row, so they keep their contents.
                    sqlu += " NENDO =  '" & dr("tb1_NENDO") & "'"
                    sqlu += ",TCD =  " & dr("tb1_TCD")
                    sqlu += ",HCD =  " & dr("tb1_HCD")
                    sqlu += ",DIV =  " & dr("tb1_DIV")
                    sqlu += ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"
                    sqlu += ",J304201 =  " & dr("tb1_J304201")
                    sqlu += ",J304202 =  " & dr("tb1_J304202")
                    sqlu += ",J304203 =  " & dr("tb1_J304203")
                    sqlu += ",J304204 =  " & dr("tb1_J304204")
                    sqlu += ",J304205 =  " & dr("tb1_J304205")
                    sqlu += ",J304206 =  " & dr("tb1_J304206")
                    sqlu += ",J304207 =  " & dr("tb1_J304207")
                    sqlu += ",J304701 =  " & dr("tb1_J304701")
                    sqlu += ",J304702 =  " & dr("tb1_J304702")
                    sqlu += ",J304703 =  " & dr("tb1_J304703")
                    sqlu += ",J304704 =  " & dr("tb1_J304704")
                    sqlu += ",J304705 =  " & dr("tb1_J304705")
                    sqlu += ",J304706 =  " & dr("tb1_J304706")
                    sqlu += ",J304707 =  " & dr("tb1_J304707")

                    sqlu += ",J304801 =  " & dr("tb1_J304801")
                    sqlu += ",J304802 =  " & dr("tb1_J304802")
                    sqlu += ",J304803 =  " & dr("tb1_J304803")
                    sqlu += ",J304804 =  " & dr("tb1_J304804")
                    sqlu += ",J304805 =  " & dr("tb1_J304805")
                    sqlu += ",J304806 =  " & dr("tb1_J304806")
                    sqlu += ",J304807 =  " & dr("tb1_J304807")

                    ' The work DIV is read as an integer so that ToString("d2") can pad it: 7
                    ' becomes "07".
                    DIV = dr("tb2_DIV")
                    ' The work DIV picks the target column suffix as two digits. For example, DIV
                    ' = 3 writes J300103, J300203 and so on. The select lists suffixes 01 to 07
                    ' only.
                    sqlu += ",J3001" & DIV.ToString("d2") & "='" & dr("tb2_J0001").ToString().Replace("'", "''") & "'"
                    sqlu += ",J3002" & DIV.ToString("d2") & "='" & dr("tb2_J0002").ToString().Replace("'", "''") & "'"
                    sqlu += ",J3003" & DIV.ToString("d2") & "='" & dr("tb2_J0003").ToString().Replace("'", "''") & "'"
                    sqlu += ",J3004" & DIV.ToString("d2") & "='" & dr("tb2_J0004").ToString().Replace("'", "''") & "'"
                    ' J0001 to J0040 are written as quoted text, while the three decimals that
                    ' follow are written unquoted.
                    sqlu += ",J3040" & DIV.ToString("d2") & "='" & dr("tb2_J0040").ToString().Replace("'", "''") & "'"
                    ' The Decimal is turned into text by string concatenation and placed in the
                    ' statement without quotes, so the column receives a numeric literal.
                    sqlu += ",J3041" & DIV.ToString("d2") & "=" & J3041
                    sqlu += ",J3044" & DIV.ToString("d2") & "=" & J3044
                    sqlu += ",J3045" & DIV.ToString("d2") & "=" & J3045

                    ' PKSEQ limits the update to the summary row that was read.
                    sqlu += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Each statement is run as soon as it is built, before the reader moves on.
                    ' When several work rows share one summary row, they update different
                    ' DIV-suffixed columns of it, one after another.
                    db.ExecuteSql(sqlu)
                End While
            End If
            ' This line is reached only after every row has been read and its update has run
            ' without an exception.
            rtn = True
        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception, so the caller can see where the failure happened and what
            ' caused it.
            Throw New Exception("J06031更33 " & ex.Message, ex)
        Finally
            ' Closing the reader here also releases it when an update fails part way through the
            ' loop.
            If dr IsNot Nothing Then
                ' Disposing the reader closes it whether the method returns normally or throws.
                dr.Dispose()
            End If
        End Try
        ' The value returned is True whenever control reaches here, since every failure path has
        ' already thrown.
        Return rtn
    End Function

End Class
