' Recomputes the derived total columns of the JBNG rows selected by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD
' 999, and writes them back to the same rows. An outer reader collects the matching PKSEQ keys.
' For each key, a second query loads the input columns, the sums and balances are computed in
' Decimal, and an UPDATE keyed by the same PKSEQ stores them. The function returns True only after
' every row has been processed, and rethrows any failure with its own name prefixed. Option Strict
' Off is what lets the reader's Object values be assigned straight to Decimal variables.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

    Public Function JBG公集2() As Boolean
        Dim RecJ As OdbcDataReader = Nothing
        Dim RecC As OdbcDataReader = Nothing
        ' Stays False unless the whole loop finishes, though an error surfaces as an exception
        ' rather than as this value.
        JBG公集2 = False
        '地方公共団体
        Dim S As String = "select "
        S &= " tb1.PKSEQ as tb1_PKSEQ"
        S += " from JBNG as tb1"
        S += "  where "
        ' NENDO is compared as a quoted string literal, while TCD and HCD are compared as bare
        ' numbers.
        S += "tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        S += "  " & " and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        S += " and  " & "tb1.HCD = 999" & " "

        Try
            'Pkey取得
            RecJ = db.ExecuteSql2(S)
            ' When no row matches, nothing is updated and the function still returns True.
            If RecJ.HasRows Then '空でない時
                While RecJ.Read() = True
                    S = "select "
                    S = S & " tb1.NENDO as tb1_NENDO "
                    S = S & ",tb1.TCD   as tb1_TCD "
                    S = S & ",tb1.HCD as tb1_HCD"
                    S = S & ",tb1.DIV as tb1_DIV"
                    S = S & ",tb1.CHKKEY as tb1_CHKKEY"
                    S = S & ",tb1.JB0011 as tb1_JB0011"
                    S = S & ",tb1.JB0012 as tb1_JB0012"
                    S = S & ",tb1.JB0013 as tb1_JB0013"
                    S = S & ",tb1.JB0014 as tb1_JB0014"
                    S = S & ",tb1.JB0021 as tb1_JB0021"
                    S = S & ",tb1.JB0022 as tb1_JB0022"
                    S = S & ",tb1.JB0023 as tb1_JB0023"
                    S = S & ",tb1.JB0024 as tb1_JB0024"
                    S = S & ",tb1.JB0031 as tb1_JB0031"
                    S = S & ",tb1.JB0032 as tb1_JB0032"
                    S = S & ",tb1.JB0033 as tb1_JB0033"
                    S = S & ",tb1.JB0034 as tb1_JB0034"
                    S = S & ",tb1.JB0041 as tb1_JB0041"
                    S = S & ",tb1.JB0042 as tb1_JB0042"
                    S = S & ",tb1.JB0043 as tb1_JB0043"
                    S = S & ",tb1.JB0044 as tb1_JB0044"
                    S = S & ",tb1.JB0051 as tb1_JB0051"
                    S = S & ",tb1.JB0052 as tb1_JB0052"
                    S = S & ",tb1.JB0053 as tb1_JB0053"
                    S = S & ",tb1.JB0054 as tb1_JB0054"
                    S = S & ",tb1.JB0061 as tb1_JB0061"
                    S = S & ",tb1.JB0062 as tb1_JB0062"
                    S = S & ",tb1.JB0063 as tb1_JB0063"
                    S = S & ",tb1.JB0064 as tb1_JB0064"
                    S = S & ",tb1.JB0071 as tb1_JB0071"
                    S = S & ",tb1.JB0072 as tb1_JB0072"
                    S = S & ",tb1.JB0075 as tb1_JB0075"
                    S = S & ",tb1.JB0131 as tb1_JB0131"
                    S = S & ",tb1.JB0132 as tb1_JB0132"
                    S = S & ",tb1.JB0135 as tb1_JB0135"
                    S = S & ",tb1.JB0082 as tb1_JB0082"
                    S = S & ",tb1.JB0085 as tb1_JB0085"
                    S = S & ",tb1.JB0091 as tb1_JB0091"
                    S = S & ",tb1.JB0092 as tb1_JB0092"
                    S = S & ",tb1.JB0095 as tb1_JB0095"
                    S = S & ",tb1.JB0121 as tb1_JB0121"
                    S = S & ",tb1.JB0122 as tb1_JB0122"
                    S = S & ",tb1.JB0125 as tb1_JB0125"
                    S = S & ",tb1.JB0101 as tb1_JB0101"
                    S = S & ",tb1.JB0102 as tb1_JB0102"
                    S = S & ",tb1.JB0105 as tb1_JB0105"
                    S += " from JBNG as tb1"
                    ' PKSEQ is the per-row key, so each inner query and each UPDATE touches
                    ' exactly the row the outer reader is positioned on.
                    S &= " where PKSEQ = " & RecJ("tb1_PKSEQ") & ";"
                    RecC = db.ExecuteSql2(S)
                    RecC.Read()
                    ' Each column is converted to Decimal with no DBNull check, so every listed
                    ' column must hold a value.
                    Dim JB0011 As Decimal = RecC("tb1_JB0011")
                    Dim JB0012 As Decimal = RecC("tb1_JB0012")
                    Dim JB0013 As Decimal = RecC("tb1_JB0013")
                    Dim JB0014 As Decimal = RecC("tb1_JB0014")
                    Dim JB0021 As Decimal = RecC("tb1_JB0021")
                    Dim JB0022 As Decimal = RecC("tb1_JB0022")
                    Dim JB0023 As Decimal = RecC("tb1_JB0023")
                    Dim JB0024 As Decimal = RecC("tb1_JB0024")
                    Dim JB0031 As Decimal = RecC("tb1_JB0031")
                    Dim JB0032 As Decimal = RecC("tb1_JB0032")
                    Dim JB0033 As Decimal = RecC("tb1_JB0033")
                    Dim JB0034 As Decimal = RecC("tb1_JB0034")
                    Dim JB0041 As Decimal = RecC("tb1_JB0041")
                    Dim JB0042 As Decimal = RecC("tb1_JB0042")
                    Dim JB0043 As Decimal = RecC("tb1_JB0043")
                    Dim JB0044 As Decimal = RecC("tb1_JB0044")
                    Dim JB0051 As Decimal = RecC("tb1_JB0051")
                    Dim JB0052 As Decimal = RecC("tb1_JB0052")
                    Dim JB0053 As Decimal = RecC("tb1_JB0053")
                    Dim JB0054 As Decimal = RecC("tb1_JB0054")
                    Dim JB0061 As Decimal = RecC("tb1_JB0061")
                    Dim JB0062 As Decimal = RecC("tb1_JB0062")
                    Dim JB0063 As Decimal = RecC("tb1_JB0063")
                    Dim JB0064 As Decimal = RecC("tb1_JB0064")
                    Dim JB0071 As Decimal = RecC("tb1_JB0071")
                    Dim JB0072 As Decimal = RecC("tb1_JB0072")
                    Dim JB0075 As Decimal = RecC("tb1_JB0075")
                    Dim JB0131 As Decimal = RecC("tb1_JB0131")
                    Dim JB0132 As Decimal = RecC("tb1_JB0132")
                    Dim JB0135 As Decimal = RecC("tb1_JB0135")
                    Dim JB0082 As Decimal = RecC("tb1_JB0082")
                    Dim JB0085 As Decimal = RecC("tb1_JB0085")
                    Dim JB0091 As Decimal = RecC("tb1_JB0091")
                    Dim JB0092 As Decimal = RecC("tb1_JB0092")
                    Dim JB0095 As Decimal = RecC("tb1_JB0095")
                    Dim JB0121 As Decimal = RecC("tb1_JB0121")
                    Dim JB0122 As Decimal = RecC("tb1_JB0122")
                    Dim JB0125 As Decimal = RecC("tb1_JB0125")
                    Dim JB0101 As Decimal = RecC("tb1_JB0101")
                    Dim JB0102 As Decimal = RecC("tb1_JB0102")
                    Dim JB0105 As Decimal = RecC("tb1_JB0105")
                    ' Balance equals the first amount minus the next two, e.g. JB0071=500,
                    ' JB0072=200, JB0075=50 gives 250 for JB0073. These four balances are reused
                    ' in the JB0113 total below.
                    Dim JB0072_ As Decimal = JB0071 - JB0072 - JB0075
                    ' The 08 group has no JB0081 column read, so its balance starts from zero,
                    ' e.g. JB0082=40, JB0085=10 gives -50.
                    Dim JB0082_ As Decimal = 0 - JB0082 - JB0085
                    Dim JB0092_ As Decimal = JB0091 - JB0092 - JB0095
                    Dim JB0102_ As Decimal = JB0101 - JB0102 - JB0105
                    S = "UPDATE JBNG SET "
                    ' Each x5 column in groups 01 to 06 is first minus second plus third plus
                    ' fourth, e.g. 100-30+20+10 gives 100 for JB0015.
                    S = S & " JB0015 = " & (JB0011 - JB0012 + JB0013 + JB0014)
                    S = S & ",JB0025 = " & (JB0021 - JB0022 + JB0023 + JB0024)
                    S = S & ",JB0035 = " & (JB0031 - JB0032 + JB0033 + JB0034)
                    S = S & ",JB0045 = " & (JB0041 - JB0042 + JB0043 + JB0044)
                    S = S & ",JB0055 = " & (JB0051 - JB0052 + JB0053 + JB0054)
                    S = S & ",JB0065 = " & (JB0061 - JB0062 + JB0063 + JB0064)
                    S = S & ",JB0073 = " & JB0072_
                    S = S & ",JB0083 = " & JB0082_
                    S = S & ",JB0093 = " & JB0092_
                    S = S & ",JB0103 = " & JB0102_
                    ' JB0111 adds the first amounts of groups 07, 09 and 10 only, because group 08
                    ' has no first amount here.
                    S = S & ",JB0111 = " & (JB0071 + JB0091 + JB0101)
                    ' Unlike JB0111, JB0112, JB0113 and JB0115 each take their term from all four
                    ' groups 07, 08, 09 and 10.
                    S = S & ",JB0112 = " & (JB0072 + JB0082 + JB0092 + JB0102)
                    S = S & ",JB0113 = " & (JB0072_ + JB0082_ + JB0092_ + JB0102_)
                    S = S & ",JB0115 = " & (JB0075 + JB0085 + JB0095 + JB0105)
                    ' Groups 12 and 13 follow the same minus-minus balance rule as group 07 but
                    ' are not included in the totals above.
                    S = S & ",JB0123 = " & (JB0121 - JB0122 - JB0125)
                    S = S & ",JB0133 = " & (JB0131 - JB0132 - JB0135)
                    ' The Decimal results are concatenated into the statement as text in the SET
                    ' clause built above.
                    S += " where PKSEQ = " & RecJ("tb1_PKSEQ") & ";"
                    ' The inner reader is released before the UPDATE runs, so only the outer key
                    ' reader stays open during the write.
                    RecC.Dispose()
                    ' Each row is written as soon as it is computed, so rows already updated stay
                    ' updated if a later row fails.
                    db.ExecuteSql(S)
                End While
            End If
            JBG公集2 = True
        Catch ex As Exception
            ' Keeping ex as the inner exception preserves the original stack trace beneath the
            ' prefixed message.
            Throw New Exception("JBG公集2 " & ex.Message, ex)
        Finally
            ' Disposes readers left open when an exception interrupts the loop before RecC.Dispose
            ' above is reached.
            If RecC IsNot Nothing Then RecC.Dispose()
            If RecJ IsNot Nothing Then RecJ.Dispose()
        End Try
    End Function

End Class
