' Clears a block of figure columns in JISY07011 for the current year and prefecture, for rows
' whose DIV is 13. The single method works in two phases: a SELECT picks the target rows, then
' each row read gets its own UPDATE keyed on that row's PKSEQ. Which insurers are touched depends
' on the gikbn1 argument together with the class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must hold the wanted year, prefecture and insurer before the call. Updates
' are sent one row at a time while the reader is still open, and failures come back as an
' exception prefixed with the method name, not as a False result.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System

Partial Public Class ClsKousin


    ''' <summary>
    ''' Returns True once every selected row has been updated, and also when no row matches; it
    ''' never returns False, because any failure is rethrown. gikbn1 works as a mode switch inside
    ''' the SQL text: 0 limits the work to the one insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 widens it to every
    ''' insurer of the prefecture whose 保険者マスタ SEL is 1, and any other value matches no row, so
    ''' nothing is updated and True is returned.
    ''' </summary>
    Public Function J060114Z更22(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can reach it; it stays Nothing if the
        ' query call throws before a reader is assigned.
        Dim dr As Odbc.OdbcDataReader = Nothing '更新用
        ' Set to True only after the loop finishes; on the exception path the method throws
        ' instead of returning this value.
        Dim blnRet As Boolean = False
        ' Built by appending one column per line; every column after the first starts with a
        ' comma, so a line can be added or removed without breaking the list.
        Dim sql As String

        ' Each selected column is aliased with a tb1_ prefix, and the update loop reads the key
        ' columns back through those aliases, so an alias renamed here must be renamed in the loop
        ' too.
        sql = "select "
        ' PKSEQ identifies the single row each generated UPDATE targets.
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"                       'PKSEQ               
        sql = sql & ",tb1.NENDO as tb1_NENDO"                       '年度
        sql = sql & ",tb1.TUKI as tb1_TUKI"                       '月
        sql = sql & ",tb1.TCD as tb1_TCD"                       '都道府県番号
        sql = sql & ",tb1.HCD as tb1_HCD"                       '保険者番号
        sql = sql & ",tb1.DIV as tb1_DIV"                       'DIV                 
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"                       'チェック用キー      
        sql = sql & ",tb1.J200101 as tb1_J200101"                       '登録都道府県              
        sql = sql & ",tb1.J200102 as tb1_J200102"                       '登録数                    
        sql = sql & ",tb1.J200103 as tb1_J200103"                       '延回数                    
        sql = sql & ",tb1.J200104 as tb1_J200104"                       '延在所者数                
        sql = sql & ",tb1.J200105 as tb1_J200105"                       '延給付日数                
        sql = sql & ",tb1.J200106 as tb1_J200106"                       '生活保護受給者数          
        sql = sql & ",tb1.J200107 as tb1_J200107"                       '給付額                    
        sql = sql & ",tb1.J200108 as tb1_J200108"                       '事務費                    
        sql = sql & ",tb1.J200109 as tb1_J200109"                       '合計（給付額＋事務費）    
        sql = sql & ",tb1.J200201 as tb1_J200201"                       '登録都道府県              
        sql = sql & ",tb1.J200202 as tb1_J200202"                       '登録数                    
        sql = sql & ",tb1.J200203 as tb1_J200203"                       '延回数                    
        sql = sql & ",tb1.J200204 as tb1_J200204"                       '延在所者数                
        sql = sql & ",tb1.J200205 as tb1_J200205"                       '延給付日数                
        sql = sql & ",tb1.J200206 as tb1_J200206"                       '生活保護受給者数          
        sql = sql & ",tb1.J200207 as tb1_J200207"                       '給付額                    
        sql = sql & ",tb1.J200208 as tb1_J200208"                       '事務費                    
        sql = sql & ",tb1.J200209 as tb1_J200209"                       '合計（給付額＋事務費）    
        sql = sql & ",tb1.J200301 as tb1_J200301"                       '登録都道府県              
        sql = sql & ",tb1.J200302 as tb1_J200302"                       '登録数                    
        sql = sql & ",tb1.J200303 as tb1_J200303"                       '延回数                    
        sql = sql & ",tb1.J200304 as tb1_J200304"                       '延在所者数                
        sql = sql & ",tb1.J200305 as tb1_J200305"                       '延給付日数                
        sql = sql & ",tb1.J200306 as tb1_J200306"                       '生活保護受給者数          
        sql = sql & ",tb1.J200307 as tb1_J200307"                       '給付額                    
        sql = sql & ",tb1.J200308 as tb1_J200308"                       '事務費                    
        sql = sql & ",tb1.J200309 as tb1_J200309"                       '合計（給付額＋事務費）    
        sql = sql & ",tb1.J200401 as tb1_J200401"                       '登録都道府県              
        sql = sql & ",tb1.J200402 as tb1_J200402"                       '登録数                    
        sql = sql & ",tb1.J200403 as tb1_J200403"                       '延回数                    
        sql = sql & ",tb1.J200404 as tb1_J200404"                       '延在所者数                
        sql = sql & ",tb1.J200405 as tb1_J200405"                       '延給付日数                
        sql = sql & ",tb1.J200406 as tb1_J200406"                       '生活保護受給者数          
        sql = sql & ",tb1.J200407 as tb1_J200407"                       '給付額                    
        sql = sql & ",tb1.J200408 as tb1_J200408"                       '事務費                    
        sql = sql & ",tb1.J200409 as tb1_J200409"                       '合計（給付額＋事務費）    
        ' From here on, each block of nine columns has the same layout, with the two 前期者 counts in
        ' positions 08 and 09; the four blocks above start instead with 登録都道府県 and 登録数.
        sql = sql & ",tb1.J204001 as tb1_J204001"                       '延回数                  
        sql = sql & ",tb1.J204002 as tb1_J204002"                       '延在所者数              
        sql = sql & ",tb1.J204003 as tb1_J204003"                       '延給付日数              
        sql = sql & ",tb1.J204004 as tb1_J204004"                       '生活保護受給者数        
        sql = sql & ",tb1.J204005 as tb1_J204005"                       '給付額                  
        sql = sql & ",tb1.J204006 as tb1_J204006"                       '事務費                  
        sql = sql & ",tb1.J204007 as tb1_J204007"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J204008 as tb1_J204008"                       '前期者延人員
        sql = sql & ",tb1.J204009 as tb1_J204009"                       '前期者延日数
        sql = sql & ",tb1.J204101 as tb1_J204101"                       '延回数                  
        sql = sql & ",tb1.J204102 as tb1_J204102"                       '延在所者数              
        sql = sql & ",tb1.J204103 as tb1_J204103"                       '延給付日数              
        sql = sql & ",tb1.J204104 as tb1_J204104"                       '生活保護受給者数        
        sql = sql & ",tb1.J204105 as tb1_J204105"                       '給付額                  
        sql = sql & ",tb1.J204106 as tb1_J204106"                       '事務費                  
        sql = sql & ",tb1.J204107 as tb1_J204107"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J204108 as tb1_J204108"                       '前期者延人員
        sql = sql & ",tb1.J204109 as tb1_J204109"                       '前期者延日数
        sql = sql & ",tb1.J204401 as tb1_J204401"                       '延回数                  
        sql = sql & ",tb1.J204402 as tb1_J204402"                       '延在所者数              
        sql = sql & ",tb1.J204403 as tb1_J204403"                       '延給付日数              
        sql = sql & ",tb1.J204404 as tb1_J204404"                       '生活保護受給者数        
        sql = sql & ",tb1.J204405 as tb1_J204405"                       '給付額                  
        sql = sql & ",tb1.J204406 as tb1_J204406"                       '事務費                  
        sql = sql & ",tb1.J204407 as tb1_J204407"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J204408 as tb1_J204408"                       '前期者延人員
        sql = sql & ",tb1.J204409 as tb1_J204409"                       '前期者延日数
        sql = sql & ",tb1.J204501 as tb1_J204501"                       '延回数                  
        sql = sql & ",tb1.J204502 as tb1_J204502"                       '延在所者数              
        sql = sql & ",tb1.J204503 as tb1_J204503"                       '延給付日数              
        sql = sql & ",tb1.J204504 as tb1_J204504"                       '生活保護受給者数        
        sql = sql & ",tb1.J204505 as tb1_J204505"                       '給付額                  
        sql = sql & ",tb1.J204506 as tb1_J204506"                       '事務費                  
        sql = sql & ",tb1.J204507 as tb1_J204507"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J204508 as tb1_J204508"                       '前期者延人員
        sql = sql & ",tb1.J204509 as tb1_J204509"                       '前期者延日数
        sql = sql & ",tb1.J234101 as tb1_J234101"                       '延回数                  
        sql = sql & ",tb1.J234102 as tb1_J234102"                       '延在所者数              
        sql = sql & ",tb1.J234103 as tb1_J234103"                       '延給付日数              
        sql = sql & ",tb1.J234104 as tb1_J234104"                       '生活保護受給者数        
        sql = sql & ",tb1.J234105 as tb1_J234105"                       '給付額                  
        sql = sql & ",tb1.J234106 as tb1_J234106"                       '事務費                  
        sql = sql & ",tb1.J234107 as tb1_J234107"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J234108 as tb1_J234108"                       '前期者延人員
        sql = sql & ",tb1.J234109 as tb1_J234109"                       '前期者延日数
        sql = sql & ",tb1.J234501 as tb1_J234501"                       '延回数                  
        sql = sql & ",tb1.J234502 as tb1_J234502"                       '延在所者数              
        sql = sql & ",tb1.J234503 as tb1_J234503"                       '延給付日数              
        sql = sql & ",tb1.J234504 as tb1_J234504"                       '生活保護受給者数        
        sql = sql & ",tb1.J234505 as tb1_J234505"                       '給付額                  
        sql = sql & ",tb1.J234506 as tb1_J234506"                       '事務費                  
        sql = sql & ",tb1.J234507 as tb1_J234507"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J234508 as tb1_J234508"                       '前期者延人員
        sql = sql & ",tb1.J234509 as tb1_J234509"                       '前期者延日数
        sql = sql & ",tb1.J264101 as tb1_J264101"                       '延回数                  
        sql = sql & ",tb1.J264102 as tb1_J264102"                       '延在所者数              
        sql = sql & ",tb1.J264103 as tb1_J264103"                       '延給付日数              
        sql = sql & ",tb1.J264104 as tb1_J264104"                       '生活保護受給者数        
        sql = sql & ",tb1.J264105 as tb1_J264105"                       '給付額                  
        sql = sql & ",tb1.J264106 as tb1_J264106"                       '事務費                  
        sql = sql & ",tb1.J264107 as tb1_J264107"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J264108 as tb1_J264108"                       '前期者延人員
        sql = sql & ",tb1.J264109 as tb1_J264109"                       '前期者延日数
        sql = sql & ",tb1.J264501 as tb1_J264501"                       '延回数                  
        sql = sql & ",tb1.J264502 as tb1_J264502"                       '延在所者数              
        sql = sql & ",tb1.J264503 as tb1_J264503"                       '延給付日数              
        sql = sql & ",tb1.J264504 as tb1_J264504"                       '生活保護受給者数        
        sql = sql & ",tb1.J264505 as tb1_J264505"                       '給付額                  
        sql = sql & ",tb1.J264506 as tb1_J264506"                       '事務費                  
        sql = sql & ",tb1.J264507 as tb1_J264507"                       '合計（給付額＋事務費）  
        sql = sql & ",tb1.J264508 as tb1_J264508"                       '前期者延人員
        sql = sql & ",tb1.J264509 as tb1_J264509"                       '前期者延日数

        ' JISY07011 is both the table read here and the table updated below; rows are matched back
        ' only by PKSEQ.
        sql = sql & " from JISY07011 as tb1"

        ' NENDO is compared as quoted text, while TCD and the first HCD test are spliced in bare
        ' through ToString. The OR branches compare gikbn1 with a constant inside SQL: for gikbn1
        ' = 0 the text reads "0 = 0" in the first branch and "0= 1" in the second, so only rows
        ' with HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass; for gikbn1 = 1 the first branch is false and the
        ' 保険者マスタ subquery decides per row. DIV = 13 applies to both branches.
        sql = sql & "  where " &
                    "tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " &
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                    & "  and   " & gikbn1.ToString _
                    & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
                    & "  and   " & gikbn1.ToString _
                    & "= 1))" _
                    & "  and  tb1.DIV = 13 "

        ' The query, every read and every update share one Try, so the reader is disposed on the
        ' success path and the failure path alike.
        Try

            ' Runs the selection; the returned reader supplies the rows the loop below rewrites,
            ' read forward only.
            dr = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped and the method still reports success.
            If dr.HasRows Then

                ' Reassigned from scratch for each row, so no SET text carries over from the
                ' previous record.
                Dim UPsql As String

                ' Updates are sent one per row and are not batched, so an exception on a later row
                ' stops the loop after the earlier rows' updates have already been sent.
                While (dr.Read())

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read
                    ' from the same row, so in effect only the J2xxxx figure columns change.
                    UPsql = "UPDATE JISY07011 SET "

                    ' NENDO and CHKKEY are wrapped in quotes as text, while TCD, HCD and DIV are
                    ' concatenated bare, matching how the select's filter treats NENDO, TCD and
                    ' DIV.
                    UPsql = UPsql & " NENDO =  " & "'" & dr("tb1_NENDO") & "'"

                    UPsql = UPsql & ",TCD =  " & dr("tb1_TCD")
                    UPsql = UPsql & ",HCD =  " & dr("tb1_HCD")
                    UPsql = UPsql & ",DIV =  " & dr("tb1_DIV")
                    UPsql = UPsql & ",CHKKEY =  " & "'" & dr("tb1_CHKKEY") & "'"
                    ' The first 45 figure columns, J200101 through J204009, are set to the quoted
                    ' literal '' rather than to a number.
                    UPsql = UPsql & ",J200101 =  " & "''"
                    UPsql = UPsql & ",J200102 =  " & "''"
                    UPsql = UPsql & ",J200103 =  " & "''"
                    UPsql = UPsql & ",J200104 =  " & "''"
                    UPsql = UPsql & ",J200105 =  " & "''"
                    UPsql = UPsql & ",J200106 =  " & "''"
                    UPsql = UPsql & ",J200107 =  " & "''"
                    UPsql = UPsql & ",J200108 =  " & "''"
                    UPsql = UPsql & ",J200109 =  " & "''"
                    UPsql = UPsql & ",J200201 =  " & "''"
                    UPsql = UPsql & ",J200202 =  " & "''"
                    UPsql = UPsql & ",J200203 =  " & "''"
                    UPsql = UPsql & ",J200204 =  " & "''"
                    UPsql = UPsql & ",J200205 =  " & "''"
                    UPsql = UPsql & ",J200206 =  " & "''"
                    UPsql = UPsql & ",J200207 =  " & "''"
                    UPsql = UPsql & ",J200208 =  " & "''"
                    UPsql = UPsql & ",J200209 =  " & "''"
                    UPsql = UPsql & ",J200301 =  " & "''"
                    UPsql = UPsql & ",J200302 =  " & "''"
                    UPsql = UPsql & ",J200303 =  " & "''"
                    UPsql = UPsql & ",J200304 =  " & "''"
                    UPsql = UPsql & ",J200305 =  " & "''"
                    UPsql = UPsql & ",J200306 =  " & "''"
                    UPsql = UPsql & ",J200307 =  " & "''"
                    UPsql = UPsql & ",J200308 =  " & "''"
                    UPsql = UPsql & ",J200309 =  " & "''"
                    UPsql = UPsql & ",J200401 =  " & "''"
                    UPsql = UPsql & ",J200402 =  " & "''"
                    UPsql = UPsql & ",J200403 =  " & "''"
                    UPsql = UPsql & ",J200404 =  " & "''"
                    UPsql = UPsql & ",J200405 =  " & "''"
                    UPsql = UPsql & ",J200406 =  " & "''"
                    UPsql = UPsql & ",J200407 =  " & "''"
                    UPsql = UPsql & ",J200408 =  " & "''"
                    UPsql = UPsql & ",J200409 =  " & "''"
                    UPsql = UPsql & ",J204001 =  " & "''"
                    UPsql = UPsql & ",J204002 =  " & "''"
                    UPsql = UPsql & ",J204003 =  " & "''"
                    UPsql = UPsql & ",J204004 =  " & "''"
                    UPsql = UPsql & ",J204005 =  " & "''"
                    UPsql = UPsql & ",J204006 =  " & "''"
                    UPsql = UPsql & ",J204007 =  " & "''"
                    UPsql = UPsql & ",J204008 =  " & "''"
                    UPsql = UPsql & ",J204009 =  " & "''"
                    ' From J204101 to the end, all 63 remaining figure columns are set to numeric
                    ' 0. For example, J204009 above receives '' while J204101 here receives 0.
                    UPsql = UPsql & ",J204101 =  " & 0
                    UPsql = UPsql & ",J204102 =  " & 0
                    UPsql = UPsql & ",J204103 =  " & 0
                    UPsql = UPsql & ",J204104 =  " & 0
                    UPsql = UPsql & ",J204105 =  " & 0
                    UPsql = UPsql & ",J204106 =  " & 0
                    UPsql = UPsql & ",J204107 =  " & 0
                    UPsql = UPsql & ",J204108 =  " & 0
                    UPsql = UPsql & ",J204109 =  " & 0
                    UPsql = UPsql & ",J204401 =  " & 0
                    UPsql = UPsql & ",J204402 =  " & 0
                    UPsql = UPsql & ",J204403 =  " & 0
                    UPsql = UPsql & ",J204404 =  " & 0
                    UPsql = UPsql & ",J204405 =  " & 0
                    UPsql = UPsql & ",J204406 =  " & 0
                    UPsql = UPsql & ",J204407 =  " & 0
                    UPsql = UPsql & ",J204408 =  " & 0
                    UPsql = UPsql & ",J204409 =  " & 0
                    UPsql = UPsql & ",J204501 =  " & 0
                    UPsql = UPsql & ",J204502 =  " & 0
                    UPsql = UPsql & ",J204503 =  " & 0
                    UPsql = UPsql & ",J204504 =  " & 0
                    UPsql = UPsql & ",J204505 =  " & 0
                    UPsql = UPsql & ",J204506 =  " & 0
                    UPsql = UPsql & ",J204507 =  " & 0
                    UPsql = UPsql & ",J204508 =  " & 0
                    UPsql = UPsql & ",J204509 =  " & 0
                    UPsql = UPsql & ",J234101 =  " & 0
                    UPsql = UPsql & ",J234102 =  " & 0
                    UPsql = UPsql & ",J234103 =  " & 0
                    UPsql = UPsql & ",J234104 =  " & 0
                    UPsql = UPsql & ",J234105 =  " & 0
                    UPsql = UPsql & ",J234106 =  " & 0
                    UPsql = UPsql & ",J234107 =  " & 0
                    UPsql = UPsql & ",J234108 =  " & 0
                    UPsql = UPsql & ",J234109 =  " & 0
                    UPsql = UPsql & ",J234501 =  " & 0
                    UPsql = UPsql & ",J234502 =  " & 0
                    UPsql = UPsql & ",J234503 =  " & 0
                    UPsql = UPsql & ",J234504 =  " & 0
                    UPsql = UPsql & ",J234505 =  " & 0
                    UPsql = UPsql & ",J234506 =  " & 0
                    UPsql = UPsql & ",J234507 =  " & 0
                    UPsql = UPsql & ",J234508 =  " & 0
                    UPsql = UPsql & ",J234509 =  " & 0
                    UPsql = UPsql & ",J264101 =  " & 0
                    UPsql = UPsql & ",J264102 =  " & 0
                    UPsql = UPsql & ",J264103 =  " & 0
                    UPsql = UPsql & ",J264104 =  " & 0
                    UPsql = UPsql & ",J264105 =  " & 0
                    UPsql = UPsql & ",J264106 =  " & 0
                    UPsql = UPsql & ",J264107 =  " & 0
                    UPsql = UPsql & ",J264108 =  " & 0
                    UPsql = UPsql & ",J264109 =  " & 0
                    UPsql = UPsql & ",J264501 =  " & 0
                    UPsql = UPsql & ",J264502 =  " & 0
                    UPsql = UPsql & ",J264503 =  " & 0
                    UPsql = UPsql & ",J264504 =  " & 0
                    UPsql = UPsql & ",J264505 =  " & 0
                    UPsql = UPsql & ",J264506 =  " & 0
                    UPsql = UPsql & ",J264507 =  " & 0
                    UPsql = UPsql & ",J264508 =  " & 0
                    UPsql = UPsql & ",J264509 =  " & 0

                    ' PKSEQ from the current record ties the update to exactly the row that was
                    ' read. It is concatenated without quotes, so it is used as a number, and the
                    ' semicolon closes the single statement.
                    UPsql = UPsql & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    '更新処理
                    db.ExecuteSql(UPsql)

                End While

            End If
            'OK Return
            blnRet = True

        Catch ex As Exception
            ' Wraps the error with the method name and keeps the original as the inner exception,
            ' so callers can tell which routine failed; blnRet is not returned on this path.
            Throw New Exception("J060114Z更22 " & ex.Message, ex)
        Finally
            ' dr is still Nothing when the ExecuteSql2 call itself threw, and disposal is then
            ' skipped.
            If dr IsNot Nothing Then
                ' Releases the reader on both the normal and the exception path, after every
                ' update for its rows has been sent.
                dr.Dispose()
            End If
        End Try

        ' Reached only after the Try block completes, so the value returned here is True.
        Return blnRet

    End Function

End Class
