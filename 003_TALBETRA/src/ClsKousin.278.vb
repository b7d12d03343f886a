' Recalculates derived total columns on rows of JISY07011 and writes them back one row at a time.
' The single function selects the DIV 5 rows for the NENDO and TCD held in gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited either to the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or to HCDs whose 保険者マスタ SEL is 1. For
' each row it takes two expression results from JISY08K7 for each of KBN 7221, 7222 and 7223, and
' adds up nine-column groups read from the row itself. It combines these into one UPDATE keyed on
' the row's PKSEQ. It relies on the shared members gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, db and
' Refer2, which must be ready before the call.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.Odbc

Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Net.Mail


Partial Public Class ClsKousin

    '******************************************************************************
    '　機能：更新クラスより　
    '　引数：gikbn1 - 0:指定保険者, 1:選択保険者
    '
    '　戻値：True-OK, False-NG
    '
    '　機能：ＣＳＶファイル作成時の料率更新処理
    '
    '　備考：Ｃ）Ｊ６００７３２ =ClsCsvSakusei.J収録キー制御情報
    '******************************************************************************
    Public Function J060121更51(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it. The Nothing check there
        ' covers a failure inside ExecuteSql2, before the reader is assigned.
        Dim dr As OdbcDataReader = Nothing

        ' This is only the starting value. Every error inside the Try is rethrown, so a normal
        ' return always carries True, and callers see failure as an exception rather than as
        ' False.
        J060121更51 = False

        ' strSQL holds the single SELECT, which runs once. sqlST is rebuilt from scratch for every
        ' fetched row, so nothing from the previous row's UPDATE carries over.
        Dim strSQL As String
        Dim sqlST As String
        strSQL = ""
        ' Each column gets a tb1_ alias, and the loop reads values back only by these alias names.
        ' Renaming an alias here means changing the matching dr.Item key below.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J2021 as tb1_J2021"
        strSQL = strSQL & ",tb1.J2031 as tb1_J2031"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200208 as tb1_J200208"
        strSQL = strSQL & ",tb1.J200209 as tb1_J200209"
        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200308 as tb1_J200308"
        strSQL = strSQL & ",tb1.J200309 as tb1_J200309"
        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J200408 as tb1_J200408"
        strSQL = strSQL & ",tb1.J200409 as tb1_J200409"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2211 as tb1_J2211"
        strSQL = strSQL & ",tb1.J2215 as tb1_J2215"
        strSQL = strSQL & ",tb1.J2321 as tb1_J2321"
        strSQL = strSQL & ",tb1.J2331 as tb1_J2331"
        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234108 as tb1_J234108"
        strSQL = strSQL & ",tb1.J234109 as tb1_J234109"
        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J234508 as tb1_J234508"
        strSQL = strSQL & ",tb1.J234509 as tb1_J234509"
        strSQL = strSQL & ",tb1.J2501 as tb1_J2501"
        strSQL = strSQL & ",tb1.J2505 as tb1_J2505"
        strSQL = strSQL & ",tb1.J2511 as tb1_J2511"
        strSQL = strSQL & ",tb1.J2515 as tb1_J2515"
        strSQL = strSQL & ",tb1.J2621 as tb1_J2621"
        strSQL = strSQL & ",tb1.J2631 as tb1_J2631"
        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264108 as tb1_J264108"
        strSQL = strSQL & ",tb1.J264109 as tb1_J264109"
        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & ",tb1.J264508 as tb1_J264508"
        strSQL = strSQL & ",tb1.J264509 as tb1_J264509"
        strSQL = strSQL & ",tb1.J2801 as tb1_J2801"
        strSQL = strSQL & ",tb1.J2805 as tb1_J2805"
        strSQL = strSQL & ",tb1.J2811 as tb1_J2811"
        strSQL = strSQL & ",tb1.J2815 as tb1_J2815"
        strSQL = strSQL & " from JISY07011 as tb1"


        ' gikbn1 is spliced into the SQL as a literal, so the database chooses the branch. With 0
        ' the filter reduces to (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 0 = 0) or (SEL = 1 and 0 = 1), which means
        ' that one HCD. With 1 it keeps only rows whose 保険者マスタ SEL for the same TCD and HCD is 1;
        ' a missing master row gives NULL, which does not equal 1, so that row is skipped. Any
        ' other gikbn1 matches neither branch: nothing is updated and True is still returned. HCD
        ' must also lie between 300 and 887, and DIV must equal 5.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( " & _
                "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
                " = 1 " & _
                " and  " & _
                " " & gikbn1.ToString & "= 1))" & _
                "  and  tb1.HCD between 300 and 887 " & _
                " and  tb1.DIV = 05 "




        Try
            ' The reader stays open for the whole loop while each row's UPDATE goes out through
            ' db.ExecuteSql. The set of rows to change is therefore fixed by this one query.
            dr = db.ExecuteSql2(strSQL)
            ' When no row matches, nothing is written and the function still returns True.
            If dr.HasRows = True Then
                Do While dr.Read

                    Dim tb1_NENDO As Date = dr.Item("tb1_NENDO")

                    ' Refer2 receives the JISY08K7 table, a column expression and a WHERE clause
                    ' on this row's NENDO, TCD and HCD with KBN '7221'. Its result goes straight
                    ' into J2021, and the next call's result goes into J2031; both are also added
                    ' into J2211 and J2215. NENDO is quoted using the reader value's default
                    ' string form, while TCD and HCD are inserted unquoted.
                    Dim gJ0011_0015_0071_0075_0171_0175 = _
                    Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr.Item("tb1_NENDO") & "' And TCD = " & dr.Item("tb1_TCD") & " And HCD = " & dr.Item("tb1_HCD") & " And KBN = '7221'", "")

                    Dim gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165 = _
                    Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr.Item("tb1_NENDO") & "' And TCD = " & dr.Item("tb1_TCD") & " And HCD = " & dr.Item("tb1_HCD") & " And KBN = '7221'", "")

                    ' Each of the nine columns J204101 to J204109 is converted to Decimal. A NULL
                    ' column cannot convert and throws, which stops processing of all later rows
                    ' and surfaces through the Catch with the function name attached.
                    Dim t7221J204101 As Decimal = dr.Item("tb1_J204101")
                    Dim t7221J204102 As Decimal = dr.Item("tb1_J204102")
                    Dim t7221J204103 As Decimal = dr.Item("tb1_J204103")
                    Dim t7221J204104 As Decimal = dr.Item("tb1_J204104")
                    Dim t7221J204105 As Decimal = dr.Item("tb1_J204105")
                    Dim t7221J204106 As Decimal = dr.Item("tb1_J204106")
                    Dim t7221J204107 As Decimal = dr.Item("tb1_J204107")
                    Dim t7221J204108 As Decimal = dr.Item("tb1_J204108")
                    Dim t7221J204109 As Decimal = dr.Item("tb1_J204109")

                    'KBN="7221" 　本人
                    Dim t7221J204501 As Decimal = dr.Item("tb1_J204501")
                    Dim t7221J204502 As Decimal = dr.Item("tb1_J204502")
                    Dim t7221J204503 As Decimal = dr.Item("tb1_J204503")
                    Dim t7221J204504 As Decimal = dr.Item("tb1_J204504")
                    Dim t7221J204505 As Decimal = dr.Item("tb1_J204505")
                    Dim t7221J204506 As Decimal = dr.Item("tb1_J204506")
                    Dim t7221J204507 As Decimal = dr.Item("tb1_J204507")
                    Dim t7221J204508 As Decimal = dr.Item("tb1_J204508")
                    Dim t7221J204509 As Decimal = dr.Item("tb1_J204509")

                    'KBN="7221" 　本人
                    Dim t7221J204101_09 As Decimal = _
                    t7221J204101 + t7221J204102 + t7221J204103 + t7221J204104 + t7221J204105 + t7221J204106 + t7221J204107 + t7221J204108 + t7221J204109

                    ' The two nine-column sums feed J2201 and J2205 directly. For example, J204101
                    ' = 10, J204102 = 20 and the other seven 0 give t7221J204101_09 = 30.
                    Dim t7221J204501_09 As Decimal = _
                    t7221J204501 + t7221J204502 + t7221J204503 + t7221J204504 + t7221J204505 + t7221J204506 + t7221J204507 + t7221J204508 + t7221J204509

                    ' Same pair of JISY08K7 expressions as above, now limited to KBN '7222'. Their
                    ' results fill J2321 and J2331 and are added into J2511 and J2515.
                    Dim gJ0011_0015_0071_0075_0171_0175_7222 = _
                    Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr.Item("tb1_NENDO") & "' And TCD = " & dr.Item("tb1_TCD") & " And HCD = " & dr.Item("tb1_HCD") & " And KBN = '7222'", "")

                    Dim gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7222 = _
                    Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr.Item("tb1_NENDO") & "' And TCD = " & dr.Item("tb1_TCD") & " And HCD = " & dr.Item("tb1_HCD") & " And KBN = '7222'", "")

                    Dim t7222J234101 As Decimal = dr.Item("tb1_J234101")
                    Dim t7222J234102 As Decimal = dr.Item("tb1_J234102")
                    Dim t7222J234103 As Decimal = dr.Item("tb1_J234103")
                    Dim t7222J234104 As Decimal = dr.Item("tb1_J234104")
                    Dim t7222J234105 As Decimal = dr.Item("tb1_J234105")
                    Dim t7222J234106 As Decimal = dr.Item("tb1_J234106")
                    Dim t7222J234107 As Decimal = dr.Item("tb1_J234107")
                    Dim t7222J234108 As Decimal = dr.Item("tb1_J234108")
                    Dim t7222J234109 As Decimal = dr.Item("tb1_J234109")

                    'KBN="7222" 　本人
                    Dim t7222J234501 As Decimal = dr.Item("tb1_J234501")
                    Dim t7222J234502 As Decimal = dr.Item("tb1_J234502")
                    Dim t7222J234503 As Decimal = dr.Item("tb1_J234503")
                    Dim t7222J234504 As Decimal = dr.Item("tb1_J234504")
                    Dim t7222J234505 As Decimal = dr.Item("tb1_J234505")
                    Dim t7222J234506 As Decimal = dr.Item("tb1_J234506")
                    Dim t7222J234507 As Decimal = dr.Item("tb1_J234507")
                    Dim t7222J234508 As Decimal = dr.Item("tb1_J234508")
                    Dim t7222J234509 As Decimal = dr.Item("tb1_J234509")

                    ' Sums of J234101 to J234109 and of J234501 to J234509 for the 7222 group,
                    ' written to J2501 and J2505.
                    Dim t7222J234101_09 As Decimal = _
                    t7222J234101 + t7222J234102 + t7222J234103 + t7222J234104 + t7222J234105 + t7222J234106 + t7222J234107 + t7222J234108 + t7222J234109

                    Dim t7222J234501_09 As Decimal = _
                    t7222J234501 + t7222J234502 + t7222J234503 + t7222J234504 + t7222J234505 + t7222J234506 + t7222J234507 + t7222J234508 + t7222J234509

                    '７０歳未満
                    Dim gJ0011_0015_0071_0075_0171_0175_7223 = _
               Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr.Item("tb1_NENDO") & "' And TCD = " & dr.Item("tb1_TCD") & " And HCD = " & dr.Item("tb1_HCD") & " And KBN = '7223'", "")

                    ' Second KBN '7223' expression. Together with the one just above, it fills
                    ' J2621 and J2631 and is added into J2811 and J2815.
                    Dim gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7223 = _
                    Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr.Item("tb1_NENDO") & "' And TCD = " & dr.Item("tb1_TCD") & " And HCD = " & dr.Item("tb1_HCD") & " And KBN = '7223'", "")

                    ' Third column block, J2641xx and J2645xx, handled exactly like the 7221 and
                    ' 7222 blocks.
                    Dim t7223J264101 As Decimal = dr.Item("tb1_J264101")
                    Dim t7223J264102 As Decimal = dr.Item("tb1_J264102")
                    Dim t7223J264103 As Decimal = dr.Item("tb1_J264103")
                    Dim t7223J264104 As Decimal = dr.Item("tb1_J264104")
                    Dim t7223J264105 As Decimal = dr.Item("tb1_J264105")
                    Dim t7223J264106 As Decimal = dr.Item("tb1_J264106")
                    Dim t7223J264107 As Decimal = dr.Item("tb1_J264107")
                    Dim t7223J264108 As Decimal = dr.Item("tb1_J264108")
                    Dim t7223J264109 As Decimal = dr.Item("tb1_J264109")

                    'KBN="7223" 　本人
                    Dim t7223J264501 As Decimal = dr.Item("tb1_J264501")
                    Dim t7223J264502 As Decimal = dr.Item("tb1_J264502")
                    Dim t7223J264503 As Decimal = dr.Item("tb1_J264503")
                    Dim t7223J264504 As Decimal = dr.Item("tb1_J264504")
                    Dim t7223J264505 As Decimal = dr.Item("tb1_J264505")
                    Dim t7223J264506 As Decimal = dr.Item("tb1_J264506")
                    Dim t7223J264507 As Decimal = dr.Item("tb1_J264507")
                    Dim t7223J264508 As Decimal = dr.Item("tb1_J264508")
                    Dim t7223J264509 As Decimal = dr.Item("tb1_J264509")

                    Dim t7223J264101_09 As Decimal = _
                    t7223J264101 + t7223J264102 + t7223J264103 + t7223J264104 + t7223J264105 + t7223J264106 + t7223J264107 + t7223J264108 + t7223J264109

                    Dim t7223J264501_09 As Decimal = _
                    t7223J264501 + t7223J264502 + t7223J264503 + t7223J264504 + t7223J264505 + t7223J264506 + t7223J264507 + t7223J264508 + t7223J264509

                    ' The SET list writes NENDO, TCD, HCD, DIV and CHKKEY back with the values
                    ' just read from this row. Only the J2xxx totals take newly computed values.
                    sqlST = "UPDATE JISY07011 SET "

                    sqlST += " NENDO =  '" & dr.Item("tb1_NENDO") & "'"
                    sqlST += ",TCD =  " & dr.Item("tb1_TCD")
                    sqlST += ",HCD =  " & dr.Item("tb1_HCD")
                    sqlST += ",DIV =  " & dr.Item("tb1_DIV")
                    sqlST += ",CHKKEY =  '" & dr.Item("tb1_CHKKEY") & "'"

                    ' Values enter the SQL text through their default string form, so Decimal
                    ' totals are formatted by the current culture's number rules.
                    sqlST = sqlST & ",J2021 =  " & gJ0011_0015_0071_0075_0171_0175
                    sqlST = sqlST & ",J2031 =  " & gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165

                    sqlST = sqlST & ",J2201 =  " & t7221J204101_09
                    sqlST = sqlST & ",J2205 =  " & t7221J204501_09

                    ' In VB, + binds tighter than &, so the three values are added first and only
                    ' their total is appended. For example, numeric Refer2 results of 100 and 50
                    ' with t7221J204101_09 = 30 produce "J2211 = 180".
                    sqlST = sqlST & ",J2211 =  " & gJ0011_0015_0071_0075_0171_0175 + gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165 + t7221J204101_09

                    ' J2215 uses the same two JISY08K7 results as J2211 but adds the J2045xx sum
                    ' in place of the J2041xx sum.
                    sqlST = sqlST & ",J2215 =  " & gJ0011_0015_0071_0075_0171_0175 + gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165 + t7221J204501_09

                    'H20.4 改正
                    'KBN="7222" 　本人
                    sqlST = sqlST & ",J2321 =  " & gJ0011_0015_0071_0075_0171_0175_7222
                    ' The 7222 columns mirror the 7221 ones above. J2321 and J2331 take the
                    ' JISY08K7 results, J2501 and J2505 take the row sums, and J2511 and J2515
                    ' take the three-part totals.
                    sqlST = sqlST & ",J2331 =  " & gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7222

                    sqlST = sqlST & ",J2501 =  " & t7222J234101_09
                    sqlST = sqlST & ",J2505 =  " & t7222J234501_09

                    ' J2511 is both 7222 expression results plus the J2341xx sum; J2515 uses the
                    ' J2345xx sum instead.
                    sqlST = sqlST & ",J2511 =  " & gJ0011_0015_0071_0075_0171_0175_7222 + gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7222 + t7222J234101_09
                    sqlST = sqlST & ",J2515 =  " & gJ0011_0015_0071_0075_0171_0175_7222 + gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7222 + t7222J234501_09

                    'H20.4 改正

                    sqlST = sqlST & ",J2621 =  " & gJ0011_0015_0071_0075_0171_0175_7223
                    ' The 7223 columns follow the same layout: J2621/J2631, J2801/J2805 and
                    ' J2811/J2815 match the 7221 and 7222 columns above.
                    sqlST = sqlST & ",J2631 =  " & gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7223

                    sqlST = sqlST & ",J2801 =  " & t7223J264101_09
                    sqlST = sqlST & ",J2805 =  " & t7223J264501_09

                    ' Example: 7223 results of 40 and 0 with t7223J264101_09 = 15 give J2811 = 55.
                    sqlST = sqlST & ",J2811 =  " & gJ0011_0015_0071_0075_0171_0175_7223 + gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7223 + t7223J264101_09
                    sqlST = sqlST & ",J2815 =  " & gJ0011_0015_0071_0075_0171_0175_7223 + gJ0031_0035_0051_0055_0091_0095_0111_0115_0161_0165_7223 + t7223J264501_09

                    ' The WHERE clause targets the row with the PKSEQ just read, so each selected
                    ' row is updated from its own values.
                    sqlST += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"

                    ' Runs immediately inside the loop, one statement per row, before the next row
                    ' is read.
                    db.ExecuteSql(sqlST)
                Loop
            End If
            ' Reached only when every selected row has been processed without an exception.
            J060121更51 = True
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException. Callers can then tell where the failure arose and still inspect its
            ' cause.
            Throw New Exception("J060121更51 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, releasing the reader opened by ExecuteSql2.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class
