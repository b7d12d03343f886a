' Builds the fields of records with identification code 07, one column per matching summary row,
' in the shared two-dimensional array JISYFDW. DJOY07011F07 first selects the DIV 31 rows of
' JISY08F121 for a year range and a prefecture code, optionally narrowed to one insurer code. It
' keeps only insurers listed in 保険者マスタ whose 報告マスタ J_FPD value is 1 and whose code is not one of
' 901 to 914. For each such row a second query fetches the six section rows, DIV 32 to 37, with
' the same NENDO, TCD and HCD, and copies them into a flat buffer of nine fields per section. The
' method then raises the class counter OUTCNT, grows JISYFDW to hold the new column and writes
' header fields, text fields and sign-prefixed twelve-digit amounts; since OUTCNT is only
' incremented here, each call appends after the columns earlier calls wrote.
Imports System
Imports System.Math
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Data.OleDb.OleDbParameter
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.Page
Imports System.Drawing.Color
Imports Microsoft.Reporting.WebForms
Imports System.Security.Cryptography
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Partial Public Class FPDCLASSjH30

    '/* 　性　格: 　USB100アプリケーションクラス(JISFD)                      */
    '/*              （印刷）                                               */
    '/*              SHUSEI06:修正版対応FD                                  */
    '/*                                                                     */

    '========================================================================
    ' < 機能 >  FDレコード作成（出力予定データ）
    ' < 引数 >  g開始年度     : 開始年度
    ' <      >  g終了年度     : 終了年度
    ' < 戻値 >  True
    '========================================================================
    Public Function DJOY07011F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The outer reader walks the summary rows and stays open for the whole loop, while the
        ' inner reader is replaced once per summary row. Both start as Nothing so the Finally
        ' block can tell which of them were opened.
        Dim readTbl_ds As System.Data.Odbc.OdbcDataReader = Nothing
        Dim readTbl_ds2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' SqlTbl1 is built once before the loop, while SqlTbl2 is rebuilt from an empty string for
        ' each summary row because its key values change from row to row.
        Dim SqlTbl1 As String = ""
        Dim SqlTbl2 As String = ""

        ' Every column gets a tb1_ alias, and the loop below reads the summary fields only through
        ' those aliases with the ! operator, so renaming an alias here means changing each
        ' readTbl_ds! use as well.
        SqlTbl1 = "Select "
        SqlTbl1 += " tb1.NENDO As tb1_NENDO"
        SqlTbl1 += ", tb1.TCD As tb1_TCD"
        SqlTbl1 += ", tb1.HCD As tb1_HCD"
        SqlTbl1 += ", tb1.J0001 As tb1_J0001"
        SqlTbl1 += ", tb1.J0011 As tb1_J0011"
        SqlTbl1 += ", tb1.J0012 As tb1_J0012"
        SqlTbl1 += ", tb1.J0013 As tb1_J0013"
        SqlTbl1 += ", tb1.J0014 As tb1_J0014"
        SqlTbl1 += ", tb1.J0015 As tb1_J0015"
        SqlTbl1 += ", tb1.J0017 As tb1_J0017"
        SqlTbl1 += ", tb1.J0018 As tb1_J0018"
        SqlTbl1 += ", tb1.J0019 As tb1_J0019"
        SqlTbl1 += ", tb1.NENDO  As tb1_NENDO "
        SqlTbl1 += ", tb1.TCD  As tb1_TCD "
        SqlTbl1 += ", tb1.HCD  As tb1_HCD "
        SqlTbl1 += " from JISY08F121 As tb1 "

        ' An empty insurer code selects every qualifying insurer of the prefecture; any other
        ' value adds an HCD equality in the Else branch. Both branches require DIV 31, an HCD and
        ' TCD pair present in 保険者マスタ, a 報告マスタ subquery for the same pair that returns 1, and an
        ' HCD outside the fourteen quoted codes 901 to 914. When the subquery finds no row the
        ' comparison is not true and the row is dropped. The year bounds are quoted with single
        ' quotes doubled, while the prefecture code goes through Val and is written unquoted: "13"
        ' becomes 13, and a value with no leading digits becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlTbl1 += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and" _
                    & "   tb1.DIV=31 and" _
                    & "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" _
                    & "  tb1.HCD and TCD=tb1.TCD) " _
                    & " and" _
                    & "   (select J_FPD from 報告マスタ" _
                    & " where TCD=tb1.TCD" _
                    & "   and   HCD=tb1.HCD)=1 " _
                    & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Here the insurer code also passes through Val and is written unquoted, so "012"
            ' becomes 12 and is compared with HCD as a number, while the exclusion list still
            ' compares HCD with quoted strings.
            SqlTbl1 += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   " _
                    & "and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                      "   and   tb1.DIV=31 and" _
                    & "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" _
                    & "  tb1.HCD and TCD=tb1.TCD) " _
                    & " and" _
                    & "   (select J_FPD from 報告マスタ" _
                    & " where TCD=tb1.TCD" _
                    & "   and   HCD=tb1.HCD)=1 " _
                    & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch block rethrows, so the method only ever ends normally or with an exception.
        ' This value is replaced by True once the Try block completes.
        DJOY07011F07 = False
        Try
            ''READ
            readTbl_ds = dbj.ExecuteSql2(SqlTbl1)
            ' When no summary row matches, nothing is appended to JISYFDW and OUTCNT stays
            ' unchanged, yet the method still returns True.
            If readTbl_ds.HasRows = True Then

                '行を読む()
                While readTbl_ds.Read = True
                    ' NENDO must convert to Date. The value is used only to rebuild the key
                    ' literal for the section query, and a value that cannot be converted throws
                    ' and ends the whole call through the Catch block.
                    Dim dNenndo As Date = CType(readTbl_ds!tb1_NENDO, Date)

                    SqlTbl2 = ""
                    ' Each column comes back under a tN_ alias, so the same field of different
                    ' sections can be told apart within one result row.
                    SqlTbl2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SqlTbl2 += " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    ' All six aliases are tied to t1 on NENDO, TCD and HCD, and t1 is tied to the
                    ' current summary row, so the result combines six rows of one key. The date
                    ' literal uses the pattern yyyy/MM/dd, where the slash is the current
                    ' culture's date separator. TCD and HCD are inserted unquoted as the text of
                    ' the outer reader's values.
                    SqlTbl2 = SqlTbl2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                            & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                            & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                            & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                            & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                            & " AND  t1.NENDO='" & dNenndo.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & readTbl_ds!tb1_TCD & " AND t1.HCD=" & readTbl_ds!tb1_HCD
                    ' Each section is its own row of the same table, told apart by DIV. 01+31
                    ' through 06+31 give 32 to 37, so t1 is DIV 32 and t6 is DIV 37, while the
                    ' summary row read by the outer query is DIV 31. The joins are inner joins, so
                    ' if any one of the six rows is missing, no row comes back and every slot of
                    ' data_read keeps its start value.
                    SqlTbl2 += " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"
                    ''READ
                    If readTbl_ds2 IsNot Nothing Then readTbl_ds2.Dispose()
                    ' The outer reader is still positioned on its current row while this query
                    ' runs, and its fields are read again further down, after the section values
                    ' have been copied.
                    readTbl_ds2 = dbj.ExecuteSql2(SqlTbl2)
                    ' Flat buffer for the six section rows. Section n (t1 to t6) uses slots
                    ' 9*(n-1) to 9*(n-1)+8, in the order J0001, J0011, J0012, J0013, J0014, J0015,
                    ' J0017, J0018, J0019.
                    Dim data_read(54) As String 'レコード
                    ' A slot gets "0" only when its index mod 9 is neither 0 nor 6, and within a
                    ' section offset 0 is J0001 and offset 6 is J0017. For example, k=10 is 1 mod
                    ' 9 and becomes "0" (t2 J0011), k=15 is 6 mod 9 and stays Nothing (t2 J0017),
                    ' and k=18 is 0 mod 9 and stays Nothing (t3 J0001). Slot 0 lies outside the
                    ' loop and also stays Nothing.
                    For k As Integer = 1 To 53
                        If k Mod 9 <> 0 AndAlso k Mod 9 <> 6 Then data_read(k) = "0"
                    Next
                    ' Only the first result row is read. If several rows of one DIV share the key,
                    ' the join returns more rows than one, and only the first of them is used.
                    If readTbl_ds2.HasRows = True Then
                        readTbl_ds2.Read()
                        ' A DBNull column leaves its slot at the start value: "0" for an amount
                        ' read by Decimal.Parse, else Nothing.
                        If IsDBNull(readTbl_ds2!t1_J0001) <> True Then
                            ' Each column value is stored in a String slot, so a number is kept as
                            ' its text in the current culture and converted back to a number
                            ' further down.
                            data_read(0) = readTbl_ds2!t1_J0001
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0011) <> True Then
                            data_read(1) = readTbl_ds2!t1_J0011
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0012) <> True Then
                            data_read(2) = readTbl_ds2!t1_J0012
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0013) <> True Then
                            data_read(3) = readTbl_ds2!t1_J0013
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0014) <> True Then
                            data_read(4) = readTbl_ds2!t1_J0014
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0015) <> True Then
                            data_read(5) = readTbl_ds2!t1_J0015
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0017) <> True Then
                            data_read(6) = readTbl_ds2!t1_J0017
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0018) <> True Then
                            data_read(7) = readTbl_ds2!t1_J0018
                        End If
                        If IsDBNull(readTbl_ds2!t1_J0019) <> True Then
                            data_read(8) = readTbl_ds2!t1_J0019
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0001) <> True Then
                            data_read(9) = readTbl_ds2!t2_J0001
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0011) <> True Then
                            data_read(10) = readTbl_ds2!t2_J0011
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0012) <> True Then
                            data_read(11) = readTbl_ds2!t2_J0012
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0013) <> True Then
                            data_read(12) = readTbl_ds2!t2_J0013
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0014) <> True Then
                            data_read(13) = readTbl_ds2!t2_J0014
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0015) <> True Then
                            data_read(14) = readTbl_ds2!t2_J0015
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0017) <> True Then
                            data_read(15) = readTbl_ds2!t2_J0017
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0018) <> True Then
                            data_read(16) = readTbl_ds2!t2_J0018
                        End If
                        If IsDBNull(readTbl_ds2!t2_J0019) <> True Then
                            data_read(17) = readTbl_ds2!t2_J0019
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0001) <> True Then
                            data_read(18) = readTbl_ds2!t3_J0001
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0011) <> True Then
                            data_read(19) = readTbl_ds2!t3_J0011
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0012) <> True Then
                            data_read(20) = readTbl_ds2!t3_J0012
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0013) <> True Then
                            data_read(21) = readTbl_ds2!t3_J0013
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0014) <> True Then
                            data_read(22) = readTbl_ds2!t3_J0014
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0015) <> True Then
                            data_read(23) = readTbl_ds2!t3_J0015
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0017) <> True Then
                            data_read(24) = readTbl_ds2!t3_J0017
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0018) <> True Then
                            data_read(25) = readTbl_ds2!t3_J0018
                        End If
                        If IsDBNull(readTbl_ds2!t3_J0019) <> True Then
                            data_read(26) = readTbl_ds2!t3_J0019
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0001) <> True Then
                            data_read(27) = readTbl_ds2!t4_J0001
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0011) <> True Then
                            data_read(28) = readTbl_ds2!t4_J0011
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0012) <> True Then
                            data_read(29) = readTbl_ds2!t4_J0012
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0013) <> True Then
                            data_read(30) = readTbl_ds2!t4_J0013
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0014) <> True Then
                            data_read(31) = readTbl_ds2!t4_J0014
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0015) <> True Then
                            data_read(32) = readTbl_ds2!t4_J0015
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0017) <> True Then
                            data_read(33) = readTbl_ds2!t4_J0017
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0018) <> True Then
                            data_read(34) = readTbl_ds2!t4_J0018
                        End If
                        If IsDBNull(readTbl_ds2!t4_J0019) <> True Then
                            data_read(35) = readTbl_ds2!t4_J0019
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0001) <> True Then
                            data_read(36) = readTbl_ds2!t5_J0001
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0011) <> True Then
                            data_read(37) = readTbl_ds2!t5_J0011
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0012) <> True Then
                            data_read(38) = readTbl_ds2!t5_J0012
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0013) <> True Then
                            data_read(39) = readTbl_ds2!t5_J0013
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0014) <> True Then
                            data_read(40) = readTbl_ds2!t5_J0014
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0015) <> True Then
                            data_read(41) = readTbl_ds2!t5_J0015
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0017) <> True Then
                            data_read(42) = readTbl_ds2!t5_J0017
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0018) <> True Then
                            data_read(43) = readTbl_ds2!t5_J0018
                        End If
                        If IsDBNull(readTbl_ds2!t5_J0019) <> True Then
                            data_read(44) = readTbl_ds2!t5_J0019
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0001) <> True Then
                            data_read(45) = readTbl_ds2!t6_J0001
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0011) <> True Then
                            data_read(46) = readTbl_ds2!t6_J0011
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0012) <> True Then
                            data_read(47) = readTbl_ds2!t6_J0012
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0013) <> True Then
                            data_read(48) = readTbl_ds2!t6_J0013
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0014) <> True Then
                            data_read(49) = readTbl_ds2!t6_J0014
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0015) <> True Then
                            data_read(50) = readTbl_ds2!t6_J0015
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0017) <> True Then
                            data_read(51) = readTbl_ds2!t6_J0017
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0018) <> True Then
                            data_read(52) = readTbl_ds2!t6_J0018
                        End If
                        If IsDBNull(readTbl_ds2!t6_J0019) <> True Then
                            data_read(53) = readTbl_ds2!t6_J0019
                        End If
                    End If

                    '単位ごとの場所(多分)
                    Dim J_0001 As String = data_read(0)
                    ' The J_xxxx names hold the t1 (DIV 32) values, and the _4Page1 to _4Page5
                    ' names hold t2 to t6 (DIV 33 to 37). The index steps by 9 between them; for
                    ' example J0011 is read from slots 1, 10, 19, 28, 37 and 46.
                    Dim J_0001_4Page1 As String = data_read(9)
                    Dim J_0001_4Page2 As String = data_read(18)
                    Dim J_0001_4Page3 As String = data_read(27)
                    Dim J_0001_4Page4 As String = data_read(36)
                    Dim J_0001_4Page5 As String = data_read(45)
                    Dim J_0011 As String = data_read(1)
                    Dim J_0011_4Page1 As String = data_read(10)
                    Dim J_0011_4Page2 As String = data_read(19)
                    Dim J_0011_4Page3 As String = data_read(28)
                    Dim J_0011_4Page4 As String = data_read(37)
                    Dim J_0011_4Page5 As String = data_read(46)
                    Dim J_0012 As String = data_read(2)
                    Dim J_0012_4Page1 As String = data_read(11)
                    Dim J_0012_4Page2 As String = data_read(20)
                    Dim J_0012_4Page3 As String = data_read(29)
                    Dim J_0012_4Page4 As String = data_read(38)
                    Dim J_0012_4Page5 As String = data_read(47)
                    Dim J_0013 As String = data_read(3)
                    Dim J_0013_4Page1 As String = data_read(12)
                    Dim J_0013_4Page2 As String = data_read(21)
                    Dim J_0013_4Page3 As String = data_read(30)
                    Dim J_0013_4Page4 As String = data_read(39)
                    Dim J_0013_4Page5 As String = data_read(48)
                    Dim J_0014 As String = data_read(4)
                    Dim J_0014_4Page1 As String = data_read(13)
                    Dim J_0014_4Page2 As String = data_read(22)
                    Dim J_0014_4Page3 As String = data_read(31)
                    Dim J_0014_4Page4 As String = data_read(40)
                    Dim J_0014_4Page5 As String = data_read(49)
                    Dim J_0015 As String = data_read(5)
                    Dim J_0015_4Page1 As String = data_read(14)
                    Dim J_0015_4Page2 As String = data_read(23)
                    Dim J_0015_4Page3 As String = data_read(32)
                    Dim J_0015_4Page4 As String = data_read(41)
                    Dim J_0015_4Page5 As String = data_read(50)
                    ' The J0017 names take slots 6, 15, 24, 33, 42 and 51, which are the offsets
                    ' the start loop leaves at Nothing.
                    Dim J_0017 As String = data_read(6)
                    Dim J_0017_4Page1 As String = data_read(15)
                    Dim J_0017_4Page2 As String = data_read(24)
                    Dim J_0017_4Page3 As String = data_read(33)
                    Dim J_0017_4Page4 As String = data_read(42)
                    Dim J_0017_4Page5 As String = data_read(51)
                    Dim J_0018 As String = data_read(7)
                    Dim J_0018_4Page1 As String = data_read(16)
                    Dim J_0018_4Page2 As String = data_read(25)
                    Dim J_0018_4Page3 As String = data_read(34)
                    Dim J_0018_4Page4 As String = data_read(43)
                    Dim J_0018_4Page5 As String = data_read(52)
                    Dim J_0019 As String = data_read(8)
                    Dim J_0019_4Page1 As String = data_read(17)
                    Dim J_0019_4Page2 As String = data_read(26)
                    Dim J_0019_4Page3 As String = data_read(35)
                    Dim J_0019_4Page4 As String = data_read(44)
                    Dim J_0019_4Page5 As String = data_read(53)

                    ' The new record's column index is OUTCNT after this increment, so if OUTCNT
                    ' starts at 0, column 0 stays empty and the first record lands in column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may change only the last dimension, so the first bound must
                    ' stay 200 on every call. Each record therefore has field slots 0 to 200, and
                    ' earlier columns keep their contents.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO, so a NENDO in 2023 gives "23". The value is parsed
                    ' again from the reader's field instead of reusing dNenndo.
                    JISYFDW(0, OUTCNT) = Date.Parse(readTbl_ds!tb1_NENDO).ToString("yy")
                    ' Val returns a Double, and the custom format pads it to at least two digits:
                    ' 7 becomes "07", while values of 100 or more keep all their digits.
                    JISYFDW(1, OUTCNT) = Val(readTbl_ds!tb1_TCD).ToString("00")
                    ' The insurer code is padded the same way to at least three digits, so 12
                    ' becomes "012".
                    JISYFDW(2, OUTCNT) = Val(readTbl_ds!tb1_HCD).ToString("000")
                    ' Every record built by this method carries the identification code 07.
                    JISYFDW(3, OUTCNT) = "07"                                                               'レコード識別符号(byte2)
                    ' The record date comes from the server clock when the record is built, not
                    ' from the database.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                      'レコード作成年月日(byte3)
                    ' The lookup key is HCD and TCD. The format "0" writes one digit
                    ' for 0 to 9 and more digits for larger values, and Val gives 0 for a value
                    ' with no leading digits.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readTbl_ds!tb1_HCD & " and TCD=" & readTbl_ds!tb1_TCD)).ToString("0")    'レコード作成者区分(byte117)　184 183
                    ' This method writes only slots 0 to 6, 47 to 53 and 77 to 132 of the column
                    ' and leaves the other slots as they are.
                    JISYFDW(6, OUTCNT) = Space(84)                                                          'フィラー(byte5)
                    ' Text fields are padded with trailing spaces to a length of 10 as counted by
                    ' LenB, and a value that already counts 10 or more is kept whole, not cut. For
                    ' example, a value counted as 6 gets 4 spaces. Slot 47 holds the summary row's
                    ' text.
                    JISYFDW(47, OUTCNT) = If(LenB(readTbl_ds!tb1_J0001) < 10, readTbl_ds!tb1_J0001 & Space(10 - LenB(readTbl_ds!tb1_J0001)), readTbl_ds!tb1_J0001)
                    ' Each amount becomes a sign character followed by its absolute value
                    ' formatted to 12 digits. The sign is "0" for zero or positive and "-" for
                    ' negative, so 500 gives "0000000000500" and -1234 gives "-000000001234". The
                    ' custom format rounds any fractional part to a whole number, and a magnitude
                    ' above 12 digits keeps all its digits, which makes the field longer. Slots 77
                    ' to 84 take the summary row's eight amounts in column order.
                    JISYFDW(77, OUTCNT) = If(readTbl_ds!tb1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0011))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0011))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(readTbl_ds!tb1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0012))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0012))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(readTbl_ds!tb1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0013))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0013))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(readTbl_ds!tb1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0014))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0014))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(readTbl_ds!tb1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0015))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0015))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so it carries five implied
                    ' decimal places: 0.12345 becomes 12345 and is written "0000000012345". The
                    ' sign test uses the unscaled value, which has the same sign as the product.
                    JISYFDW(82, OUTCNT) = If(readTbl_ds!tb1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0017 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0017 * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(readTbl_ds!tb1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0018))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0018))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(readTbl_ds!tb1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0019))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(readTbl_ds!tb1_J0019))).ToString("000000000000"))

                    ' Each section follows the same layout. For section n (1 for t1 through 6 for
                    ' t6), the text goes to slot 47+n and the eight amounts go to slots 77+8n to
                    ' 84+8n, so t1 fills 48 and 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(J_0001) < 10, J_0001 & Space(10 - LenB(J_0001)), J_0001)
                    ' Section values travel as strings. For the sign test the string is converted
                    ' to a number, and Decimal.Parse then reads it again under the current
                    ' culture. A DBNull column or a missing section row leaves the start value
                    ' "0", which is written as zero.
                    JISYFDW(85, OUTCNT) = If(J_0011 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0011))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0011))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(J_0012 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0012))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0012))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J_0013 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0013))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0013))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J_0014 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0014))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0014))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J_0015 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0015))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0015))).ToString("000000000000"))
                    ' The same five-place scaling applies to the section's J0017. The string is
                    ' converted to a number for the multiplication, and CStr turns the product
                    ' back into text for Decimal.Parse.
                    JISYFDW(90, OUTCNT) = If(J_0017 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0017 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0017 * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J_0018 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0018))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0018))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J_0019 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0019))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0019))).ToString("000000000000"))

                    ' Section t2, the DIV 33 row, goes to slot 49 and slots 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(J_0001_4Page1) < 10, J_0001_4Page1 & Space(10 - LenB(J_0001_4Page1)), J_0001_4Page1)
                    JISYFDW(93, OUTCNT) = If(J_0011_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page1))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page1))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J_0012_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page1))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page1))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(J_0013_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page1))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page1))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J_0014_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page1))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page1))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J_0015_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page1))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page1))).ToString("000000000000"))
                    ' The t2 J0017 amount is scaled by 100000 in the same way as in the t1 block.
                    JISYFDW(98, OUTCNT) = If(J_0017_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page1 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page1 * 100000))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J_0018_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page1))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page1))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J_0019_4Page1 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page1))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page1))).ToString("000000000000"))

                    ' Section t3, the DIV 34 row, goes to slot 50 and slots 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(J_0001_4Page2) < 10, J_0001_4Page2 & Space(10 - LenB(J_0001_4Page2)), J_0001_4Page2)
                    JISYFDW(101, OUTCNT) = If(J_0011_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page2))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page2))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J_0012_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page2))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page2))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J_0013_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page2))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page2))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(J_0014_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page2))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page2))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J_0015_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page2))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page2))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J_0017_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page2 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page2 * 100000))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J_0018_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page2))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page2))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J_0019_4Page2 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page2))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page2))).ToString("000000000000"))

                    ' Section t4, the DIV 35 row, goes to slot 51 and slots 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(J_0001_4Page3) < 10, J_0001_4Page3 & Space(10 - LenB(J_0001_4Page3)), J_0001_4Page3)
                    JISYFDW(109, OUTCNT) = If(J_0011_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page3))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page3))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J_0012_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page3))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page3))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J_0013_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page3))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page3))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J_0014_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page3))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page3))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(J_0015_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page3))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page3))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J_0017_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page3 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page3 * 100000))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J_0018_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page3))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page3))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J_0019_4Page3 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page3))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page3))).ToString("000000000000"))

                    ' Section t5, the DIV 36 row, goes to slot 52 and slots 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(J_0001_4Page4) < 10, J_0001_4Page4 & Space(10 - LenB(J_0001_4Page4)), J_0001_4Page4)
                    JISYFDW(117, OUTCNT) = If(J_0011_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page4))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page4))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J_0012_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page4))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page4))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J_0013_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page4))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page4))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J_0014_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page4))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page4))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J_0015_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page4))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page4))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(J_0017_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page4 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page4 * 100000))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J_0018_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page4))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page4))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J_0019_4Page4 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page4))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page4))).ToString("000000000000"))

                    ' Section t6, the DIV 37 row, goes to slot 53 and slots 125 to 132, the last
                    ' slot this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(J_0001_4Page5) < 10, J_0001_4Page5 & Space(10 - LenB(J_0001_4Page5)), J_0001_4Page5)
                    JISYFDW(125, OUTCNT) = If(J_0011_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page5))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0011_4Page5))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J_0012_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page5))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0012_4Page5))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J_0013_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page5))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0013_4Page5))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J_0014_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page5))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0014_4Page5))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J_0015_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page5))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0015_4Page5))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J_0017_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page5 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0017_4Page5 * 100000))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(J_0018_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page5))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0018_4Page5))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J_0019_4Page5 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page5))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(J_0019_4Page5))).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Any failure inside the Try block, such as a conversion or parse error, is rethrown
            ' with the method name put in front of the message and the original exception kept as
            ' the inner exception. Columns already added to JISYFDW and the increments of OUTCNT
            ' stay in place.
            Throw New Exception("DJOY07011F07 " & ex.Message, ex)

        Finally
            ' Both readers are disposed whether the loop ends normally or with an exception. The
            ' inner reader disposed here is the one from the last summary row, since each earlier
            ' one was disposed before the variable was reassigned.
            If readTbl_ds2 IsNot Nothing Then readTbl_ds2.Dispose()
            If Not readTbl_ds Is Nothing Then
                readTbl_ds.Dispose()
            End If
        End Try

        ' Reached only when the Try block finishes without an exception, which includes the case
        ' where no summary row matched.
        DJOY07011F07 = True

    End Function
End Class
