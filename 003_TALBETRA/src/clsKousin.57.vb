' Recalculates the amount columns of one set of JISY07011 rows: every DIV 12 row for the current
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ whose HCD is between 300 and 887. The gikbn1 argument narrows this to
' the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (0) or to every HCD flagged SEL = 1 in 保険者マスタ (1). One data reader
' streams these rows. For each row, four figures are looked up in JISY08K7 through Refer2 and four
' more are built by summing nine detail columns of the same row. The totals, two of which also
' pull in the matching DIV 13 row, are written back through one UPDATE per row, keyed on PKSEQ.
' The reader is disposed in Finally, and any failure is shown in a message box and then rethrown
' with the method name prefixed.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Data.Odbc

Imports System


Partial Public Class ClsKousin

#Region "J060114更51(更新)"
    ''' <summary>
    ''' J060114更51(更新)
    ''' </summary>
    ''' <returns>True or False</returns>
    '''【機能】 事業所負担額の更新
    Public Function J060114更51(ByVal gikbn1 As Integer) As Boolean

        '' 抽出用データ
        Dim drJISY07011 As Odbc.OdbcDataReader = Nothing
        ' Holds the SELECT text first and is then overwritten with a new UPDATE statement on every
        ' loop pass; overwriting is harmless because the SELECT has already been executed by then.
        Dim sql As String

        '返り値
        J060114更51 = False

        ' Every column gets a tb1_ alias, and the loop reads values back by those alias names, so
        ' renaming an alias here means changing the matching drJISY07011("tb1_...") lookup below
        ' as well.
        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J1021 as tb1_J1021"
        sql &= ",tb1.J1031 as tb1_J1031"
        sql &= ",tb1.J100101 as tb1_J100101"
        sql &= ",tb1.J100102 as tb1_J100102"
        sql &= ",tb1.J100103 as tb1_J100103"
        sql &= ",tb1.J100104 as tb1_J100104"
        sql &= ",tb1.J100105 as tb1_J100105"
        sql &= ",tb1.J100106 as tb1_J100106"
        sql &= ",tb1.J100107 as tb1_J100107"
        sql &= ",tb1.J100108 as tb1_J100108"
        sql &= ",tb1.J100109 as tb1_J100109"
        sql &= ",tb1.J100201 as tb1_J100201"
        sql &= ",tb1.J100202 as tb1_J100202"
        sql &= ",tb1.J100203 as tb1_J100203"
        sql &= ",tb1.J100204 as tb1_J100204"
        sql &= ",tb1.J100205 as tb1_J100205"
        sql &= ",tb1.J100206 as tb1_J100206"
        sql &= ",tb1.J100207 as tb1_J100207"
        sql &= ",tb1.J100208 as tb1_J100208"
        sql &= ",tb1.J100209 as tb1_J100209"
        sql &= ",tb1.J100301 as tb1_J100301"
        sql &= ",tb1.J100302 as tb1_J100302"
        sql &= ",tb1.J100303 as tb1_J100303"
        sql &= ",tb1.J100304 as tb1_J100304"
        sql &= ",tb1.J100305 as tb1_J100305"
        sql &= ",tb1.J100306 as tb1_J100306"
        sql &= ",tb1.J100307 as tb1_J100307"
        sql &= ",tb1.J100308 as tb1_J100308"
        sql &= ",tb1.J100309 as tb1_J100309"
        sql &= ",tb1.J100401 as tb1_J100401"
        sql &= ",tb1.J100402 as tb1_J100402"
        sql &= ",tb1.J100403 as tb1_J100403"
        sql &= ",tb1.J100404 as tb1_J100404"
        sql &= ",tb1.J100405 as tb1_J100405"
        sql &= ",tb1.J100406 as tb1_J100406"
        sql &= ",tb1.J100407 as tb1_J100407"
        sql &= ",tb1.J100408 as tb1_J100408"
        sql &= ",tb1.J100409 as tb1_J100409"
        sql &= ",tb1.J104001 as tb1_J104001"
        sql &= ",tb1.J104002 as tb1_J104002"
        sql &= ",tb1.J104003 as tb1_J104003"
        sql &= ",tb1.J104004 as tb1_J104004"
        sql &= ",tb1.J104005 as tb1_J104005"
        sql &= ",tb1.J104006 as tb1_J104006"
        sql &= ",tb1.J104007 as tb1_J104007"
        sql &= ",tb1.J104008 as tb1_J104008"
        sql &= ",tb1.J104009 as tb1_J104009"
        ' J104101 to J104109 are the nine columns summed into J1201 in the loop.
        sql &= ",tb1.J104101 as tb1_J104101"
        sql &= ",tb1.J104102 as tb1_J104102"
        sql &= ",tb1.J104103 as tb1_J104103"
        sql &= ",tb1.J104104 as tb1_J104104"
        sql &= ",tb1.J104105 as tb1_J104105"
        sql &= ",tb1.J104106 as tb1_J104106"
        sql &= ",tb1.J104107 as tb1_J104107"
        sql &= ",tb1.J104108 as tb1_J104108"
        sql &= ",tb1.J104109 as tb1_J104109"
        sql &= ",tb1.J104401 as tb1_J104401"
        sql &= ",tb1.J104402 as tb1_J104402"
        sql &= ",tb1.J104403 as tb1_J104403"
        sql &= ",tb1.J104404 as tb1_J104404"
        sql &= ",tb1.J104405 as tb1_J104405"
        sql &= ",tb1.J104406 as tb1_J104406"
        sql &= ",tb1.J104407 as tb1_J104407"
        sql &= ",tb1.J104408 as tb1_J104408"
        sql &= ",tb1.J104409 as tb1_J104409"
        ' J104501 to J104509 are the nine columns summed into J1205.
        sql &= ",tb1.J104501 as tb1_J104501"
        sql &= ",tb1.J104502 as tb1_J104502"
        sql &= ",tb1.J104503 as tb1_J104503"
        sql &= ",tb1.J104504 as tb1_J104504"
        sql &= ",tb1.J104505 as tb1_J104505"
        sql &= ",tb1.J104506 as tb1_J104506"
        sql &= ",tb1.J104507 as tb1_J104507"
        sql &= ",tb1.J104508 as tb1_J104508"
        sql &= ",tb1.J104509 as tb1_J104509"
        sql &= ",tb1.J1201 as tb1_J1201"
        sql &= ",tb1.J1205 as tb1_J1205"
        sql &= ",tb1.J1211 as tb1_J1211"
        sql &= ",tb1.J1215 as tb1_J1215"
        sql &= ",tb1.J1321 as tb1_J1321"
        sql &= ",tb1.J1331 as tb1_J1331"
        sql &= ",tb1.J134101 as tb1_J134101"
        sql &= ",tb1.J134102 as tb1_J134102"
        sql &= ",tb1.J134103 as tb1_J134103"
        sql &= ",tb1.J134104 as tb1_J134104"
        sql &= ",tb1.J134105 as tb1_J134105"
        sql &= ",tb1.J134106 as tb1_J134106"
        sql &= ",tb1.J134107 as tb1_J134107"
        sql &= ",tb1.J134108 as tb1_J134108"
        sql &= ",tb1.J134109 as tb1_J134109"
        sql &= ",tb1.J134501 as tb1_J134501"
        sql &= ",tb1.J134502 as tb1_J134502"
        sql &= ",tb1.J134503 as tb1_J134503"
        sql &= ",tb1.J134504 as tb1_J134504"
        sql &= ",tb1.J134505 as tb1_J134505"
        sql &= ",tb1.J134506 as tb1_J134506"
        sql &= ",tb1.J134507 as tb1_J134507"
        sql &= ",tb1.J134508 as tb1_J134508"
        sql &= ",tb1.J134509 as tb1_J134509"
        sql &= ",tb1.J1501 as tb1_J1501"
        sql &= ",tb1.J1505 as tb1_J1505"
        sql &= ",tb1.J1511 as tb1_J1511"
        sql &= ",tb1.J1515 as tb1_J1515"
        sql &= ",tb1.J1621 as tb1_J1621"
        sql &= ",tb1.J1631 as tb1_J1631"
        sql &= ",tb1.J164101 as tb1_J164101"
        sql &= ",tb1.J164102 as tb1_J164102"
        sql &= ",tb1.J164103 as tb1_J164103"
        sql &= ",tb1.J164104 as tb1_J164104"
        sql &= ",tb1.J164105 as tb1_J164105"
        sql &= ",tb1.J164106 as tb1_J164106"
        sql &= ",tb1.J164107 as tb1_J164107"
        sql &= ",tb1.J164108 as tb1_J164108"
        sql &= ",tb1.J164109 as tb1_J164109"
        sql &= ",tb1.J164501 as tb1_J164501"
        sql &= ",tb1.J164502 as tb1_J164502"
        sql &= ",tb1.J164503 as tb1_J164503"
        sql &= ",tb1.J164504 as tb1_J164504"
        sql &= ",tb1.J164505 as tb1_J164505"
        sql &= ",tb1.J164506 as tb1_J164506"
        sql &= ",tb1.J164507 as tb1_J164507"
        sql &= ",tb1.J164508 as tb1_J164508"
        sql &= ",tb1.J164509 as tb1_J164509"
        sql &= ",tb1.J1801 as tb1_J1801"
        sql &= ",tb1.J1805 as tb1_J1805"
        sql &= ",tb1.J1811 as tb1_J1811"
        sql &= ",tb1.J1815 as tb1_J1815"
        sql &= ",tb1.J2021 as tb1_J2021"
        sql &= ",tb1.J2031 as tb1_J2031"
        sql &= ",tb1.J200101 as tb1_J200101"
        sql &= ",tb1.J200102 as tb1_J200102"
        sql &= ",tb1.J200103 as tb1_J200103"
        sql &= ",tb1.J200104 as tb1_J200104"
        sql &= ",tb1.J200105 as tb1_J200105"
        sql &= ",tb1.J200106 as tb1_J200106"
        sql &= ",tb1.J200107 as tb1_J200107"
        sql &= ",tb1.J200108 as tb1_J200108"
        sql &= ",tb1.J200109 as tb1_J200109"
        sql &= ",tb1.J200201 as tb1_J200201"
        sql &= ",tb1.J200202 as tb1_J200202"
        sql &= ",tb1.J200203 as tb1_J200203"
        sql &= ",tb1.J200204 as tb1_J200204"
        sql &= ",tb1.J200205 as tb1_J200205"
        sql &= ",tb1.J200206 as tb1_J200206"
        sql &= ",tb1.J200207 as tb1_J200207"
        sql &= ",tb1.J200208 as tb1_J200208"
        sql &= ",tb1.J200209 as tb1_J200209"
        sql &= ",tb1.J200301 as tb1_J200301"
        sql &= ",tb1.J200302 as tb1_J200302"
        sql &= ",tb1.J200303 as tb1_J200303"
        sql &= ",tb1.J200304 as tb1_J200304"
        sql &= ",tb1.J200305 as tb1_J200305"
        sql &= ",tb1.J200306 as tb1_J200306"
        sql &= ",tb1.J200307 as tb1_J200307"
        sql &= ",tb1.J200308 as tb1_J200308"
        sql &= ",tb1.J200309 as tb1_J200309"
        sql &= ",tb1.J200401 as tb1_J200401"
        sql &= ",tb1.J200402 as tb1_J200402"
        sql &= ",tb1.J200403 as tb1_J200403"
        sql &= ",tb1.J200404 as tb1_J200404"
        sql &= ",tb1.J200405 as tb1_J200405"
        sql &= ",tb1.J200406 as tb1_J200406"
        sql &= ",tb1.J200407 as tb1_J200407"
        sql &= ",tb1.J200408 as tb1_J200408"
        sql &= ",tb1.J200409 as tb1_J200409"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204008 as tb1_J204008"
        sql &= ",tb1.J204009 as tb1_J204009"
        ' J204101 to J204109 are the nine columns summed into J2201.
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204108 as tb1_J204108"
        sql &= ",tb1.J204109 as tb1_J204109"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204408 as tb1_J204408"
        sql &= ",tb1.J204409 as tb1_J204409"
        ' J204501 to J204509 are the nine columns summed into J2205.
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J204508 as tb1_J204508"
        sql &= ",tb1.J204509 as tb1_J204509"
        sql &= ",tb1.J2201 as tb1_J2201"
        sql &= ",tb1.J2205 as tb1_J2205"
        sql &= ",tb1.J2211 as tb1_J2211"
        sql &= ",tb1.J2215 as tb1_J2215"
        sql &= ",tb1.J2321 as tb1_J2321"
        sql &= ",tb1.J2331 as tb1_J2331"
        sql &= ",tb1.J234101 as tb1_J234101"
        sql &= ",tb1.J234102 as tb1_J234102"
        sql &= ",tb1.J234103 as tb1_J234103"
        sql &= ",tb1.J234104 as tb1_J234104"
        sql &= ",tb1.J234105 as tb1_J234105"
        sql &= ",tb1.J234106 as tb1_J234106"
        sql &= ",tb1.J234107 as tb1_J234107"
        sql &= ",tb1.J234108 as tb1_J234108"
        sql &= ",tb1.J234109 as tb1_J234109"
        sql &= ",tb1.J234501 as tb1_J234501"
        sql &= ",tb1.J234502 as tb1_J234502"
        sql &= ",tb1.J234503 as tb1_J234503"
        sql &= ",tb1.J234504 as tb1_J234504"
        sql &= ",tb1.J234505 as tb1_J234505"
        sql &= ",tb1.J234506 as tb1_J234506"
        sql &= ",tb1.J234507 as tb1_J234507"
        sql &= ",tb1.J234508 as tb1_J234508"
        sql &= ",tb1.J234509 as tb1_J234509"
        sql &= ",tb1.J2501 as tb1_J2501"
        sql &= ",tb1.J2505 as tb1_J2505"
        sql &= ",tb1.J2511 as tb1_J2511"
        sql &= ",tb1.J2515 as tb1_J2515"
        sql &= ",tb1.J2621 as tb1_J2621"
        sql &= ",tb1.J2631 as tb1_J2631"
        sql &= ",tb1.J264101 as tb1_J264101"
        sql &= ",tb1.J264102 as tb1_J264102"
        sql &= ",tb1.J264103 as tb1_J264103"
        sql &= ",tb1.J264104 as tb1_J264104"
        sql &= ",tb1.J264105 as tb1_J264105"
        sql &= ",tb1.J264106 as tb1_J264106"
        sql &= ",tb1.J264107 as tb1_J264107"
        sql &= ",tb1.J264108 as tb1_J264108"
        sql &= ",tb1.J264109 as tb1_J264109"
        sql &= ",tb1.J264501 as tb1_J264501"
        sql &= ",tb1.J264502 as tb1_J264502"
        sql &= ",tb1.J264503 as tb1_J264503"
        sql &= ",tb1.J264504 as tb1_J264504"
        sql &= ",tb1.J264505 as tb1_J264505"
        sql &= ",tb1.J264506 as tb1_J264506"
        sql &= ",tb1.J264507 as tb1_J264507"
        sql &= ",tb1.J264508 as tb1_J264508"
        sql &= ",tb1.J264509 as tb1_J264509"
        sql &= ",tb1.J2801 as tb1_J2801"
        sql &= ",tb1.J2805 as tb1_J2805"
        sql &= ",tb1.J2811 as tb1_J2811"
        sql &= ",tb1.J2815 as tb1_J2815"
        ' The rows are read from the same table that the loop updates, one row at a time by PKSEQ.
        sql &= " from JISY07011 as tb1"
        ' With gikbn1 = 0 the text becomes "HCD = <gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ> and 0 = 0" or "... and 0= 1", so
        ' only the single HCD matches. With gikbn1 = 1 the first branch reads "1 = 0" and only
        ' rows whose 保険者マスタ SEL is 1 pass. Any other value makes both branches false and selects
        ' nothing.
        sql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " &
            "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " &
            " TCD = tb1.TCD " &
            " and  HCD = tb1.HCD) " &
            " = 1 " &
            " and   " & gikbn1.ToString & "= 1))" &
            "  and  tb1.HCD between 300 and 887 " &
            " and  tb1.DIV = 12 "

        ' The Try covers both reading the rows and issuing every UPDATE, so a failure on any
        ' single row ends the whole run.
        Try

            '突合ﾃﾞｰﾀを読込む
            drJISY07011 = db.ExecuteSql2(sql)
            ' When no rows match, the loop is skipped and the method still reaches the True
            ' assignment.
            If drJISY07011.HasRows = True Then

                ' Each Read advances to the next selected row; the UPDATE for that row is issued
                ' before the next row is read.
                While drJISY07011.Read = True '行の取得

                    'ﾃﾞｰﾀの取得
                    Dim fj_NENDO As Date = drJISY07011("tb1_NENDO")

                    '事業所計（計）
                    Dim fj_J1021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & drJISY07011("tb1_NENDO") & "' And TCD = " & drJISY07011("tb1_TCD") & " And HCD = " & drJISY07011("tb1_HCD") & " And KBN = '711A'", "")
                    ' J1021 (previous line) and J1031 are fetched from the JISY08K7 row with the
                    ' same NENDO, TCD and HCD and KBN '711A', each as a different add/subtract
                    ' expression over its J00xx columns. The filter is built by concatenation,
                    ' with NENDO quoted and TCD and HCD inserted as bare numbers.
                    Dim fj_J1031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & drJISY07011("tb1_NENDO") & "' And TCD = " & drJISY07011("tb1_TCD") & " And HCD = " & drJISY07011("tb1_HCD") & " And KBN = '711A'", "")
                    ' Each read converts the column to Decimal implicitly; a NULL in any of these
                    ' columns comes back as DBNull, the conversion throws, and the Catch ends the
                    ' run.
                    Dim WK_J104101 As Decimal = drJISY07011("tb1_J104101")
                    Dim WK_J104102 As Decimal = drJISY07011("tb1_J104102")
                    Dim WK_J104103 As Decimal = drJISY07011("tb1_J104103")
                    Dim WK_J104104 As Decimal = drJISY07011("tb1_J104104")
                    Dim WK_J104105 As Decimal = drJISY07011("tb1_J104105")
                    Dim WK_J104106 As Decimal = drJISY07011("tb1_J104106")
                    Dim WK_J104107 As Decimal = drJISY07011("tb1_J104107")
                    Dim WK_J104108 As Decimal = drJISY07011("tb1_J104108")
                    Dim WK_J104109 As Decimal = drJISY07011("tb1_J104109")
                    Dim WK_J104501 As Decimal = drJISY07011("tb1_J104501")
                    Dim WK_J104502 As Decimal = drJISY07011("tb1_J104502")
                    Dim WK_J104503 As Decimal = drJISY07011("tb1_J104503")
                    Dim WK_J104504 As Decimal = drJISY07011("tb1_J104504")
                    Dim WK_J104505 As Decimal = drJISY07011("tb1_J104505")
                    Dim WK_J104506 As Decimal = drJISY07011("tb1_J104506")
                    Dim WK_J104507 As Decimal = drJISY07011("tb1_J104507")
                    Dim WK_J104508 As Decimal = drJISY07011("tb1_J104508")
                    Dim WK_J104509 As Decimal = drJISY07011("tb1_J104509")
                    ' J1201 is the plain sum of the nine J1041xx values; for example, nine values
                    ' of 10 give 90.
                    Dim fj_J1201 As Decimal = WK_J104101 + WK_J104102 + WK_J104103 + WK_J104104 + WK_J104105 + WK_J104106 + WK_J104107 + WK_J104108 + WK_J104109
                    ' J1205 is built the same way from the nine J1045xx values.
                    Dim fj_J1205 As Decimal = WK_J104501 + WK_J104502 + WK_J104503 + WK_J104504 + WK_J104505 + WK_J104506 + WK_J104507 + WK_J104508 + WK_J104509
                    '事業所計（入）
                    Dim fj_J2021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & drJISY07011("tb1_NENDO") & "' And TCD = " & drJISY07011("tb1_TCD") & " And HCD = " & drJISY07011("tb1_HCD") & " And KBN = '721A'", "")
                    ' J2021 (previous line) and J2031 reuse the two JISY08K7 expressions used for
                    ' J1021 and J1031, but with KBN '721A' instead of '711A'.
                    Dim fj_J2031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & drJISY07011("tb1_NENDO") & "' And TCD = " & drJISY07011("tb1_TCD") & " And HCD = " & drJISY07011("tb1_HCD") & " And KBN = '721A'", "")
                    ' Read and converted like the J1041xx group, with the same failure on NULL.
                    Dim WK_J204101 As Decimal = drJISY07011("tb1_J204101")
                    Dim WK_J204102 As Decimal = drJISY07011("tb1_J204102")
                    Dim WK_J204103 As Decimal = drJISY07011("tb1_J204103")
                    Dim WK_J204104 As Decimal = drJISY07011("tb1_J204104")
                    Dim WK_J204105 As Decimal = drJISY07011("tb1_J204105")
                    Dim WK_J204106 As Decimal = drJISY07011("tb1_J204106")
                    Dim WK_J204107 As Decimal = drJISY07011("tb1_J204107")
                    Dim WK_J204108 As Decimal = drJISY07011("tb1_J204108")
                    Dim WK_J204109 As Decimal = drJISY07011("tb1_J204109")
                    Dim WK_J204501 As Decimal = drJISY07011("tb1_J204501")
                    Dim WK_J204502 As Decimal = drJISY07011("tb1_J204502")
                    Dim WK_J204503 As Decimal = drJISY07011("tb1_J204503")
                    Dim WK_J204504 As Decimal = drJISY07011("tb1_J204504")
                    Dim WK_J204505 As Decimal = drJISY07011("tb1_J204505")
                    Dim WK_J204506 As Decimal = drJISY07011("tb1_J204506")
                    Dim WK_J204507 As Decimal = drJISY07011("tb1_J204507")
                    Dim WK_J204508 As Decimal = drJISY07011("tb1_J204508")
                    Dim WK_J204509 As Decimal = drJISY07011("tb1_J204509")
                    ' J2201 sums the nine J2041xx values in the same way as J1201.
                    Dim fj_J2201 As Decimal = WK_J204101 + WK_J204102 + WK_J204103 + WK_J204104 + WK_J204105 + WK_J204106 + WK_J204107 + WK_J204108 + WK_J204109
                    ' J2205 sums the nine J2045xx values in the same way as J1205.
                    Dim fj_J2205 As Decimal = WK_J204501 + WK_J204502 + WK_J204503 + WK_J204504 + WK_J204505 + WK_J204506 + WK_J204507 + WK_J204508 + WK_J204509

                    ' A fresh UPDATE is built for each row from the figures just computed, with
                    ' the numbers written literally into the SQL text.
                    sql = "UPDATE JISY07011 SET "
                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are set to the values just
                    ' read from this row, so only the amount columns actually change.
                    sql += " NENDO = " & " '" & drJISY07011("tb1_NENDO") & "'"
                    sql += ",TCD =  " & drJISY07011("tb1_TCD")
                    sql += ",HCD =  " & drJISY07011("tb1_HCD")
                    sql += ",DIV =  " & drJISY07011("tb1_DIV")
                    sql += ",CHKKEY = " & " '" & drJISY07011("tb1_CHKKEY") & "'"
                    ' The computed Decimal values are appended through the & operator, so each
                    ' becomes text inside the UPDATE.
                    sql &= ",J1021 =  " & fj_J1021
                    sql &= ",J1031 =  " & fj_J1031
                    sql &= ",J1201 =  " & fj_J1201
                    sql &= ",J1205 =  " & fj_J1205
                    ' In VB, + binds tighter than &, so the three values are added numerically
                    ' before being appended; for example, 100, 50 and 30 give ",J1211 =  180".
                    sql &= ",J1211 =  " & fj_J1021 + fj_J1031 + fj_J1201
                    ' J1215 uses the same two lookups as J1211 but adds J1205 instead of J1201.
                    sql &= ",J1215 =  " & fj_J1021 + fj_J1031 + fj_J1205
                    sql &= ",J2021 =  " & fj_J2021
                    sql &= ",J2031 =  " & fj_J2031
                    sql &= ",J2201 =  " & fj_J2201
                    sql &= ",J2205 =  " & fj_J2205
                    ' J2211 also adds the J2201 stored in the DIV 13 row with the same NENDO, TCD
                    ' and HCD. That value is read from the table as it stands when this row is
                    ' processed, not recomputed here.
                    sql &= ",J2211 =  " & fj_J2021 + fj_J2031 + fj_J2201 +
                        Refer2("JISY07011", "J2201", "NENDO = '" & drJISY07011("tb1_NENDO") & "' And TCD = " & drJISY07011("tb1_TCD") & " And HCD = " & drJISY07011("tb1_HCD") & " And DIV = 13", "")
                    ' J2215 adds the DIV 13 row's stored J2205 in the same way, alongside J2021,
                    ' J2031 and this row's J2205.
                    sql &= ",J2215 =  " & fj_J2021 + fj_J2031 + fj_J2205 +
                        Refer2("JISY07011", "J2205", "NENDO = '" & drJISY07011("tb1_NENDO") & "' And TCD = " & drJISY07011("tb1_TCD") & " And HCD = " & drJISY07011("tb1_HCD") & " And DIV = 13", "")
                    ' PKSEQ limits the UPDATE to exactly the row currently held by the reader.
                    sql += " where PKSEQ = " & drJISY07011("tb1_PKSEQ") & ";"

                    '突合ﾃﾞｰﾀの更新
                    db.ExecuteSql(sql)

                End While

            End If
            ' This line is reached only after every selected row has been updated. Any error
            ' throws out of the method, so every normal return yields True.
            J060114更51 = True

        Catch ex As Exception
            ' The user sees the raw message first, and the caller then receives a new exception
            ' whose message starts with the method name and whose inner exception is the original.
            ' The method opens no transaction itself; each UPDATE is sent separately through
            ' db.ExecuteSql.
            MsgBox(ex.Message)
            Throw New Exception("J060114更51 " & ex.Message, ex)
        Finally
            ' The check is needed because the reader stays Nothing when ExecuteSql2 throws before
            ' returning.
            If drJISY07011 IsNot Nothing Then
                ' Runs after both success and failure, so the reader is released even when the
                ' Catch rethrows.
                drJISY07011.Dispose()
            End If
        End Try

    End Function

#End Region

End Class
