' Resets the stored treatment-report figures in table JISY07032 for one fiscal year and prefecture
' in a batch. J06031更42 reads the target rows through db.ExecuteSql2, filtered by the shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For each row read, it sends one UPDATE keyed on
' PKSEQ through db.ExecuteSql. That UPDATE sets columns J400101 to J404007 to empty strings and
' the J4041, J4044 and J4045 groups to 0. It writes the J4042, J4047 and J4048 groups and the key
' columns back with the values just read. The shared values and db must be set before the call,
' and any failure surfaces as an exception whose message starts with the method name.
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsHosyu

Partial Public Class ClsKousin

#Region "j_ﾊﾞｯﾁ更新処理"

    ''' <summary>
    ''' J06031更42 　柔整施術報告書
    ''' </summary>
    Public Function J06031更42(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim ds As OdbcDataReader = Nothing

        Dim strSQL As String
        ' Becomes True only after every selected row has been updated; because errors are
        ' rethrown, a normal return always yields True.
        Dim ret As Boolean = False

        ' Each selected column gets a tb1_ alias, and that alias is the key ds.Item reads in the
        ' loop, so renaming an alias here means renaming the matching ds.Item key below.
        strSQL = "select "

        ' PKSEQ identifies the row in the UPDATE's WHERE clause; NENDO, TCD, HCD, DIV and CHKKEY
        ' are written back with their own values, so they stay unchanged.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ" 'シーケンス
        strSQL &= ",tb1.NENDO as tb1_NENDO" '年度
        strSQL &= ",tb1.TUKI as tb1_TUKI" '月
        strSQL &= ",tb1.TCD as tb1_TCD" '都道府県番号
        strSQL &= ",tb1.HCD as tb1_HCD" '保険者番号
        strSQL &= ",tb1.DIV as tb1_DIV" '連番
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY" 'チェックキー

        ' These 28 columns, seven per 国保/社保 and 接骨院/整骨院 block, are read here, but the UPDATE below
        ' sets every one of them to an empty string regardless of what was read.
        strSQL &= ",tb1.J400101 as tb1_J400101" '術3接骨院施術施術報告JHF009保管用_国保_接骨院_療養の給付
        strSQL &= ",tb1.J400102 as tb1_J400102" '術3接骨院施術施術報告JHF009保管用_国保_接骨院_相談に応じた助言指導
        strSQL &= ",tb1.J400103 as tb1_J400103" '術3接骨院施術施術報告JHF009保管用_国保_接骨院_在宅患者訪問施術
        strSQL &= ",tb1.J400104 as tb1_J400104" '術3接骨院施術施術報告JHF009保管用_国保_接骨院_部位数合計
        strSQL &= ",tb1.J400105 as tb1_J400105" '術3接骨院施術施術報告JHF009保管用_国保_接骨院_中国残留邦人等
        strSQL &= ",tb1.J400106 as tb1_J400106" '術3接骨院施術施術報告JHF009保管用_国保_接骨院_在宅酸素
        strSQL &= ",tb1.J400107 as tb1_J400107" '術3接骨院施術施術報告JHF009保管用_国保_接骨院_在宅持続陽圧呼吸

        strSQL &= ",tb1.J400201 as tb1_J400201" '術3接骨院施術施術報告JHF009保管用_社保_接骨院_療養の給付
        strSQL &= ",tb1.J400202 as tb1_J400202" '術3接骨院施術施術報告JHF009保管用_社保_接骨院_相談に応じた助言指導
        strSQL &= ",tb1.J400203 as tb1_J400203" '術3接骨院施術施術報告JHF009保管用_社保_接骨院_在宅患者訪問施術
        strSQL &= ",tb1.J400204 as tb1_J400204" '術3接骨院施術施術報告JHF009保管用_社保_接骨院_部位数合計
        strSQL &= ",tb1.J400205 as tb1_J400205" '術3接骨院施術施術報告JHF009保管用_社保_接骨院_中国残留邦人等
        strSQL &= ",tb1.J400206 as tb1_J400206" '術3接骨院施術施術報告JHF009保管用_社保_接骨院_在宅酸素
        strSQL &= ",tb1.J400207 as tb1_J400207" '術3接骨院施術施術報告JHF009保管用_社保_接骨院_在宅持続陽圧呼吸

        strSQL &= ",tb1.J400301 as tb1_J400301" '術3接骨院施術施術報告JHF009保管用_国保_整骨院_療養の給付
        strSQL &= ",tb1.J400302 as tb1_J400302" '術3接骨院施術施術報告JHF009保管用_国保_整骨院_相談に応じた助言指導
        strSQL &= ",tb1.J400303 as tb1_J400303" '術3接骨院施術施術報告JHF009保管用_国保_整骨院_在宅患者訪問施術
        strSQL &= ",tb1.J400304 as tb1_J400304" '術3接骨院施術施術報告JHF009保管用_国保_整骨院_部位数合計
        strSQL &= ",tb1.J400305 as tb1_J400305" '術3接骨院施術施術報告JHF009保管用_国保_整骨院_中国残留邦人等
        strSQL &= ",tb1.J400306 as tb1_J400306" '術3接骨院施術施術報告JHF009保管用_国保_整骨院_在宅酸素
        strSQL &= ",tb1.J400307 as tb1_J400307" '術3接骨院施術施術報告JHF009保管用_国保_整骨院_在宅持続陽圧呼吸

        strSQL &= ",tb1.J400401 as tb1_J400401" '術3接骨院施術施術報告JHF009保管用_社保_整骨院_療養の給付
        strSQL &= ",tb1.J400402 as tb1_J400402" '術3接骨院施術施術報告JHF009保管用_社保_整骨院_相談に応じた助言指導
        strSQL &= ",tb1.J400403 as tb1_J400403" '術3接骨院施術施術報告JHF009保管用_社保_整骨院_在宅患者訪問施術
        strSQL &= ",tb1.J400404 as tb1_J400404" '術3接骨院施術施術報告JHF009保管用_社保_整骨院_部位数合計
        strSQL &= ",tb1.J400405 as tb1_J400405" '術3接骨院施術施術報告JHF009保管用_社保_整骨院_中国残留邦人等
        strSQL &= ",tb1.J400406 as tb1_J400406" '術3接骨院施術施術報告JHF009保管用_社保_整骨院_在宅酸素
        strSQL &= ",tb1.J400407 as tb1_J400407" '術3接骨院施術施術報告JHF009保管用_社保_整骨院_在宅持続陽圧呼吸

        ' The J4040 block is reset to empty strings, while the J4041, J4044 and J4045 blocks are
        ' reset to the number 0.
        strSQL &= ",tb1.J404001 as tb1_J404001" '術3初検回数JHF009保管用_国保_接骨院_往療料
        strSQL &= ",tb1.J404002 as tb1_J404002" '術3初検回数JHF009保管用_国保_接骨院_施術報告書_新鍼柔整同意書
        strSQL &= ",tb1.J404003 as tb1_J404003" '術3初検回数JHF009保管用_国保_接骨院_施術報告書_状態記入（前）
        strSQL &= ",tb1.J404004 as tb1_J404004" '術3初検回数JHF009保管用_国保_接骨院_施術報告書_状態記入（中）
        strSQL &= ",tb1.J404005 as tb1_J404005" '術3初検回数JHF009保管用_国保_接骨院_施術報告書_状態記入（後）
        strSQL &= ",tb1.J404006 as tb1_J404006" '施術報告書_初検料
        strSQL &= ",tb1.J404007 as tb1_J404007" '術3初検回数JHF009保管用_自由整理1

        strSQL &= ",tb1.J404101 as tb1_J404101" '術3初検回数JHF009保管用_国保_整骨院_往療料
        strSQL &= ",tb1.J404102 as tb1_J404102" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_新鍼柔整同意書
        strSQL &= ",tb1.J404103 as tb1_J404103" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_状態記入（前）
        strSQL &= ",tb1.J404104 as tb1_J404104" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_状態記入（中）
        strSQL &= ",tb1.J404105 as tb1_J404105" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_状態記入（後）
        strSQL &= ",tb1.J404106 as tb1_J404106" '施術報告書_初検料
        strSQL &= ",tb1.J404107 as tb1_J404107" '術3初検回数JHF009保管用_自由整理1

        ' The J4042 block is kept: each value is read here and written back unchanged.
        strSQL &= ",tb1.J404201 as tb1_J404201" '国保_接骨院_往療料
        strSQL &= ",tb1.J404202 as tb1_J404202" '国保_接骨院_施術報告書_新鍼柔整同意書
        strSQL &= ",tb1.J404203 as tb1_J404203" '国保_接骨院_施術報告書_状態記入（前）
        strSQL &= ",tb1.J404204 as tb1_J404204" '国保_接骨院_施術報告書_状態記入（中）
        strSQL &= ",tb1.J404205 as tb1_J404205" '国保_接骨院_施術報告書_状態記入（後）
        strSQL &= ",tb1.J404206 as tb1_J404206" '施術報告書_初検料
        strSQL &= ",tb1.J404207 as tb1_J404207" '術3初検回数JHF009保管用_自由整理1

        strSQL &= ",tb1.J404401 as tb1_J404401" '術3初検回数JHF009保管用_社保_接骨院_往療料
        strSQL &= ",tb1.J404402 as tb1_J404402" '術3初検回数JHF009保管用_社保_接骨院_施術報告書_新鍼柔整同意書
        strSQL &= ",tb1.J404403 as tb1_J404403" '術3初検回数JHF009保管用_社保_接骨院_施術報告書_状態記入（前）
        strSQL &= ",tb1.J404404 as tb1_J404404" '術3初検回数JHF009保管用_社保_接骨院_施術報告書_状態記入（中）
        strSQL &= ",tb1.J404405 as tb1_J404405" '術3初検回数JHF009保管用_社保_接骨院_施術報告書_状態記入（後）
        strSQL &= ",tb1.J404406 as tb1_J404406" '施術報告書_初検料
        strSQL &= ",tb1.J404407 as tb1_J404407" '術3初検回数JHF009保管用_自由整理1

        strSQL &= ",tb1.J404501 as tb1_J404501" '社保_整骨院_往療料
        strSQL &= ",tb1.J404502 as tb1_J404502" '社保_整骨院_施術報告書_新鍼柔整同意書
        strSQL &= ",tb1.J404503 as tb1_J404503" '社保_整骨院_施術報告書_状態記入（前）
        strSQL &= ",tb1.J404504 as tb1_J404504" '社保_整骨院_施術報告書_状態記入（中）
        strSQL &= ",tb1.J404505 as tb1_J404505" '社保_整骨院_施術報告書_状態記入（後）
        strSQL &= ",tb1.J404506 as tb1_J404506" '施術報告書_初検料
        strSQL &= ",tb1.J404507 as tb1_J404507" '術3初検回数JHF009保管用_自由整理1

        ' The J4047 and J4048 blocks are likewise written back with the values read, so they
        ' survive the reset.
        strSQL &= ",tb1.J404701 as tb1_J404701" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_温罨法
        strSQL &= ",tb1.J404702 as tb1_J404702" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_電療
        strSQL &= ",tb1.J404703 as tb1_J404703" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_マッサージ
        strSQL &= ",tb1.J404704 as tb1_J404704" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_数量
        strSQL &= ",tb1.J404705 as tb1_J404705" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_低周波
        strSQL &= ",tb1.J404706 as tb1_J404706" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_日数
        strSQL &= ",tb1.J404707 as tb1_J404707" '術3初検回数JHF009保管用_国保_整骨院_施術報告書_その他

        strSQL &= ",tb1.J404801 as tb1_J404801" '術3初検回数JHF009保管用_社保_整骨院_施術報告書_温罨法
        strSQL &= ",tb1.J404802 as tb1_J404802" '術3初検回数JHF009保管用_社保_整骨院_施術報告書_電療
        strSQL &= ",tb1.J404803 as tb1_J404803" '術3初検回数JHF009保管用_社保_整骨院_施術報告書_マッサージ
        strSQL &= ",tb1.J404804 as tb1_J404804" '術3初検回数JHF009保管用_社保_整骨院_施術報告書_数量
        strSQL &= ",tb1.J404805 as tb1_J404805" '術3初検回数JHF009保管用_社保_整骨院_施術報告書_低周波
        strSQL &= ",tb1.J404806 as tb1_J404806" '術3初検回数JHF009保管用_社保_整骨院_施術報告書_日数
        strSQL &= ",tb1.J404807 as tb1_J404807" '術3初検回数JHF009保管用_社保_整骨院_施術報告書_その他


        strSQL &= " from JISY07032 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted
        ' numbers.
        strSQL &= "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is pasted in as a literal, so exactly one side of the OR can be true per call.
        ' With gikbn1 = 0, "0 = 0" is true and "0= 1" is false, so only rows whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are taken. With gikbn1 = 1, rows of any insurer in the prefecture whose
        ' 保険者マスタ row has SEL = 1 are taken. Any other value makes both sides false, so nothing is
        ' updated and the method still returns True.
        strSQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1))"
        ' 00 is a numeric literal, so only rows whose DIV is 0 qualify.
        strSQL &= "  and  tb1.DIV = 00 "


        Try


            ds = db.ExecuteSql2(strSQL)

            Dim sSqlUpd As String
            ' With no matching rows, the loop is skipped and the method falls through to a True
            ' result.
            If ds.HasRows = True Then
                Do Until ds.Read = False

                    ' A fresh statement is built for each row, so each UPDATE touches only the row
                    ' currently under the reader.
                    sSqlUpd = "UPDATE JISY07032 SET "

                    ' String columns are quoted with embedded single quotes doubled, while TCD,
                    ' HCD and DIV are pasted as raw values.
                    sSqlUpd &= " NENDO =  '" & Replace(ds.Item("tb1_NENDO").ToString(), "'", "''") & "'"
                    sSqlUpd &= ",TCD =  " & ds.Item("tb1_TCD")
                    sSqlUpd &= ",HCD =  " & ds.Item("tb1_HCD")
                    sSqlUpd &= ",DIV =  " & ds.Item("tb1_DIV")
                    sSqlUpd &= ",CHKKEY =  '" & Replace(ds.Item("tb1_CHKKEY").ToString(), "'", "''") & "'"
                    ' The J4001 to J4004 columns and the J4040 columns are overwritten with empty
                    ' strings.
                    sSqlUpd &= ",J400101 =  ''"
                    sSqlUpd &= ",J400102 =  ''"
                    sSqlUpd &= ",J400103 =  ''"
                    sSqlUpd &= ",J400104 =  ''"
                    sSqlUpd &= ",J400105 =  ''"
                    sSqlUpd &= ",J400106 =  ''"
                    sSqlUpd &= ",J400107 =  ''"
                    sSqlUpd &= ",J400201 =  ''"
                    sSqlUpd &= ",J400202 =  ''"
                    sSqlUpd &= ",J400203 =  ''"
                    sSqlUpd &= ",J400204 =  ''"
                    sSqlUpd &= ",J400205 =  ''"
                    sSqlUpd &= ",J400206 =  ''"
                    sSqlUpd &= ",J400207 =  ''"
                    sSqlUpd &= ",J400301 =  ''"
                    sSqlUpd &= ",J400302 =  ''"
                    sSqlUpd &= ",J400303 =  ''"
                    sSqlUpd &= ",J400304 =  ''"
                    sSqlUpd &= ",J400305 =  ''"
                    sSqlUpd &= ",J400306 =  ''"
                    sSqlUpd &= ",J400307 =  ''"
                    sSqlUpd &= ",J400401 =  ''"
                    sSqlUpd &= ",J400402 =  ''"
                    sSqlUpd &= ",J400403 =  ''"
                    sSqlUpd &= ",J400404 =  ''"
                    sSqlUpd &= ",J400405 =  ''"
                    sSqlUpd &= ",J400406 =  ''"
                    sSqlUpd &= ",J400407 =  ''"
                    sSqlUpd &= ",J404001 =  ''"
                    sSqlUpd &= ",J404002 =  ''"
                    sSqlUpd &= ",J404003 =  ''"
                    sSqlUpd &= ",J404004 =  ''"
                    sSqlUpd &= ",J404005 =  ''"
                    sSqlUpd &= ",J404006 =  ''"
                    sSqlUpd &= ",J404007 =  ''"
                    ' Concatenating the integer 0 produces the text 0, so these columns are set
                    ' numerically rather than to an empty string.
                    sSqlUpd &= ",J404101 =  " & 0
                    sSqlUpd &= ",J404102 =  " & 0
                    sSqlUpd &= ",J404103 =  " & 0
                    sSqlUpd &= ",J404104 =  " & 0
                    sSqlUpd &= ",J404105 =  " & 0
                    sSqlUpd &= ",J404106 =  " & 0
                    sSqlUpd &= ",J404107 =  " & 0
                    ' The reader value is concatenated as its text form and unquoted, so the
                    ' column receives the same value it already held.
                    sSqlUpd &= ",J404201 =  " & ds.Item("tb1_J404201")
                    sSqlUpd &= ",J404202 =  " & ds.Item("tb1_J404202")
                    sSqlUpd &= ",J404203 =  " & ds.Item("tb1_J404203")
                    sSqlUpd &= ",J404204 =  " & ds.Item("tb1_J404204")
                    sSqlUpd &= ",J404205 =  " & ds.Item("tb1_J404205")
                    sSqlUpd &= ",J404206 =  " & ds.Item("tb1_J404206")
                    sSqlUpd &= ",J404207 =  " & ds.Item("tb1_J404207")
                    sSqlUpd &= ",J404401 =  " & 0
                    sSqlUpd &= ",J404402 =  " & 0
                    sSqlUpd &= ",J404403 =  " & 0
                    sSqlUpd &= ",J404404 =  " & 0
                    sSqlUpd &= ",J404405 =  " & 0
                    sSqlUpd &= ",J404406 =  " & 0
                    sSqlUpd &= ",J404407 =  " & 0
                    sSqlUpd &= ",J404501 =  " & 0
                    sSqlUpd &= ",J404502 =  " & 0
                    sSqlUpd &= ",J404503 =  " & 0
                    sSqlUpd &= ",J404504 =  " & 0
                    sSqlUpd &= ",J404505 =  " & 0
                    sSqlUpd &= ",J404506 =  " & 0
                    sSqlUpd &= ",J404507 =  " & 0
                    sSqlUpd &= ",J404701 =  " & ds.Item("tb1_J404701")
                    sSqlUpd &= ",J404702 =  " & ds.Item("tb1_J404702")
                    sSqlUpd &= ",J404703 =  " & ds.Item("tb1_J404703")
                    sSqlUpd &= ",J404704 =  " & ds.Item("tb1_J404704")
                    sSqlUpd &= ",J404705 =  " & ds.Item("tb1_J404705")
                    sSqlUpd &= ",J404706 =  " & ds.Item("tb1_J404706")
                    sSqlUpd &= ",J404707 =  " & ds.Item("tb1_J404707")
                    sSqlUpd &= ",J404801 =  " & ds.Item("tb1_J404801")
                    sSqlUpd &= ",J404802 =  " & ds.Item("tb1_J404802")
                    sSqlUpd &= ",J404803 =  " & ds.Item("tb1_J404803")
                    sSqlUpd &= ",J404804 =  " & ds.Item("tb1_J404804")
                    sSqlUpd &= ",J404805 =  " & ds.Item("tb1_J404805")
                    sSqlUpd &= ",J404806 =  " & ds.Item("tb1_J404806")
                    sSqlUpd &= ",J404807 =  " & ds.Item("tb1_J404807")

                    ' Restricting the update by PKSEQ confines it to the single row just read.
                    sSqlUpd &= " where PKSEQ = " & ds.Item("tb1_PKSEQ") & ";"

                    ' Each row is sent as its own call, and this method begins no transaction
                    ' itself, so rows already updated before a failure are not undone here.
                    db.ExecuteSql(sSqlUpd)

                Loop
            End If

            ret = True


        Catch ex As Exception
            ' The rethrown exception prefixes the method name to the message and keeps the
            ' original as the inner exception for diagnosis.
            Throw New Exception("J06031更42 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and failure paths.
            If ds IsNot Nothing Then ds.Dispose()
        End Try

        ' This line is reached only when no exception occurred, so it returns the True set after
        ' the loop.
        Return ret

    End Function

#End Region

End Class
