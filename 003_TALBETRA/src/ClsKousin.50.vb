' Clears the stored figures in table JISY07011 for DIV = 12 rows of the year in Me.gﾈﾝﾄﾞ and the
' TCD in Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The single function first runs one SELECT through db.ExecuteSql2 to
' find the target rows. It then sends one UPDATE per row through db.ExecuteSql, keyed by PKSEQ,
' while the reader is still open. The gikbn1 argument picks the rows: either the one HCD held in
' Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, or every HCD flagged SEL = 1 in 保険者マスタ. Option Strict Off is what lets the
' Object values returned by reader(...) be joined into SQL text with the & operator.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "工事"

#Region "公費更新"

    '▼1610△
    Public Function J060114更12(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when ExecuteSql2
        ' throws before it is assigned.
        Dim reader As OdbcDataReader = Nothing
        ' Only set to True after the whole loop finishes. Because the Catch always rethrows, the
        ' initial False never reaches the caller.
        Dim result As Boolean = False
        ' The column list aliases each column with a tb1_ prefix. The loop reads values back by
        ' those aliases, so renaming an alias here means changing the matching reader(...) key
        ' below.
        Dim strsql As String = "select "
        strsql += " tb1.PKSEQ as tb1_PKSEQ"
        strsql += ",tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TUKI as tb1_TUKI"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"
        strsql += ",tb1.DIV as tb1_DIV"
        strsql += ",tb1.CHKKEY as tb1_CHKKEY"
        strsql += ",tb1.J100101 as tb1_J100101"
        strsql += ",tb1.J100102 as tb1_J100102"
        strsql += ",tb1.J100103 as tb1_J100103"
        strsql += ",tb1.J100104 as tb1_J100104"
        strsql += ",tb1.J100105 as tb1_J100105"
        strsql += ",tb1.J100106 as tb1_J100106"
        strsql += ",tb1.J100107 as tb1_J100107"
        strsql += ",tb1.J100108 as tb1_J100108"
        strsql += ",tb1.J100109 as tb1_J100109"
        strsql += ",tb1.J100201 as tb1_J100201"
        strsql += ",tb1.J100202 as tb1_J100202"
        strsql += ",tb1.J100203 as tb1_J100203"
        strsql += ",tb1.J100204 as tb1_J100204"
        strsql += ",tb1.J100205 as tb1_J100205"
        strsql += ",tb1.J100206 as tb1_J100206"
        strsql += ",tb1.J100207 as tb1_J100207"
        strsql += ",tb1.J100208 as tb1_J100208"
        strsql += ",tb1.J100209 as tb1_J100209"
        strsql += ",tb1.J100301 as tb1_J100301"
        strsql += ",tb1.J100302 as tb1_J100302"
        strsql += ",tb1.J100303 as tb1_J100303"
        strsql += ",tb1.J100304 as tb1_J100304"
        strsql += ",tb1.J100305 as tb1_J100305"
        strsql += ",tb1.J100306 as tb1_J100306"
        strsql += ",tb1.J100307 as tb1_J100307"
        strsql += ",tb1.J100308 as tb1_J100308"
        strsql += ",tb1.J100309 as tb1_J100309"
        strsql += ",tb1.J100401 as tb1_J100401"
        strsql += ",tb1.J100402 as tb1_J100402"
        strsql += ",tb1.J100403 as tb1_J100403"
        strsql += ",tb1.J100404 as tb1_J100404"
        strsql += ",tb1.J100405 as tb1_J100405"
        strsql += ",tb1.J100406 as tb1_J100406"
        strsql += ",tb1.J100407 as tb1_J100407"
        strsql += ",tb1.J100408 as tb1_J100408"
        strsql += ",tb1.J100409 as tb1_J100409"
        strsql += ",tb1.J104001 as tb1_J104001"
        strsql += ",tb1.J104002 as tb1_J104002"
        strsql += ",tb1.J104003 as tb1_J104003"
        strsql += ",tb1.J104004 as tb1_J104004"
        strsql += ",tb1.J104005 as tb1_J104005"
        strsql += ",tb1.J104006 as tb1_J104006"
        strsql += ",tb1.J104007 as tb1_J104007"
        strsql += ",tb1.J104008 as tb1_J104008"
        strsql += ",tb1.J104009 as tb1_J104009"
        strsql += ",tb1.J104101 as tb1_J104101"
        strsql += ",tb1.J104102 as tb1_J104102"
        strsql += ",tb1.J104103 as tb1_J104103"
        strsql += ",tb1.J104104 as tb1_J104104"
        strsql += ",tb1.J104105 as tb1_J104105"
        strsql += ",tb1.J104106 as tb1_J104106"
        strsql += ",tb1.J104107 as tb1_J104107"
        strsql += ",tb1.J104108 as tb1_J104108"
        strsql += ",tb1.J104109 as tb1_J104109"
        strsql += ",tb1.J104401 as tb1_J104401"
        strsql += ",tb1.J104402 as tb1_J104402"
        strsql += ",tb1.J104403 as tb1_J104403"
        strsql += ",tb1.J104404 as tb1_J104404"
        strsql += ",tb1.J104405 as tb1_J104405"
        strsql += ",tb1.J104406 as tb1_J104406"
        strsql += ",tb1.J104407 as tb1_J104407"
        strsql += ",tb1.J104408 as tb1_J104408"
        strsql += ",tb1.J104409 as tb1_J104409"
        strsql += ",tb1.J104501 as tb1_J104501"
        strsql += ",tb1.J104502 as tb1_J104502"
        strsql += ",tb1.J104503 as tb1_J104503"
        strsql += ",tb1.J104504 as tb1_J104504"
        strsql += ",tb1.J104505 as tb1_J104505"
        strsql += ",tb1.J104506 as tb1_J104506"
        strsql += ",tb1.J104507 as tb1_J104507"
        strsql += ",tb1.J104508 as tb1_J104508"
        strsql += ",tb1.J104509 as tb1_J104509"
        strsql += ",tb1.J134101 as tb1_J134101"
        strsql += ",tb1.J134102 as tb1_J134102"
        strsql += ",tb1.J134103 as tb1_J134103"
        strsql += ",tb1.J134104 as tb1_J134104"
        strsql += ",tb1.J134105 as tb1_J134105"
        strsql += ",tb1.J134106 as tb1_J134106"
        strsql += ",tb1.J134107 as tb1_J134107"
        strsql += ",tb1.J134108 as tb1_J134108"
        strsql += ",tb1.J134109 as tb1_J134109"
        strsql += ",tb1.J134501 as tb1_J134501"
        strsql += ",tb1.J134502 as tb1_J134502"
        strsql += ",tb1.J134503 as tb1_J134503"
        strsql += ",tb1.J134504 as tb1_J134504"
        strsql += ",tb1.J134505 as tb1_J134505"
        strsql += ",tb1.J134506 as tb1_J134506"
        strsql += ",tb1.J134507 as tb1_J134507"
        strsql += ",tb1.J134508 as tb1_J134508"
        strsql += ",tb1.J134509 as tb1_J134509"
        strsql += ",tb1.J164101 as tb1_J164101"
        strsql += ",tb1.J164102 as tb1_J164102"
        strsql += ",tb1.J164103 as tb1_J164103"
        strsql += ",tb1.J164104 as tb1_J164104"
        strsql += ",tb1.J164105 as tb1_J164105"
        strsql += ",tb1.J164106 as tb1_J164106"
        strsql += ",tb1.J164107 as tb1_J164107"
        strsql += ",tb1.J164108 as tb1_J164108"
        strsql += ",tb1.J164109 as tb1_J164109"
        strsql += ",tb1.J164501 as tb1_J164501"
        strsql += ",tb1.J164502 as tb1_J164502"
        strsql += ",tb1.J164503 as tb1_J164503"
        strsql += ",tb1.J164504 as tb1_J164504"
        strsql += ",tb1.J164505 as tb1_J164505"
        strsql += ",tb1.J164506 as tb1_J164506"
        strsql += ",tb1.J164507 as tb1_J164507"
        strsql += ",tb1.J164508 as tb1_J164508"
        strsql += ",tb1.J164509 as tb1_J164509"
        ' The selected J-columns mirror those cleared in the UPDATE. Only PKSEQ, NENDO, TCD, HCD,
        ' DIV and CHKKEY are actually read back in the loop.
        strsql += " from JISY07011 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' The same quoting is repeated in the UPDATE.
        strsql += "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "' "
        ' Every selected row shares this one TCD. The subquery on 保険者マスタ below is correlated on
        ' tb1.TCD, so it looks up the pair (this TCD, the row's own HCD).
        strsql += " " & " and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        '2.ADD
        strsql += " " & " and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or"
        ' For gikbn1 = 1, a row qualifies when its (TCD, HCD) entry in 保険者マスタ has SEL = 1. For
        ' example, with gikbn1 = 1 the first branch reduces to "HCD = n and 1 = 0", which is
        ' false, so only this subquery branch can match. If no master entry exists, the subquery
        ' yields NULL, which is not equal to 1, so the row is skipped.
        strsql += " " & "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD "
        strsql += " " & "and  HCD = tb1.HCD)  = 1 "
        strsql += " " & "and   " & gikbn1.ToString & "= 1)) "

        ' Limits the clearing to DIV 12. Rows with other DIV values for the same year and TCD are
        ' left untouched.
        strsql += " and  tb1.DIV = 12 "
        Try
            Dim strsqlUpd As String
            '読込（SELECT &データセット変換）
            reader = db.ExecuteSql2(strsql)

            ' With no matching rows, the loop is skipped and the method still reports success.
            If reader.HasRows Then
                Do While reader.Read()

                    '工事書き込み
                    strsqlUpd = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they stay unchanged. Their quoting matches the SELECT: NENDO and CHKKEY
                    ' as strings, the rest as numbers. TUKI is not in the SET list and is not
                    ' touched.
                    strsqlUpd += " NENDO =  '" & reader("tb1_NENDO") & "'"
                    strsqlUpd += ",TCD =  " & reader("tb1_TCD")
                    strsqlUpd += ",HCD =  " & reader("tb1_HCD")
                    strsqlUpd += ",DIV =  " & reader("tb1_DIV")
                    strsqlUpd += ",CHKKEY =  '" & reader("tb1_CHKKEY") & "'"
                    ' The J1001xx–J1004xx and J1040xx groups are reset to the empty string. The
                    ' other groups below are reset to the number 0.
                    strsqlUpd += ",J100101 =  ''"
                    strsqlUpd += ",J100102 =  ''"
                    strsqlUpd += ",J100103 =  ''"
                    strsqlUpd += ",J100104 =  ''"
                    strsqlUpd += ",J100105 =  ''"
                    strsqlUpd += ",J100106 =  ''"
                    strsqlUpd += ",J100107 =  ''"
                    strsqlUpd += ",J100108 =  ''"
                    strsqlUpd += ",J100109 =  ''"
                    strsqlUpd += ",J100201 =  ''"
                    strsqlUpd += ",J100202 =  ''"
                    strsqlUpd += ",J100203 =  ''"
                    strsqlUpd += ",J100204 =  ''"
                    strsqlUpd += ",J100205 =  ''"
                    strsqlUpd += ",J100206 =  ''"
                    strsqlUpd += ",J100207 =  ''"
                    strsqlUpd += ",J100208 =  ''"
                    strsqlUpd += ",J100209 =  ''"
                    strsqlUpd += ",J100301 =  ''"
                    strsqlUpd += ",J100302 =  ''"
                    strsqlUpd += ",J100303 =  ''"
                    strsqlUpd += ",J100304 =  ''"
                    strsqlUpd += ",J100305 =  ''"
                    strsqlUpd += ",J100306 =  ''"
                    strsqlUpd += ",J100307 =  ''"
                    strsqlUpd += ",J100308 =  ''"
                    strsqlUpd += ",J100309 =  ''"
                    strsqlUpd += ",J100401 =  ''"
                    strsqlUpd += ",J100402 =  ''"
                    strsqlUpd += ",J100403 =  ''"
                    strsqlUpd += ",J100404 =  ''"
                    strsqlUpd += ",J100405 =  ''"
                    strsqlUpd += ",J100406 =  ''"
                    strsqlUpd += ",J100407 =  ''"
                    strsqlUpd += ",J100408 =  ''"
                    strsqlUpd += ",J100409 =  ''"
                    strsqlUpd += ",J104001 =  ''"
                    strsqlUpd += ",J104002 =  ''"
                    strsqlUpd += ",J104003 =  ''"
                    strsqlUpd += ",J104004 =  ''"
                    strsqlUpd += ",J104005 =  ''"
                    strsqlUpd += ",J104006 =  ''"
                    strsqlUpd += ",J104007 =  ''"
                    strsqlUpd += ",J104008 =  ''"
                    strsqlUpd += ",J104009 =  ''"
                    ' From here on, each J1041xx, J1044xx, J1045xx, J1341xx, J1345xx, J1641xx and
                    ' J1645xx column is set to 0. Adding a column to the SELECT does not clear it;
                    ' it has to be added to this SET list too.
                    strsqlUpd += ",J104101 =  " & 0
                    strsqlUpd += ",J104102 =  " & 0
                    strsqlUpd += ",J104103 =  " & 0
                    strsqlUpd += ",J104104 =  " & 0
                    strsqlUpd += ",J104105 =  " & 0
                    strsqlUpd += ",J104106 =  " & 0
                    strsqlUpd += ",J104107 =  " & 0
                    strsqlUpd += ",J104108 =  " & 0
                    strsqlUpd += ",J104109 =  " & 0
                    strsqlUpd += ",J104401 =  " & 0
                    strsqlUpd += ",J104402 =  " & 0
                    strsqlUpd += ",J104403 =  " & 0
                    strsqlUpd += ",J104404 =  " & 0
                    strsqlUpd += ",J104405 =  " & 0
                    strsqlUpd += ",J104406 =  " & 0
                    strsqlUpd += ",J104407 =  " & 0
                    strsqlUpd += ",J104408 =  " & 0
                    strsqlUpd += ",J104409 =  " & 0
                    strsqlUpd += ",J104501 =  " & 0
                    strsqlUpd += ",J104502 =  " & 0
                    strsqlUpd += ",J104503 =  " & 0
                    strsqlUpd += ",J104504 =  " & 0
                    strsqlUpd += ",J104505 =  " & 0
                    strsqlUpd += ",J104506 =  " & 0
                    strsqlUpd += ",J104507 =  " & 0
                    strsqlUpd += ",J104508 =  " & 0
                    strsqlUpd += ",J104509 =  " & 0
                    strsqlUpd += ",J134101 =  " & 0
                    strsqlUpd += ",J134102 =  " & 0
                    strsqlUpd += ",J134103 =  " & 0
                    strsqlUpd += ",J134104 =  " & 0
                    strsqlUpd += ",J134105 =  " & 0
                    strsqlUpd += ",J134106 =  " & 0
                    strsqlUpd += ",J134107 =  " & 0
                    strsqlUpd += ",J134108 =  " & 0
                    strsqlUpd += ",J134109 =  " & 0
                    strsqlUpd += ",J134501 =  " & 0
                    strsqlUpd += ",J134502 =  " & 0
                    strsqlUpd += ",J134503 =  " & 0
                    strsqlUpd += ",J134504 =  " & 0
                    strsqlUpd += ",J134505 =  " & 0
                    strsqlUpd += ",J134506 =  " & 0
                    strsqlUpd += ",J134507 =  " & 0
                    strsqlUpd += ",J134508 =  " & 0
                    strsqlUpd += ",J134509 =  " & 0
                    strsqlUpd += ",J164101 =  " & 0
                    strsqlUpd += ",J164102 =  " & 0
                    strsqlUpd += ",J164103 =  " & 0
                    strsqlUpd += ",J164104 =  " & 0
                    strsqlUpd += ",J164105 =  " & 0
                    strsqlUpd += ",J164106 =  " & 0
                    strsqlUpd += ",J164107 =  " & 0
                    strsqlUpd += ",J164108 =  " & 0
                    strsqlUpd += ",J164109 =  " & 0
                    strsqlUpd += ",J164501 =  " & 0
                    strsqlUpd += ",J164502 =  " & 0
                    strsqlUpd += ",J164503 =  " & 0
                    strsqlUpd += ",J164504 =  " & 0
                    strsqlUpd += ",J164505 =  " & 0
                    strsqlUpd += ",J164506 =  " & 0
                    strsqlUpd += ",J164507 =  " & 0
                    strsqlUpd += ",J164508 =  " & 0
                    strsqlUpd += ",J164509 =  " & 0
                    ' PKSEQ from the same reader row pins the UPDATE to exactly that record, so
                    ' each loop pass changes one row.
                    strsqlUpd += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' Each update is sent immediately as its own statement. If one fails partway
                    ' through, earlier rows stay cleared and the exception leaves the loop.
                    db.ExecuteSql(strsqlUpd)

                Loop
            End If
            ' Reached only when ExecuteSql2 and every ExecuteSql call completed without throwing.
            result = True
        Catch ex As Exception
            ' Keeps the original exception as InnerException and adds the method name to the
            ' message, so the failing step can be traced from the caller.
            Throw New Exception("J060114更12 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. It releases the reader even when the SELECT itself
            ' threw, in which case reader is still Nothing and is skipped.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

        Return result
    End Function
    '▲1610

#End Region

#Region "工事"

#End Region

#Region "共通工事メソッド"

#End Region

#End Region

End Class
