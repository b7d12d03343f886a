' Rebuilds the work table JISY07WK from the JISY08F31 rows of the current gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, writing one insert per qualifying row. The function first clears the work table,
' then reads the filtered rows. For each row it combines J0011-J0014 from the row, from its DIV+18
' partner and from JISY09F31, then scales both parts by the row's J0017. The reader is disposed on
' every path, and errors are rethrown with the function name prefixed.
Option Strict Off
Option Explicit On


Partial Public Class ClsKousin

    ' ======================================================================================================================
    ' 【機能】Ｊ０６０３１更３１
    ' 【引数】gikbn1
    ' 【戻値】処理結果
    ' 【備考】なし
    ' --------------------------------------------------------------------------------------------------
    Public Function J06031更31(gikbn1 As Integer) As Boolean

        Dim rs1 As Odbc.OdbcDataReader = Nothing

        Dim AfterObj As String
        Dim rtn As Boolean = False
        Dim sql As String = ""

        ' This delete runs outside the Try, so a failure here propagates unwrapped.
        db.ExecuteSql("Delete From JISY07WK")

        '７：まとめ処理

        sql = "select "

        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0002 as tb1_J0002"
        sql += ",tb1.J0003 as tb1_J0003"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0010 as tb1_J0010"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0017 as tb1_J0017"


        sql += " from JISY08F31 as tb1"

        ' With gikbn1 = 0 only HCD = gﾎｹﾝｼｬﾊﾞﾝｼﾞｳ qualifies. With 1, each HCD whose 保険者マスタ SEL is
        ' 1 qualifies. Any other value matches nothing. A row also needs J0010 non-empty, HCD
        ' 300–887 and DIV 01–18. At least one J0011 must be nonzero: its own, the DIV+18 row in
        ' JISY08F31, or the DIV or DIV+18 row in JISY09F31.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & " (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) " & " and " & " tb1.J0010<>''  and " & " tb1.HCD between 300 and 887" & " and " & " tb1.DIV between 01 and 18" & " and " & " (tb1.J0011<>0 " & " or " & " ( (select J0011 from JISY08F31 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0) " & " or  " & " (select J0011 from JISY09F31 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV) <>0 " & " or  " & " (select J0011 from JISY09F31 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)" & " "

        Try

        rs1 = db.ExecuteSql2(sql)

        If rs1.HasRows Then
            '読込
            While rs1.Read()

                Dim moto As Decimal
                Dim gennum As Decimal
                Dim sougaku As Decimal
                ' Because + binds tighter than &, DIV + 18 is added numerically before
                ' concatenation. Example: the row's own 1000-200 plus its partner's 500-100 gives
                ' moto = 1200.
                moto = rs1("tb1_J0011") - rs1("tb1_J0014") + Refer2("JISY08F31", "J0011-J0014", "NENDO = '" & SqlText(rs1("tb1_NENDO")) & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") + 18, "") + 0 '元
                ' Sums J0011-J0014 from JISY09F31 for the same DIV and for DIV+18, mirroring moto.
                gennum = Refer2("JISY09F31", "J0011-J0014", "NENDO = '" & SqlText(rs1("tb1_NENDO")) & "'" & " And " & "TCD" & " = " & rs1("tb1_TCD") & " And " & "HCD" & " = " & rs1("tb1_HCD") & " And " & "DIV" & " = " & rs1("tb1_DIV"), "") + Refer2("JISY09F31", "J0011-J0014", "NENDO = '" & SqlText(rs1("tb1_NENDO")) & "' And TCD = " & rs1("tb1_TCD") & " And HCD = " & rs1("tb1_HCD") & " And DIV = " & rs1("tb1_DIV") + 18, "") + 0 '減（１８歳未満・１８歳以上）
                sougaku = moto + gennum

                Dim Ritu As Decimal
                Ritu = rs1("tb1_J0017") + 0
                '減額
                Dim ken1 As Decimal
                Dim ken2 As Decimal
                Dim kennums As Decimal
                ' Each part is rounded on its own before summing. Example: with Ritu 0.5, moto
                ' 1200 and gennum 300 give 600 + 150, so kennums = 750.
                ken1 = cm.Round(moto * Ritu, 0, 1)
                ken2 = cm.Round(gennum * Ritu, 0, 1)
                kennums = ken1 + ken2


                AfterObj = "insert into JISY07WK("

                AfterObj += "  NENDO"
                AfterObj += " ,TUKI"
                AfterObj += " ,TCD"
                AfterObj += " ,HCD"
                AfterObj += " ,DIV"
                AfterObj += " ,CHKKEY"
                AfterObj += " ,J0001"
                AfterObj += " ,J0002"
                AfterObj += " ,J0003"
                AfterObj += " ,J0004"
                AfterObj += " ,J0040"
                AfterObj += " ,J0041"
                AfterObj += " ,J0042"
                AfterObj += " ,J0044"
                AfterObj += " ,J0045"

                AfterObj += ")"

                AfterObj += " values("

                AfterObj += " '" & SqlText(rs1("tb1_NENDO")) & "'"
                ' A null TUKI is written as SQL null; any other value is quoted.
                AfterObj += "," & IIf(IsDBNull(rs1("tb1_TUKI")), "null", "'" & SqlText(rs1("tb1_TUKI")) & "'")
                AfterObj += "," & rs1("tb1_TCD").ToString
                AfterObj += "," & rs1("tb1_HCD").ToString
                AfterObj += ",'" & SqlText(rs1("tb1_DIV")) & "'"
                AfterObj += ",'" & SqlText(rs1("tb1_CHKKEY")) & "'"
                AfterObj += ",'" & SqlText(rs1("tb1_J0001")) & "'"
                AfterObj += ",'" & SqlText(rs1("tb1_J0002")) & "'"
                AfterObj += ",'" & SqlText(rs1("tb1_J0003")) & "'"
                AfterObj += ",'" & SqlText(rs1("tb1_J0004")) & "'"
                AfterObj += ",'" & SqlText(rs1("tb1_J0010")) & "'"
                ' J0041 gets the combined total, J0042 is always 0, J0044 the rate and J0045 the
                ' summed reductions.
                AfterObj += ",'" & sougaku & "'"
                AfterObj += ",0"
                AfterObj += ",'" & rs1("tb1_J0017") + 0 & "'"
                AfterObj += ",'" & kennums & "'"
                AfterObj += ");"

                ' Rows are inserted one at a time, and nothing here undoes earlier inserts if a
                ' later row fails.
                db.ExecuteSql(AfterObj)

            End While
        End If

        ' rtn becomes True only after every row has been written.
        rtn = True


        Catch ex As Exception
            Throw New Exception("J06031更31 " & ex.Message, ex)
        Finally
            If rs1 IsNot Nothing Then
                rs1.Dispose()
            End If
        End Try

        Return rtn
    End Function
End Class
