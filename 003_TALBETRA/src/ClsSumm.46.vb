' Builds a summary row from yearly amount tables and clears a related table. J10公集1 reads amounts
' through Refer2 from JISY10公, JISY10A公, JISY10B公 and JISY07001C公, filtered by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It derives fixed-percentage shares from them and replaces a
' single JISY11公 row whose HCD is 999. JBG公集0 deletes the year's rows from JBNG. Both methods read
' gﾈﾝﾄﾞ and related values that must be set before the call. Each builds its SQL by string
' concatenation and either returns True or rethrows with its own name prefixed to the message.
Imports System.Data.Entity
Imports System.Web

Partial Public Class ClsSumm
    Function J10公集1() As Boolean
        Dim sql As String
        Dim ret As Boolean = False

        ' gchkkey is written into the CHKKEY column below. For example, prefecture 7, insurer 5
        ' and div 1 give the year text followed by "000000", "07", "005" and "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The delete runs before the insert, and it matches the inserted row's NENDO, TCD and HCD
        ' 999, so a rerun replaces the row rather than adding one. It ignores DIV, so rows for
        ' every DIV of that year and TCD are removed.
        sql = "delete from JISY11公"
        sql = sql & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        Try
            db.ExecuteSql(sql)

            ' d病院 starts from J0533 for DIV 00 plus DIV 01. It then subtracts DIV 02 and 03, the
            ' JISY10A公 and JISY10B公 J0533 totals, and J0082. Finally it adds the JISY07001C公
            ' expression -J5303+J5313, which Refer2 receives as a column expression.
            Dim d病院 As Decimal = Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                                   Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "") -
                                   Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 02", "") -
                                   Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 03", "") -
                                   Refer2("JISY10A公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") -
                                   Refer2("JISY10B公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") -
                                   Refer2("JISY10公", "J0082", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                                   Refer2("JISY07001C公", "-J5303+J5313", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

            Dim d歯科 As Decimal = Refer2("JISY10公", "J0071", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                   Refer2("JISY10公", "J0071", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")

            Dim d訪問看護 = Refer2("JISY07001C公", "J5211", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

            Dim d歯科診療所 = Refer2("JISY10A公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            Dim d療養表施設診療所 = Refer2("JISY10B公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            Dim d訪問看護ステーション = Refer2("JISY07001C公", "J5225", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            Dim d説明者数 = Refer2("JISY07001C公", "J5241", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            Dim d口頭記載 = Refer2("JISY07001C公", "J5252", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            Dim d訪問看護出問合 = Refer2("JISY07001C公", "J5212", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

            ' d再掲介護療養病院 equals the DIV 02 and 03 amounts that were subtracted from d病院 above.
            Dim d再掲介護療養病院 = Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 02", "") +
                        Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 03", "")

            Dim 訪問看護出問合 = Refer2("JISY10公", "J0561", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") +
                              Refer2("JISY10公", "J0561", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")

            ' Each share is an amount times a fixed percentage over 100, passed to Cm.Round with 0
            ' and 1. For example, d病院 1250 gives 400 and d歯科 1250 gives 500 before Cm.Round.
            Dim 集医療費 As Decimal = Cm.Round(d病院 * 32 / 100, 0, 1)
            Dim 集調剤費 As Decimal = Cm.Round(d歯科 * 40 / 100, 0, 1)
            Dim 集薬剤費 As Decimal = Cm.Round(d訪問看護 * 32 / 100, 0, 1)
            Dim 集歯科医療費 As Decimal = Cm.Round(d歯科診療所 * 36 / 100, 0, 1)
            Dim 集歯科調剤費 As Decimal = Cm.Round(d療養表施設診療所 * 40 / 100, 0, 1)
            Dim 集訪問看護 As Decimal = Cm.Round(d訪問看護ステーション * 32 / 100, 0, 1)
            Dim 作歯科訪問看護 = 集訪問看護
            Dim 作訪問看護出問合 As Decimal = Cm.Round(d説明者数 * 32 / 100, 0, 1)
            Dim 作説明者数 As Decimal = Cm.Round(d口頭記載 * 32 / 100, 0, 1)
            ' The two parts go through Cm.Round separately before being added, so the sum can
            ' differ from the share of their combined amount.
            Dim 集訪問看護出問合 As Decimal = 作訪問看護出問合 + 作説明者数
            Dim 作口頭記載 As Decimal = Cm.Round(d訪問看護出問合 * 32 / 100, 0, 1)
            Dim 集訪問看護ｽﾃｰｼｮﾝ As Decimal = 集薬剤費 + 作口頭記載
            Dim 施設分 As Decimal = Cm.Round(d再掲介護療養病院 * 34 / 100, 0, 1)
            ' 計 leaves out 調剤分, which is stored on its own and added only in the third value
            ' column.
            Dim 計 As Decimal = 集医療費 + 施設分 + 集歯科医療費 + 集歯科調剤費 + 作歯科訪問看護 + 集訪問看護出問合 + 集訪問看護ｽﾃｰｼｮﾝ
            Dim 調剤分 As Decimal = 集調剤費
            sql = "insert into JISY11公("
            sql += "  NENDO"
            sql += " ,TUKI"
            sql += " ,TCD"
            sql += " ,HCD"
            sql += " ,DIV"
            sql += " ,CHKKEY"
            sql += " ,J0011"
            sql += " ,J0021"
            sql += " ,J0031"
            sql += " ,J0041"
            sql += " ,J0042"
            sql += " ,J0051"
            sql += " ,J0052"
            sql += " ,J0061"
            sql += " ,J0062"
            sql += " ,J0091"
            sql += " ,J0092"
            sql += " ,J0141"
            sql += " ,J0142"
            sql += " ,J0151"
            sql += " ,J0152"
            sql += " ,J0101"
            sql += " ,J0102"
            sql += " ,J0111"
            sql += " ,J0112"
            sql += " ,J0161"
            sql += " ,J0162"
            sql += " ,J0191"
            sql += " ,J0192"
            sql += " ,J0171"
            sql += " ,J0172"
            sql += " ,J0121"
            sql += " ,J0122"
            sql += " ,J0131"
            sql += " ,J0132"
            sql += " ,J0201"
            sql += " ,J0202"
            sql += " ,J0301"
            sql += " ,J0302"
            sql += " ,SEL"
            sql += " ,CDATE"
            sql += ")"
            sql += " values("
            sql += " '" & gﾈﾝﾄﾞ & "'"
            sql += ",null"
            sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sql += "," & 999
            sql += "," & gdiv
            sql += ",'" & gchkkey & "'"

            ' Values follow the column list in order, ending with SEL, so adding or moving a
            ' column needs the matching value line here.
            sql += "," & 計
            sql += "," & 調剤分
            ' In VB, + binds tighter than &, so the sum is appended here rather than two separate
            ' numbers.
            sql += "," & 計 + 調剤分
            sql += "," & d病院
            sql += "," & 集医療費
            sql += "," & d歯科
            sql += "," & 集調剤費
            ' Adding back d再掲介護療養病院, d歯科診療所 and d療養表施設診療所 cancels their subtraction inside d病院.
            sql += "," & d病院 + d再掲介護療養病院 + d歯科診療所 + d療養表施設診療所 + d歯科
            sql += "," & 集医療費 + 施設分 + 集歯科医療費 + 集歯科調剤費 + 集調剤費
            sql += "," & d訪問看護
            sql += "," & 集薬剤費
            sql += "," & d歯科診療所
            sql += "," & 集歯科医療費
            sql += "," & d療養表施設診療所
            sql += "," & 集歯科調剤費
            ' J0101/J0102 and J0111/J0112 receive identical pairs, because 作歯科訪問看護 equals 集訪問看護.
            sql += "," & d訪問看護ステーション
            sql += "," & 集訪問看護
            sql += "," & d訪問看護ステーション
            sql += "," & 作歯科訪問看護
            sql += "," & d説明者数
            sql += "," & 作訪問看護出問合
            sql += "," & d口頭記載
            sql += "," & 作説明者数
            sql += "," & d説明者数 + d口頭記載
            sql += "," & 集訪問看護出問合
            sql += "," & d訪問看護出問合
            sql += "," & 作口頭記載
            sql += "," & d訪問看護 + d訪問看護出問合
            sql += "," & 集訪問看護ｽﾃｰｼｮﾝ
            sql += "," & d再掲介護療養病院
            sql += "," & 施設分
            sql += "," & 訪問看護出問合
            ' This share is computed inline and is not part of 計.
            sql += "," & Cm.Round(訪問看護出問合 * 32 / 100, 0, 1)
            sql += "," & 0

            ' Now is converted to text using the current culture's date format.
            sql += ",'" & Now & "'"
            sql += ");"
            db.ExecuteSql(sql)
            ret = True
        Catch ex As Exception
            Throw New Exception("J10公集1 " & ex.Message, ex)
        End Try
        Return ret
    End Function
    Function JBG公集0() As Boolean
        Dim sql As String
        Dim ret As Boolean = False

        ' Every JBNG row for the year is removed, with no filter on TCD or HCD.
        sql = "  Delete From JBNG as tb1 "
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Try
            db.ExecuteSql(sql)
            ret = True
        Catch ex As Exception
            Throw New Exception("JBG公集0 " & ex.Message, ex)
        End Try
        Return ret
    End Function
End Class
