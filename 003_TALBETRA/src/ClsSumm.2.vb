' Rebuilds one total row in JISY06公 from the matching rows of JISY06 over ODBC, and clears a
' year's DIV 00 rows from JISY06公. J05H公集1 sums fifty columns for the current gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ over HCD 1 to 299. It keeps only codes whose 報告マスタ row has J_ADD = 1, derives
' remainder columns from those sums, and replaces the HCD 999 row for gdiv with a new row. J05公集0
' deletes every JISY06公 row of the year whose DIV is 00. Both methods take their filters from
' class-level g-prefixed values and send built SQL strings through the late-bound db object. Each
' one either returns True or throws an exception whose message begins with the method name.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsSumm

    ''' <summary>
    ''' Declared As Object, so ExecuteSql2 and ExecuteSql are bound late, at run time. It must refer
    ''' to an object with those members before either method is called; otherwise the call fails
    ''' inside the Try and surfaces as the wrapped exception.
    ''' </summary>
    Private db As Object


    ''' <summary>
    ''' Reads one row of sums, computes the derived columns in memory, then runs the delete and the
    ''' insert as two separate SQL calls. It also sets the shared gchkkey as a side effect.
    ''' </summary>
    Public Function J05H公集1() As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' The key joins the year as yyyy, six zeros, the prefecture number padded to 2 digits,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3 and gdiv padded to 2. For example, values 7, 12 and 1 give the
        ' year followed by "000000" "07" "012" "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        Dim sqlX5 As String
        '************************************************
        '* 削除
        '************************************************
        sqlX5 = "delete from JISY06公"
        ' The filter uses gﾈﾝﾄﾞ's default string form inside quotes, whereas the key above uses
        ' only its yyyy format.
        sqlX5 += " where nendo = '" & gﾈﾝﾄﾞ & "'"
        sqlX5 += " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The insert below always writes HCD 999, the old total removed here.
        sqlX5 += " and hcd = " & 999
        ' gdiv goes in unpadded and unquoted, so gdiv 1 yields "div = 1".
        sqlX5 += " and div = " & gdiv & ";"

        Dim sql As String
        Dim sqlAdd As String
        '************************************************
        '* 選択
        '************************************************
        sql = "select "
        sql += " NENDO as tb1_NENDO "
        sql += ",TCD   as tb1_TCD "
        sql += ",sum(J0011) as tb1_J0011"
        sql += ",sum(J0012) as tb1_J0012"
        sql += ",sum(J0013) as tb1_J0013"
        sql += ",sum(J0016) as tb1_J0016"
        sql += ",sum(J0021) as tb1_J0021"
        sql += ",sum(J0022) as tb1_J0022"
        sql += ",sum(J0023) as tb1_J0023"
        sql += ",sum(J0026) as tb1_J0026"
        sql += ",sum(J0032) as tb1_J0032"
        sql += ",sum(J0042) as tb1_J0042"
        sql += ",sum(J0071) as tb1_J0071"
        sql += ",sum(J0072) as tb1_J0072"
        sql += ",sum(J0076) as tb1_J0076"
        sql += ",sum(J0081) as tb1_J0081"
        sql += ",sum(J0082) as tb1_J0082"
        sql += ",sum(J0086) as tb1_J0086"
        sql += ",sum(J0091) as tb1_J0091"
        sql += ",sum(J0092) as tb1_J0092"
        sql += ",sum(J0096) as tb1_J0096"
        sql += ",sum(J0101) as tb1_J0101"
        sql += ",sum(J0102) as tb1_J0102"
        sql += ",sum(J0106) as tb1_J0106"
        sql += ",sum(J0111) as tb1_J0111"
        sql += ",sum(J0112) as tb1_J0112"
        sql += ",sum(J0113) as tb1_J0113"
        sql += ",sum(J0114) as tb1_J0114"
        sql += ",sum(J0115) as tb1_J0115"
        sql += ",sum(J0121) as tb1_J0121"
        sql += ",sum(J0122) as tb1_J0122"
        sql += ",sum(J0123) as tb1_J0123"
        sql += ",sum(J0124) as tb1_J0124"
        sql += ",sum(J0125) as tb1_J0125"
        sql += ",sum(J0132) as tb1_J0132"
        sql += ",sum(J0142) as tb1_J0142"
        sql += ",sum(J0171) as tb1_J0171"
        sql += ",sum(J0172) as tb1_J0172"
        sql += ",sum(J0174) as tb1_J0174"
        sql += ",sum(J0175) as tb1_J0175"
        sql += ",sum(J0181) as tb1_J0181"
        sql += ",sum(J0182) as tb1_J0182"
        sql += ",sum(J0184) as tb1_J0184"
        sql += ",sum(J0185) as tb1_J0185"
        sql += ",sum(J0191) as tb1_J0191"
        sql += ",sum(J0192) as tb1_J0192"
        sql += ",sum(J0194) as tb1_J0194"
        sql += ",sum(J0195) as tb1_J0195"
        sql += ",sum(J0201) as tb1_J0201"
        sql += ",sum(J0202) as tb1_J0202"
        sql += ",sum(J0204) as tb1_J0204"
        sql += ",sum(J0205) as tb1_J0205"
        sql += " from JISY06 as tb1"
        ' NENDO and TCD are fixed by the filter and also grouped on, so at most one row comes
        ' back. The subquery compares 報告マスタ's J_ADD for the same TCD and HCD. A code with no
        ' master row gives null, which is never equal to 1, so that code is left out. The source
        ' DIV is always 01 here, while the delete and the insert use gdiv.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  tb1.HCD between 001 and 299 " & " and  tb1.DIV = 01 " & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"
        Try
            '選択
            dr = db.ExecuteSql2(sql)

            ' With no contributing insurers, no row comes back. Nothing is inserted, the old total
            ' is still deleted, and the method still returns True. Otherwise the old total is
            ' deleted only after the sums have been read, just before the insert.
            If dr.HasRows Then
                ' One Read is enough because the grouping cannot produce a second row.
                dr.Read()

                Dim J0011 As Decimal
                Dim J0012 As Decimal
                Dim J0013 As Decimal
                Dim J0016 As Decimal
                Dim J0021 As Decimal
                Dim J0022 As Decimal
                Dim J0023 As Decimal
                Dim J0026 As Decimal
                Dim J0032 As Decimal
                Dim J0042 As Decimal
                Dim J0071 As Decimal
                Dim J0072 As Decimal
                Dim J0076 As Decimal
                Dim J0081 As Decimal
                Dim J0082 As Decimal
                Dim J0086 As Decimal
                Dim J0091 As Decimal
                Dim J0092 As Decimal
                Dim J0096 As Decimal
                Dim J0101 As Decimal
                Dim J0102 As Decimal
                Dim J0106 As Decimal
                Dim J0111 As Decimal
                Dim J0112 As Decimal
                Dim J0113 As Decimal
                Dim J0114 As Decimal
                Dim J0115 As Decimal
                Dim J0121 As Decimal
                Dim J0122 As Decimal
                Dim J0123 As Decimal
                Dim J0124 As Decimal
                Dim J0125 As Decimal
                Dim J0132 As Decimal
                Dim J0142 As Decimal
                Dim J0171 As Decimal
                Dim J0172 As Decimal
                Dim J0174 As Decimal
                Dim J0175 As Decimal
                Dim J0181 As Decimal
                Dim J0182 As Decimal
                Dim J0184 As Decimal
                Dim J0185 As Decimal
                Dim J0191 As Decimal
                Dim J0192 As Decimal
                Dim J0194 As Decimal
                Dim J0195 As Decimal
                Dim J0201 As Decimal
                Dim J0202 As Decimal
                Dim J0204 As Decimal
                Dim J0205 As Decimal
                Dim SJ0093 As Decimal
                Dim SJ0103 As Decimal
                Dim SJ0193 As Decimal
                Dim SJ0203 As Decimal
                ' SQL sum ignores nulls but yields null when every value is null; converting that
                ' DBNull to Decimal throws, and the Catch below reports it.
                J0011 = dr("tb1_J0011")
                J0012 = dr("tb1_J0012")
                J0013 = dr("tb1_J0013")
                J0016 = dr("tb1_J0016")
                J0021 = dr("tb1_J0021")
                J0022 = dr("tb1_J0022")
                J0023 = dr("tb1_J0023")
                J0026 = dr("tb1_J0026")
                J0032 = dr("tb1_J0032")
                J0042 = dr("tb1_J0042")
                J0071 = dr("tb1_J0071")
                J0072 = dr("tb1_J0072")
                J0076 = dr("tb1_J0076")
                J0081 = dr("tb1_J0081")
                J0082 = dr("tb1_J0082")
                J0086 = dr("tb1_J0086")
                J0091 = dr("tb1_J0091")
                J0092 = dr("tb1_J0092")
                J0096 = dr("tb1_J0096")
                J0101 = dr("tb1_J0101")
                J0102 = dr("tb1_J0102")
                J0106 = dr("tb1_J0106")
                J0111 = dr("tb1_J0111")
                J0112 = dr("tb1_J0112")
                J0113 = dr("tb1_J0113")
                J0114 = dr("tb1_J0114")
                J0115 = dr("tb1_J0115")
                J0121 = dr("tb1_J0121")
                J0122 = dr("tb1_J0122")
                J0123 = dr("tb1_J0123")
                J0124 = dr("tb1_J0124")
                J0125 = dr("tb1_J0125")
                J0132 = dr("tb1_J0132")
                J0142 = dr("tb1_J0142")
                J0171 = dr("tb1_J0171")
                J0172 = dr("tb1_J0172")
                J0174 = dr("tb1_J0174")
                J0175 = dr("tb1_J0175")
                J0181 = dr("tb1_J0181")
                J0182 = dr("tb1_J0182")
                J0184 = dr("tb1_J0184")
                J0185 = dr("tb1_J0185")
                J0191 = dr("tb1_J0191")
                J0192 = dr("tb1_J0192")
                J0194 = dr("tb1_J0194")
                J0195 = dr("tb1_J0195")
                J0201 = dr("tb1_J0201")
                J0202 = dr("tb1_J0202")
                J0204 = dr("tb1_J0204")
                J0205 = dr("tb1_J0205")
                '合計
                SJ0093 = J0091 - J0092 - J0096
                SJ0103 = J0101 - J0102 - J0106
                SJ0193 = J0191 - J0192 - J0194 - J0195
                SJ0203 = J0201 - J0202 - J0204 - J0205


                '************************************************
                '* 追加　総数
                '************************************************

                sqlAdd = "insert into JISY06公("
                sqlAdd += "  NENDO"
                sqlAdd += " ,TUKI"
                sqlAdd += " ,TCD"
                sqlAdd += " ,HCD"
                sqlAdd += " ,DIV"
                sqlAdd += " ,CHKKEY"
                sqlAdd += " ,J0011"
                sqlAdd += " ,J0012"
                sqlAdd += " ,J0013"
                sqlAdd += " ,J0016"
                sqlAdd += " ,J0021"
                sqlAdd += " ,J0022"
                sqlAdd += " ,J0023"
                sqlAdd += " ,J0026"
                sqlAdd += " ,J0032"
                sqlAdd += " ,J0042"
                sqlAdd += " ,J0051"
                sqlAdd += " ,J0052"
                sqlAdd += " ,J0053"
                sqlAdd += " ,J0056"
                sqlAdd += " ,J0061"
                sqlAdd += " ,J0062"
                sqlAdd += " ,J0063"
                sqlAdd += " ,J0066"
                sqlAdd += " ,J0071"
                sqlAdd += " ,J0072"
                sqlAdd += " ,J0073"
                sqlAdd += " ,J0076"
                sqlAdd += " ,J0081"
                sqlAdd += " ,J0082"
                sqlAdd += " ,J0083"
                sqlAdd += " ,J0086"
                sqlAdd += " ,J0091"
                sqlAdd += " ,J0092"
                sqlAdd += " ,J0093"
                sqlAdd += " ,J0096"
                sqlAdd += " ,J0101"
                sqlAdd += " ,J0102"
                sqlAdd += " ,J0103"
                sqlAdd += " ,J0106"
                sqlAdd += " ,J0111"
                sqlAdd += " ,J0112"
                sqlAdd += " ,J0113"
                sqlAdd += " ,J0114"
                sqlAdd += " ,J0115"
                sqlAdd += " ,J0121"
                sqlAdd += " ,J0122"
                sqlAdd += " ,J0123"
                sqlAdd += " ,J0124"
                sqlAdd += " ,J0125"
                sqlAdd += " ,J0132"
                sqlAdd += " ,J0142"
                sqlAdd += " ,J0151"
                sqlAdd += " ,J0152"
                sqlAdd += " ,J0153"
                sqlAdd += " ,J0154"
                sqlAdd += " ,J0155"
                sqlAdd += " ,J0161"
                sqlAdd += " ,J0162"
                sqlAdd += " ,J0163"
                sqlAdd += " ,J0164"
                sqlAdd += " ,J0165"
                sqlAdd += " ,J0171"
                sqlAdd += " ,J0172"
                sqlAdd += " ,J0173"
                sqlAdd += " ,J0174"
                sqlAdd += " ,J0175"
                sqlAdd += " ,J0181"
                sqlAdd += " ,J0182"
                sqlAdd += " ,J0183"
                sqlAdd += " ,J0184"
                sqlAdd += " ,J0185"
                sqlAdd += " ,J0191"
                sqlAdd += " ,J0192"
                sqlAdd += " ,J0193"
                sqlAdd += " ,J0194"
                sqlAdd += " ,J0195"
                sqlAdd += " ,J0201"
                sqlAdd += " ,J0202"
                sqlAdd += " ,J0203"
                sqlAdd += " ,J0204"
                sqlAdd += " ,J0205"
                sqlAdd += " ,SEL"
                sqlAdd += " ,CDATE"
                sqlAdd += ")"
                sqlAdd += " values("
                ' NENDO and TCD are copied from the result row; the WHERE clause makes them equal
                ' to gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
                sqlAdd += " " & "'" & dr("tb1_NENDO") & "'"
                sqlAdd += ",null"
                sqlAdd += "," & dr("tb1_TCD")
                ' HCD 999 and gdiv match the delete's key, so each run replaces the row that the
                ' delete removed.
                sqlAdd += "," & 999
                sqlAdd += "," & gdiv
                sqlAdd += ",'" & gchkkey & "'"
                sqlAdd += "," & J0011
                sqlAdd += "," & J0012
                sqlAdd += "," & J0013
                sqlAdd += "," & J0016
                sqlAdd += "," & J0021
                sqlAdd += "," & J0022
                sqlAdd += "," & J0023
                sqlAdd += "," & J0026
                sqlAdd += "," & J0032
                sqlAdd += "," & J0042
                ' In VB the minus binds tighter than &, so the difference is computed before it is
                ' appended. J0051 to J0066 are the 001x and 002x sums minus their 009x and 010x
                ' counterparts. For example, J0013 500 minus SJ0093 50 writes 450 into J0053.
                sqlAdd += "," & J0011 - J0091
                sqlAdd += "," & J0012 - J0092
                sqlAdd += "," & J0013 - SJ0093
                sqlAdd += "," & J0016 - J0096
                sqlAdd += "," & J0021 - J0101
                sqlAdd += "," & J0022 - J0102
                sqlAdd += "," & J0023 - SJ0103
                sqlAdd += "," & J0026 - J0106
                sqlAdd += "," & J0071
                sqlAdd += "," & J0072
                ' J0073 and J0083 are computed here rather than summed. For example, J0071 80,
                ' J0072 10 and J0076 5 give 65.
                sqlAdd += "," & J0071 - J0072 - J0076
                sqlAdd += "," & J0076
                sqlAdd += "," & J0081
                sqlAdd += "," & J0082
                sqlAdd += "," & J0081 - J0082 - J0086
                sqlAdd += "," & J0086
                sqlAdd += "," & J0091
                sqlAdd += "," & J0092
                sqlAdd += "," & SJ0093
                sqlAdd += "," & J0096
                sqlAdd += "," & J0101
                sqlAdd += "," & J0102
                sqlAdd += "," & SJ0103
                sqlAdd += "," & J0106
                sqlAdd += "," & J0111
                sqlAdd += "," & J0112
                sqlAdd += "," & J0113
                sqlAdd += "," & J0114
                sqlAdd += "," & J0115
                sqlAdd += "," & J0121
                sqlAdd += "," & J0122
                sqlAdd += "," & J0123
                sqlAdd += "," & J0124
                sqlAdd += "," & J0125
                sqlAdd += "," & J0132
                sqlAdd += "," & J0142

                ' J0151 to J0165 follow the same pattern as J0051 to J0066: the 011x and 012x sums
                ' minus their 019x and 020x counterparts, with the S values used for the third
                ' column of each group.
                sqlAdd += "," & J0111 - J0191
                sqlAdd += "," & J0112 - J0192
                sqlAdd += "," & J0113 - SJ0193
                sqlAdd += "," & J0114 - J0194
                sqlAdd += "," & J0115 - J0195
                sqlAdd += "," & J0121 - J0201
                sqlAdd += "," & J0122 - J0202
                sqlAdd += "," & J0123 - SJ0203
                sqlAdd += "," & J0124 - J0204
                sqlAdd += "," & J0125 - J0205
                sqlAdd += "," & J0171
                sqlAdd += "," & J0172
                ' J0173 and J0183 subtract two deduction columns each, because this group has four
                ' parts where the 007x group has three.
                sqlAdd += "," & J0171 - J0172 - J0174 - J0175
                sqlAdd += "," & J0174
                sqlAdd += "," & J0175
                sqlAdd += "," & J0181
                sqlAdd += "," & J0182
                sqlAdd += "," & J0181 - J0182 - J0184 - J0185
                sqlAdd += "," & J0184
                sqlAdd += "," & J0185
                sqlAdd += "," & J0191
                sqlAdd += "," & J0192
                sqlAdd += "," & SJ0193
                sqlAdd += "," & J0194
                sqlAdd += "," & J0195
                sqlAdd += "," & J0201
                sqlAdd += "," & J0202
                sqlAdd += "," & SJ0203
                sqlAdd += "," & J0204
                sqlAdd += "," & J0205
                ' SEL is always written as 0, and TUKI is written as null above.
                sqlAdd += "," & 0
                ' CDATE is Now in its default string form, quoted as text.
                sqlAdd += ",'" & Now & "'"
                sqlAdd += ");"
                '削除
                db.ExecuteSql(sqlX5)
                '追加
                db.ExecuteSql(sqlAdd)

            Else
                ' With no row to read, only the delete runs.
                db.ExecuteSql(sqlX5)
            End If
            ' rtn becomes True only after every SQL call has returned. The delete and the insert
            ' run as separate calls, so if the insert throws, the old total has already been
            ' deleted.
            rtn = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J05H公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path; it remains open
            ' while the delete and insert run.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Any failure throws before this line is reached, so the value returned here is always
        ' True.
        Return rtn
    End Function


    ''' <summary>
    ''' Clears the year's DIV 00 rows in a single statement; it reads nothing and sets no shared
    ''' state.
    ''' </summary>
    Public Function J05公集0() As Boolean
        Dim rtn As Boolean = False

        Dim sql As String
        sql = "  Delete From JISY06公 as tb1 "
        ' The delete has no TCD or HCD filter, so it removes the year's DIV 00 rows for every
        ' prefecture and every code.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  DIV = 00 "

        Try
            db.ExecuteSql(sql)

            rtn = True
        Catch ex As Exception
            ' Failures are wrapped the same way as in J05H公集1, so this method returns True or
            ' throws.
            Throw New Exception("J05公集0 " & ex.Message, ex)
        End Try
        Return rtn
    End Function

End Class
