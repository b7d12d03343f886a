' Copies per-category values from the work table JISY07WK into matching rows of JISY07032 for the
' current year and prefecture, one UPDATE per joined row. The SELECT fixes the row set from global
' selectors plus the gikbn1 switch. The reader then walks the rows and builds each UPDATE by
' string concatenation. Each JISY07WK row's DIV picks which two-digit column group in JISY07032
' receives its values. SqlTextLiteral prepares every text value that is placed inside quotes.
Option Explicit On

Imports System
Imports System.Web
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class ClsKousin

#Region "J06032更33"
    ''' <summary>
    ''' Returns True whenever it returns normally; on any failure it throws instead of returning
    ''' False. Rows with nothing to update still count as success.
    ''' </summary>
    Public Function J06032更33(ByVal gikbn1 As Integer) As Boolean
        Dim dttb As OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' The join on NENDO, TCD and HCD pairs each JISY07032 row with its work-table rows. The
        ' aliases carry a tb1_ or tb2_ prefix so the reader can address both tables' DIV columns
        ' separately.
        Dim strKenSQL As String = "select "
        strKenSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strKenSQL += ",tb1.NENDO as tb1_NENDO"
        strKenSQL += ",tb1.TUKI as tb1_TUKI"
        strKenSQL += ",tb1.TCD as tb1_TCD"
        strKenSQL += ",tb1.HCD as tb1_HCD"
        strKenSQL += ",tb1.DIV as tb1_DIV"
        strKenSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strKenSQL += ",tb1.J300101 as tb1_J300101"
        strKenSQL += ",tb1.J300102 as tb1_J300102"
        strKenSQL += ",tb1.J300103 as tb1_J300103"
        strKenSQL += ",tb1.J300104 as tb1_J300104"
        strKenSQL += ",tb1.J300105 as tb1_J300105"
        strKenSQL += ",tb1.J300106 as tb1_J300106"
        strKenSQL += ",tb1.J300107 as tb1_J300107"
        strKenSQL += ",tb1.J300201 as tb1_J300201"
        strKenSQL += ",tb1.J300202 as tb1_J300202"
        strKenSQL += ",tb1.J300203 as tb1_J300203"
        strKenSQL += ",tb1.J300204 as tb1_J300204"
        strKenSQL += ",tb1.J300205 as tb1_J300205"
        strKenSQL += ",tb1.J300206 as tb1_J300206"
        strKenSQL += ",tb1.J300207 as tb1_J300207"
        strKenSQL += ",tb1.J300301 as tb1_J300301"
        strKenSQL += ",tb1.J300302 as tb1_J300302"
        strKenSQL += ",tb1.J300303 as tb1_J300303"
        strKenSQL += ",tb1.J300304 as tb1_J300304"
        strKenSQL += ",tb1.J300305 as tb1_J300305"
        strKenSQL += ",tb1.J300306 as tb1_J300306"
        strKenSQL += ",tb1.J300307 as tb1_J300307"
        strKenSQL += ",tb1.J300401 as tb1_J300401"
        strKenSQL += ",tb1.J300402 as tb1_J300402"
        strKenSQL += ",tb1.J300403 as tb1_J300403"
        strKenSQL += ",tb1.J300404 as tb1_J300404"
        strKenSQL += ",tb1.J300405 as tb1_J300405"
        strKenSQL += ",tb1.J300406 as tb1_J300406"
        strKenSQL += ",tb1.J300407 as tb1_J300407"
        strKenSQL += ",tb1.J304001 as tb1_J304001"
        strKenSQL += ",tb1.J304002 as tb1_J304002"
        strKenSQL += ",tb1.J304003 as tb1_J304003"
        strKenSQL += ",tb1.J304004 as tb1_J304004"
        strKenSQL += ",tb1.J304005 as tb1_J304005"
        strKenSQL += ",tb1.J304006 as tb1_J304006"
        strKenSQL += ",tb1.J304007 as tb1_J304007"
        strKenSQL += ",tb1.J304101 as tb1_J304101"
        strKenSQL += ",tb1.J304102 as tb1_J304102"
        strKenSQL += ",tb1.J304103 as tb1_J304103"
        strKenSQL += ",tb1.J304104 as tb1_J304104"
        strKenSQL += ",tb1.J304105 as tb1_J304105"
        strKenSQL += ",tb1.J304106 as tb1_J304106"
        strKenSQL += ",tb1.J304107 as tb1_J304107"
        strKenSQL += ",tb1.J304201 as tb1_J304201"
        strKenSQL += ",tb1.J304202 as tb1_J304202"
        strKenSQL += ",tb1.J304203 as tb1_J304203"
        strKenSQL += ",tb1.J304204 as tb1_J304204"
        strKenSQL += ",tb1.J304205 as tb1_J304205"
        strKenSQL += ",tb1.J304206 as tb1_J304206"
        strKenSQL += ",tb1.J304207 as tb1_J304207"
        strKenSQL += ",tb1.J304401 as tb1_J304401"
        strKenSQL += ",tb1.J304402 as tb1_J304402"
        strKenSQL += ",tb1.J304403 as tb1_J304403"
        strKenSQL += ",tb1.J304404 as tb1_J304404"
        strKenSQL += ",tb1.J304405 as tb1_J304405"
        strKenSQL += ",tb1.J304406 as tb1_J304406"
        strKenSQL += ",tb1.J304407 as tb1_J304407"
        strKenSQL += ",tb1.J304501 as tb1_J304501"
        strKenSQL += ",tb1.J304502 as tb1_J304502"
        strKenSQL += ",tb1.J304503 as tb1_J304503"
        strKenSQL += ",tb1.J304504 as tb1_J304504"
        strKenSQL += ",tb1.J304505 as tb1_J304505"
        strKenSQL += ",tb1.J304506 as tb1_J304506"
        strKenSQL += ",tb1.J304507 as tb1_J304507"
        strKenSQL += ",tb1.J304701 as tb1_J304701"
        strKenSQL += ",tb1.J304702 as tb1_J304702"
        strKenSQL += ",tb1.J304703 as tb1_J304703"
        strKenSQL += ",tb1.J304704 as tb1_J304704"
        strKenSQL += ",tb1.J304705 as tb1_J304705"
        strKenSQL += ",tb1.J304706 as tb1_J304706"
        strKenSQL += ",tb1.J304707 as tb1_J304707"
        strKenSQL += ",tb1.J304801 as tb1_J304801"
        strKenSQL += ",tb1.J304802 as tb1_J304802"
        strKenSQL += ",tb1.J304803 as tb1_J304803"
        strKenSQL += ",tb1.J304804 as tb1_J304804"
        strKenSQL += ",tb1.J304805 as tb1_J304805"
        strKenSQL += ",tb1.J304806 as tb1_J304806"
        strKenSQL += ",tb1.J304807 as tb1_J304807"
        strKenSQL += ",tb2.DIV as tb2_DIV"
        strKenSQL += ",tb2.J0001 as tb2_J0001"
        strKenSQL += ",tb2.J0002 as tb2_J0002"
        strKenSQL += ",tb2.J0003 as tb2_J0003"
        strKenSQL += ",tb2.J0004 as tb2_J0004"
        strKenSQL += ",tb2.J0040 as tb2_J0040"
        strKenSQL += ",tb2.J0041 as tb2_J0041"
        strKenSQL += ",tb2.J0044 as tb2_J0044"
        strKenSQL += ",tb2.J0045 as tb2_J0045"
        strKenSQL += " from JISY07032 as tb1"
        strKenSQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 switches the insurer filter. With 0, only the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' matches. With 1, every insurer whose 保険者マスタ SEL is 1 matches. Any other value, for
        ' example 2, makes both branches false, so no rows are read and the method still returns
        ' True. Only target rows with DIV 1 are touched, and work rows are limited to DIV 7 or
        ' below.
        strKenSQL += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " _
            & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO " _
            & " and  tb1.TCD = tb2.TCD " _
            & " and  tb1.HCD = tb2.HCD " _
            & " and  tb1.DIV = 01" _
            & " and tb2.DIV <= 7"

        Dim strSQL As String = ""

        Try

            dttb = db.ExecuteSql2(strKenSQL)

            ' An empty result skips the loop entirely and issues no UPDATE.
            If dttb.HasRows = True Then

                While dttb.Read

                    Dim vJ0041 As Decimal
                    Dim vJ0044 As Decimal
                    Dim vJ0045 As Decimal

                    vJ0041 = dttb("tb2_J0041")
                    ' Only J0044 goes through cm.Round, with arguments 4 and 0, before it is
                    ' written. J0041 and J0045 are written as read.
                    vJ0044 = cm.Round(dttb("tb2_J0044"), 4, 0)
                    vJ0045 = dttb("tb2_J0045")

                    ' The key columns and the J3042xx, J3047xx and J3048xx groups are set to the
                    ' values just read from the same row. Those columns therefore keep their
                    ' current contents, and only the DIV-selected group changes.
                    strSQL = "UPDATE JISY07032 SET "

                    strSQL += " NENDO =  '" & SqlTextLiteral(dttb("tb1_NENDO")) & "'"
                    strSQL += ",TCD =  " & dttb("tb1_TCD")
                    strSQL += ",HCD =  " & dttb("tb1_HCD")
                    strSQL += ",DIV =  " & dttb("tb1_DIV")
                    strSQL += ",CHKKEY =  '" & SqlTextLiteral(dttb("tb1_CHKKEY")) & "'"
                    strSQL += ",J304201 =  " & dttb("tb1_J304201")
                    strSQL += ",J304202 =  " & dttb("tb1_J304202")
                    strSQL += ",J304203 =  " & dttb("tb1_J304203")
                    strSQL += ",J304204 =  " & dttb("tb1_J304204")
                    strSQL += ",J304205 =  " & dttb("tb1_J304205")
                    strSQL += ",J304206 =  " & dttb("tb1_J304206")
                    strSQL += ",J304207 =  " & dttb("tb1_J304207")
                    strSQL += ",J304701 =  " & dttb("tb1_J304701")
                    strSQL += ",J304702 =  " & dttb("tb1_J304702")
                    strSQL += ",J304703 =  " & dttb("tb1_J304703")
                    strSQL += ",J304704 =  " & dttb("tb1_J304704")
                    strSQL += ",J304705 =  " & dttb("tb1_J304705")
                    strSQL += ",J304706 =  " & dttb("tb1_J304706")
                    strSQL += ",J304707 =  " & dttb("tb1_J304707")
                    strSQL += ",J304801 =  " & dttb("tb1_J304801")
                    strSQL += ",J304802 =  " & dttb("tb1_J304802")
                    strSQL += ",J304803 =  " & dttb("tb1_J304803")
                    strSQL += ",J304804 =  " & dttb("tb1_J304804")
                    strSQL += ",J304805 =  " & dttb("tb1_J304805")
                    strSQL += ",J304806 =  " & dttb("tb1_J304806")
                    strSQL += ",J304807 =  " & dttb("tb1_J304807")

                    Dim vDiv As Integer

                    ' The work row's DIV becomes a two-digit suffix. For example, DIV 3 formats as
                    ' "03", so J0001 lands in J300103 and J0041 lands in J304103. The upper bound
                    ' of 7 in the WHERE clause matches the highest group, 07, that the SELECT
                    ' reads.
                    vDiv = dttb("tb2_DIV")

                    ' The text columns go through SqlTextLiteral and are quoted. The three Decimal
                    ' values below are appended unquoted as numbers.
                    strSQL += ",J3001" & vDiv.ToString("d2") & "='" & SqlTextLiteral(dttb("tb2_J0001")) & "'"
                    strSQL += ",J3002" & vDiv.ToString("d2") & "='" & SqlTextLiteral(dttb("tb2_J0002")) & "'"
                    strSQL += ",J3003" & vDiv.ToString("d2") & "='" & SqlTextLiteral(dttb("tb2_J0003")) & "'"
                    strSQL += ",J3004" & vDiv.ToString("d2") & "='" & SqlTextLiteral(dttb("tb2_J0004")) & "'"
                    strSQL += ",J3040" & vDiv.ToString("d2") & "='" & SqlTextLiteral(dttb("tb2_J0040")) & "'"
                    strSQL += ",J3041" & vDiv.ToString("d2") & "=" & vJ0041 & ""
                    strSQL += ",J3044" & vDiv.ToString("d2") & "=" & vJ0044 & ""
                    strSQL += ",J3045" & vDiv.ToString("d2") & "=" & vJ0045 & ""

                    ' PKSEQ pins the UPDATE to the exact JISY07032 row the values came from. This
                    ' matters because one target row can join several work rows with different
                    ' DIVs, each producing its own UPDATE.
                    strSQL += " where PKSEQ = " & dttb("tb1_PKSEQ") & ";"

                    ' The UPDATE runs while the reader is still positioned on this row. Rows are
                    ' therefore written one statement at a time, as they are read.
                    db.ExecuteSql(strSQL)

                End While

            End If

            rtn = True
        Catch ex As Exception
            ' Wraps the error with the method name prefixed to its message and keeps the original
            ' as the inner exception for callers to inspect.
            Throw New Exception("J06032更33 " & ex.Message, ex)
        Finally
            ' The reader is released on both success and failure.
            If dttb IsNot Nothing Then dttb.Dispose()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Turns any value into text and doubles each single quote, so it can sit inside a quoted SQL
    ''' literal. For example, ab'c becomes ab''c.
    ''' </summary>
    Private Shared Function SqlTextLiteral(ByVal value As Object) As String
        Dim text As String = String.Empty & value
        Return text.Replace("'", "''")
    End Function
#End Region


End Class
