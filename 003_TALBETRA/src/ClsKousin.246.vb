' Recomputes the aggregate columns of the DIV 00 rows of JISY07011 for the current year and
' prefecture. It covers either the current insurer or every insurer flagged SEL = 1 in 保険者マスタ, as
' gikbn1 selects. For each row it takes two sums from JISY081 and two from JISY0812 through
' Refer2, adds up the nine-column detail groups read from the row itself, and writes the results
' back with one UPDATE keyed on PKSEQ. J2211 and J2215 also add a figure stored in the matching
' DIV 02 row, so that row should be up to date first. Option Strict Off lets the untyped reader
' values convert implicitly to Decimal and string.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web


Partial Public Class ClsKousin

#Region "更新_3社"

#Region "抽出/更新 7面 1類型 5前期高齢分"
    ''' <summary>
    ''' JISY07011（DIV=00）の集計項目を更新する
    ''' </summary>
    Public Function J06011更51(gikbn1 As Integer) As Boolean
        ' Forward-only reader over the selected JISY07011 rows. It stays open for the whole loop,
        ' including while each UPDATE is sent through db, and is disposed in Finally.
        Dim hdrObj As Data.Odbc.OdbcDataReader = Nothing
        ' Per-row results of Refer2 on JISY081. They become J1021 and J1031 and also feed J1211
        ' and J1215. They are reassigned for every row read, so no value carries over from one
        ' insurer to the next.
        Dim J0011To0015S As Decimal       '集計項目（JISY081）
        Dim J0031To0035S As Decimal       '集計項目（JISY081）
        ' The same two expressions evaluated against JISY0812. They become J2021 and J2031 and
        ' feed J2211 and J2215.
        Dim J0011To0015S2 As Decimal      '集計項目（JISY0812）
        Dim J0031To0035S2 As Decimal      '集計項目（JISY0812）

        ' Filled from source columns J104101 to J104109 of the current row, not from columns named
        ' J1041x. J1040 is their plain sum and is stored as J1201.
        Dim J1041 As Decimal              '7-1-イ(1)費用の額
        Dim J1042 As Decimal              '7-1-イ(2)一部負担金 
        Dim J1043 As Decimal              '7-1-イ(3)入院時食事療養費 
        Dim J1044 As Decimal              '7-1-イ(4)入院時生活療養費
        Dim J1045 As Decimal              '7-1-イ(5)療養病床に入院する者に係る負担額
        Dim J1046 As Decimal              '7-1-イ(6)訪問看護療養費 
        Dim J1047 As Decimal              '7-1-イ(7)移送費
        Dim J1048 As Decimal              '7-1-イ(8)高額療養費
        Dim J1049 As Decimal              '7-1-イ(9)特定長期入院者に係る標準負担額及び高額療養費
        Dim J1040 As Decimal              '7-1-イ(小計)

        ' Filled from J204101 to J204109. J2040 is their sum and is stored as J2201.
        Dim J2041 As Decimal              '7-4-イ(1)費用の額
        Dim J2042 As Decimal              '7-4-イ(2)一部負担金 
        Dim J2043 As Decimal              '7-4-イ(3)入院時食事療養費 
        Dim J2044 As Decimal              '7-4-イ(4)入院時生活療養費
        Dim J2045 As Decimal              '7-4-イ(5)療養病床に入院する者に係る負担額
        Dim J2046 As Decimal              '7-4-イ(6)訪問看護療養費 
        Dim J2047 As Decimal              '7-4-イ(7)移送費
        Dim J2048 As Decimal              '7-4-イ(8)高額療養費
        Dim J2049 As Decimal              '7-4-イ(9)特定長期入院者に係る標準負担額及び高額療養費
        Dim J2040 As Decimal              '7-4-イ(小計)

        ' Filled from J104501 to J104509. J1240 is their sum and is stored as J1205.
        Dim J1241 As Decimal              '7-1-ハ(1)費用の額
        Dim J1242 As Decimal              '7-1-ハ(2)一部負担金 
        Dim J1243 As Decimal              '7-1-ハ(3)入院時食事療養費 
        Dim J1244 As Decimal              '7-1-ハ(4)入院時生活療養費
        Dim J1245 As Decimal              '7-1-ハ(5)療養病床に入院する者に係る負担額
        Dim J1246 As Decimal              '7-1-ハ(6)訪問看護療養費
        Dim J1247 As Decimal              '7-1-ハ(7)移送費
        Dim J1248 As Decimal              '7-1-ハ(8)高額療養費
        Dim J1249 As Decimal              '7-1-ハ(9)特定長期入院者に係る標準負担額及び高額療養費
        Dim J1240 As Decimal              '7-1-ハ(小計)

        ' Filled from J204501 to J204509. J2240 is their sum and is stored as J2205.
        Dim J2241 As Decimal              '7-4-ハ(1)費用の額
        Dim J2242 As Decimal              '7-4-ハ(2)一部負担金 
        Dim J2243 As Decimal              '7-4-ハ(3)入院時食事療養費 
        Dim J2244 As Decimal              '7-4-ハ(4)入院時生活療養費
        Dim J2245 As Decimal              '7-4-ハ(5)療養病床に入院する者に係る負担額
        Dim J2246 As Decimal              '7-4-ハ(6)訪問看護療養費
        Dim J2247 As Decimal              '7-4-ハ(7)移送費
        Dim J2248 As Decimal              '7-4-ハ(8)高額療養費
        Dim J2249 As Decimal              '7-4-ハ(9)特定長期入院者に係る標準負担額及び高額療養費
        Dim J2240 As Decimal              '7-4-ハ(小計)

        Dim hdrDbSQL As String = ""

        ' Every column is aliased with a tb1_ prefix, and the loop reads values only by these
        ' alias names, so renaming an alias means changing the matching hdrObj lookup as well.
        hdrDbSQL = "select "
        hdrDbSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        hdrDbSQL &= ",tb1.NENDO as tb1_NENDO"
        hdrDbSQL &= ",tb1.TUKI as tb1_TUKI"
        hdrDbSQL &= ",tb1.TCD as tb1_TCD"
        hdrDbSQL &= ",tb1.HCD as tb1_HCD"
        hdrDbSQL &= ",tb1.DIV as tb1_DIV"
        hdrDbSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        hdrDbSQL &= ",tb1.J1021 as tb1_J1021"
        hdrDbSQL &= ",tb1.J1031 as tb1_J1031"
        hdrDbSQL &= ",tb1.J100101 as tb1_J100101"
        hdrDbSQL &= ",tb1.J100102 as tb1_J100102"
        hdrDbSQL &= ",tb1.J100103 as tb1_J100103"
        hdrDbSQL &= ",tb1.J100104 as tb1_J100104"
        hdrDbSQL &= ",tb1.J100105 as tb1_J100105"
        hdrDbSQL &= ",tb1.J100106 as tb1_J100106"
        hdrDbSQL &= ",tb1.J100107 as tb1_J100107"
        hdrDbSQL &= ",tb1.J100108 as tb1_J100108"
        hdrDbSQL &= ",tb1.J100109 as tb1_J100109"
        hdrDbSQL &= ",tb1.J100201 as tb1_J100201"
        hdrDbSQL &= ",tb1.J100202 as tb1_J100202"
        hdrDbSQL &= ",tb1.J100203 as tb1_J100203"
        hdrDbSQL &= ",tb1.J100204 as tb1_J100204"
        hdrDbSQL &= ",tb1.J100205 as tb1_J100205"
        hdrDbSQL &= ",tb1.J100206 as tb1_J100206"
        hdrDbSQL &= ",tb1.J100207 as tb1_J100207"
        hdrDbSQL &= ",tb1.J100208 as tb1_J100208"
        hdrDbSQL &= ",tb1.J100209 as tb1_J100209"
        hdrDbSQL &= ",tb1.J100301 as tb1_J100301"
        hdrDbSQL &= ",tb1.J100302 as tb1_J100302"
        hdrDbSQL &= ",tb1.J100303 as tb1_J100303"
        hdrDbSQL &= ",tb1.J100304 as tb1_J100304"
        hdrDbSQL &= ",tb1.J100305 as tb1_J100305"
        hdrDbSQL &= ",tb1.J100306 as tb1_J100306"
        hdrDbSQL &= ",tb1.J100307 as tb1_J100307"
        hdrDbSQL &= ",tb1.J100308 as tb1_J100308"
        hdrDbSQL &= ",tb1.J100309 as tb1_J100309"
        hdrDbSQL &= ",tb1.J100401 as tb1_J100401"
        hdrDbSQL &= ",tb1.J100402 as tb1_J100402"
        hdrDbSQL &= ",tb1.J100403 as tb1_J100403"
        hdrDbSQL &= ",tb1.J100404 as tb1_J100404"
        hdrDbSQL &= ",tb1.J100405 as tb1_J100405"
        hdrDbSQL &= ",tb1.J100406 as tb1_J100406"
        hdrDbSQL &= ",tb1.J100407 as tb1_J100407"
        hdrDbSQL &= ",tb1.J100408 as tb1_J100408"
        hdrDbSQL &= ",tb1.J100409 as tb1_J100409"
        hdrDbSQL &= ",tb1.J104001 as tb1_J104001"    '集計項目
        hdrDbSQL &= ",tb1.J104002 as tb1_J104002"    '集計項目
        hdrDbSQL &= ",tb1.J104003 as tb1_J104003"    '集計項目
        hdrDbSQL &= ",tb1.J104004 as tb1_J104004"    '集計項目
        hdrDbSQL &= ",tb1.J104005 as tb1_J104005"    '集計項目
        hdrDbSQL &= ",tb1.J104006 as tb1_J104006"    '集計項目
        hdrDbSQL &= ",tb1.J104007 as tb1_J104007"    '集計項目
        hdrDbSQL &= ",tb1.J104008 as tb1_J104008"    '集計項目
        hdrDbSQL &= ",tb1.J104009 as tb1_J104009"    '集計項目
        hdrDbSQL &= ",tb1.J104101 as tb1_J104101"    '集計項目
        hdrDbSQL &= ",tb1.J104102 as tb1_J104102"    '集計項目
        hdrDbSQL &= ",tb1.J104103 as tb1_J104103"    '集計項目
        hdrDbSQL &= ",tb1.J104104 as tb1_J104104"    '集計項目
        hdrDbSQL &= ",tb1.J104105 as tb1_J104105"    '集計項目
        hdrDbSQL &= ",tb1.J104106 as tb1_J104106"    '集計項目
        hdrDbSQL &= ",tb1.J104107 as tb1_J104107"    '集計項目
        hdrDbSQL &= ",tb1.J104108 as tb1_J104108"    '集計項目
        hdrDbSQL &= ",tb1.J104109 as tb1_J104109"    '集計項目
        hdrDbSQL &= ",tb1.J104401 as tb1_J104401"    '集計項目
        hdrDbSQL &= ",tb1.J104402 as tb1_J104402"    '集計項目
        hdrDbSQL &= ",tb1.J104403 as tb1_J104403"    '集計項目
        hdrDbSQL &= ",tb1.J104404 as tb1_J104404"    '集計項目
        hdrDbSQL &= ",tb1.J104405 as tb1_J104405"    '集計項目
        hdrDbSQL &= ",tb1.J104406 as tb1_J104406"    '集計項目
        hdrDbSQL &= ",tb1.J104407 as tb1_J104407"    '集計項目
        hdrDbSQL &= ",tb1.J104408 as tb1_J104408"    '集計項目
        hdrDbSQL &= ",tb1.J104409 as tb1_J104409"    '集計項目
        hdrDbSQL &= ",tb1.J104501 as tb1_J104501"    '集計項目
        hdrDbSQL &= ",tb1.J104502 as tb1_J104502"    '集計項目
        hdrDbSQL &= ",tb1.J104503 as tb1_J104503"    '集計項目
        hdrDbSQL &= ",tb1.J104504 as tb1_J104504"    '集計項目
        hdrDbSQL &= ",tb1.J104505 as tb1_J104505"    '集計項目
        hdrDbSQL &= ",tb1.J104506 as tb1_J104506"    '集計項目
        hdrDbSQL &= ",tb1.J104507 as tb1_J104507"    '集計項目
        hdrDbSQL &= ",tb1.J104508 as tb1_J104508"    '集計項目
        hdrDbSQL &= ",tb1.J104509 as tb1_J104509"    '集計項目
        ' These four hold the current stored results, and the UPDATE below overwrites all of them.
        ' The J22xx four further down are overwritten in the same way.
        hdrDbSQL &= ",tb1.J1201 as tb1_J1201"
        hdrDbSQL &= ",tb1.J1205 as tb1_J1205"
        hdrDbSQL &= ",tb1.J1211 as tb1_J1211"
        hdrDbSQL &= ",tb1.J1215 as tb1_J1215"
        ' The 7-4 columns mirror the 7-1 columns above, with a leading J2 in place of J1.
        hdrDbSQL &= ",tb1.J2021 as tb1_J2021"
        hdrDbSQL &= ",tb1.J2031 as tb1_J2031"
        hdrDbSQL &= ",tb1.J200101 as tb1_J200101"
        hdrDbSQL &= ",tb1.J200102 as tb1_J200102"
        hdrDbSQL &= ",tb1.J200103 as tb1_J200103"
        hdrDbSQL &= ",tb1.J200104 as tb1_J200104"
        hdrDbSQL &= ",tb1.J200105 as tb1_J200105"
        hdrDbSQL &= ",tb1.J200106 as tb1_J200106"
        hdrDbSQL &= ",tb1.J200107 as tb1_J200107"
        hdrDbSQL &= ",tb1.J200108 as tb1_J200108"
        hdrDbSQL &= ",tb1.J200109 as tb1_J200109"
        hdrDbSQL &= ",tb1.J200201 as tb1_J200201"
        hdrDbSQL &= ",tb1.J200202 as tb1_J200202"
        hdrDbSQL &= ",tb1.J200203 as tb1_J200203"
        hdrDbSQL &= ",tb1.J200204 as tb1_J200204"
        hdrDbSQL &= ",tb1.J200205 as tb1_J200205"
        hdrDbSQL &= ",tb1.J200206 as tb1_J200206"
        hdrDbSQL &= ",tb1.J200207 as tb1_J200207"
        hdrDbSQL &= ",tb1.J200208 as tb1_J200208"
        hdrDbSQL &= ",tb1.J200209 as tb1_J200209"
        hdrDbSQL &= ",tb1.J200301 as tb1_J200301"
        hdrDbSQL &= ",tb1.J200302 as tb1_J200302"
        hdrDbSQL &= ",tb1.J200303 as tb1_J200303"
        hdrDbSQL &= ",tb1.J200304 as tb1_J200304"
        hdrDbSQL &= ",tb1.J200305 as tb1_J200305"
        hdrDbSQL &= ",tb1.J200306 as tb1_J200306"
        hdrDbSQL &= ",tb1.J200307 as tb1_J200307"
        hdrDbSQL &= ",tb1.J200308 as tb1_J200308"
        hdrDbSQL &= ",tb1.J200309 as tb1_J200309"
        hdrDbSQL &= ",tb1.J200401 as tb1_J200401"
        hdrDbSQL &= ",tb1.J200402 as tb1_J200402"
        hdrDbSQL &= ",tb1.J200403 as tb1_J200403"
        hdrDbSQL &= ",tb1.J200404 as tb1_J200404"
        hdrDbSQL &= ",tb1.J200405 as tb1_J200405"
        hdrDbSQL &= ",tb1.J200406 as tb1_J200406"
        hdrDbSQL &= ",tb1.J200407 as tb1_J200407"
        hdrDbSQL &= ",tb1.J200408 as tb1_J200408"
        hdrDbSQL &= ",tb1.J200409 as tb1_J200409"
        hdrDbSQL &= ",tb1.J204001 as tb1_J204001"    '集計項目
        hdrDbSQL &= ",tb1.J204002 as tb1_J204002"    '集計項目
        hdrDbSQL &= ",tb1.J204003 as tb1_J204003"    '集計項目
        hdrDbSQL &= ",tb1.J204004 as tb1_J204004"    '集計項目
        hdrDbSQL &= ",tb1.J204005 as tb1_J204005"    '集計項目
        hdrDbSQL &= ",tb1.J204006 as tb1_J204006"    '集計項目
        hdrDbSQL &= ",tb1.J204007 as tb1_J204007"    '集計項目
        hdrDbSQL &= ",tb1.J204008 as tb1_J204008"    '集計項目
        hdrDbSQL &= ",tb1.J204009 as tb1_J204009"    '集計項目
        hdrDbSQL &= ",tb1.J204101 as tb1_J204101"    '集計項目
        hdrDbSQL &= ",tb1.J204102 as tb1_J204102"    '集計項目
        hdrDbSQL &= ",tb1.J204103 as tb1_J204103"    '集計項目
        hdrDbSQL &= ",tb1.J204104 as tb1_J204104"    '集計項目
        hdrDbSQL &= ",tb1.J204105 as tb1_J204105"    '集計項目
        hdrDbSQL &= ",tb1.J204106 as tb1_J204106"    '集計項目
        hdrDbSQL &= ",tb1.J204107 as tb1_J204107"    '集計項目
        hdrDbSQL &= ",tb1.J204108 as tb1_J204108"    '集計項目
        hdrDbSQL &= ",tb1.J204109 as tb1_J204109"    '集計項目
        hdrDbSQL &= ",tb1.J204401 as tb1_J204401"    '集計項目
        hdrDbSQL &= ",tb1.J204402 as tb1_J204402"    '集計項目
        hdrDbSQL &= ",tb1.J204403 as tb1_J204403"    '集計項目
        hdrDbSQL &= ",tb1.J204404 as tb1_J204404"    '集計項目
        hdrDbSQL &= ",tb1.J204405 as tb1_J204405"    '集計項目
        hdrDbSQL &= ",tb1.J204406 as tb1_J204406"    '集計項目
        hdrDbSQL &= ",tb1.J204407 as tb1_J204407"    '集計項目
        hdrDbSQL &= ",tb1.J204408 as tb1_J204408"    '集計項目
        hdrDbSQL &= ",tb1.J204409 as tb1_J204409"    '集計項目
        hdrDbSQL &= ",tb1.J204501 as tb1_J204501"    '集計項目
        hdrDbSQL &= ",tb1.J204502 as tb1_J204502"    '集計項目
        hdrDbSQL &= ",tb1.J204503 as tb1_J204503"    '集計項目
        hdrDbSQL &= ",tb1.J204504 as tb1_J204504"    '集計項目
        hdrDbSQL &= ",tb1.J204505 as tb1_J204505"    '集計項目
        hdrDbSQL &= ",tb1.J204506 as tb1_J204506"    '集計項目
        hdrDbSQL &= ",tb1.J204507 as tb1_J204507"    '集計項目
        hdrDbSQL &= ",tb1.J204508 as tb1_J204508"    '集計項目
        hdrDbSQL &= ",tb1.J204509 as tb1_J204509"    '集計項目
        hdrDbSQL &= ",tb1.J2201 as tb1_J2201"
        hdrDbSQL &= ",tb1.J2205 as tb1_J2205"
        hdrDbSQL &= ",tb1.J2211 as tb1_J2211"
        hdrDbSQL &= ",tb1.J2215 as tb1_J2215"
        hdrDbSQL &= " from JISY07011 as tb1"

        ' The year is compared as a quoted literal and the prefecture as a bare number. With
        ' gikbn1 = 0 only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, every HCD whose
        ' 保険者マスタ row for the same TCD has SEL = 1 qualifies, and any other value matches nothing.
        ' HCD must also lie in 300 to 887 inclusive, and only DIV 0 rows are chosen. Example:
        ' gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 305 selects HCD 305, while 200 selects nothing because it
        ' falls outside the range.
        hdrDbSQL &= "  where" & _
                    " tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & _
                    " and " & _
                    " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and " & _
                    " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or " & _
                    "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & " = 1 " & " and   " & gikbn1.ToString & "= 1))" & _
                    " and " & _
                    " tb1.HCD between 300 and 887" & _
                    " and " & _
                    " tb1.DIV = 00 "

        Try
            ' ExecuteSql2 returns an open ODBC reader. The SELECT and every UPDATE are built by
            ' concatenating values directly into the SQL text.
            hdrObj = db.ExecuteSql2(hdrDbSQL)

            ' When no row matches, the loop is skipped and the method still returns True. True
            ' therefore means only that no error occurred, not that any row changed.
            If (hdrObj.HasRows) Then

                While hdrObj.Read()

                    '年度
                    Dim gwNENDO As New Date
                    gwNENDO = hdrObj("tb1_NENDO")

                    '集計項目（JISY081）
                    J0011To0015S = Refer2("JISY081", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & hdrObj("tb1_NENDO") & "'" & " And " & _
                                                                                             "TCD" & " = " & hdrObj("tb1_TCD") & " And " & _
                                                                                             "HCD" & " = " & hdrObj("tb1_HCD"), "")

                    ' Both JISY081 lookups key on the row's NENDO, TCD and HCD with no DIV filter.
                    ' Each passes Refer2 an expression string of column names joined by minus and
                    ' plus: the first result goes to J1021 and this one to J1031. Whatever Refer2
                    ' yields when no JISY081 row matches is the value that gets written.
                    J0031To0035S = Refer2("JISY081", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & hdrObj("tb1_NENDO") & "'" & " And " & _
                                                                                                                    "TCD" & " = " & hdrObj("tb1_TCD") & " And " & _
                                                                                                                    "HCD" & " = " & hdrObj("tb1_HCD"), "")

                    ' Each read assigns the reader's Object to Decimal through implicit
                    ' conversion. A NULL column arrives as DBNull, the conversion throws, and the
                    ' Catch below rethrows with the method name prefixed, ending the loop at that
                    ' row.
                    J1041 = hdrObj("tb1_J104101")  '費用の額の小計
                    J1042 = hdrObj("tb1_J104102")  '一部負担金 
                    J1043 = hdrObj("tb1_J104103")  '入院時食事療養費 
                    J1044 = hdrObj("tb1_J104104")  '入院時生活療養費
                    J1045 = hdrObj("tb1_J104105")  '療養病床に入院する者に係る負担額
                    J1046 = hdrObj("tb1_J104106")  '訪問看護療養費 
                    J1047 = hdrObj("tb1_J104107")  '移送費
                    J1048 = hdrObj("tb1_J104108")  '高額療養費
                    J1049 = hdrObj("tb1_J104109")  '特定長期入院者に係る標準負担額及び高額療養費

                    ' The 7-1-ハ figures come from the J1045xx block, the one after J1044xx. Keep
                    ' this block-to-variable mapping intact if columns are rearranged.
                    J1241 = hdrObj("tb1_J104501")  '費用の額の小計
                    J1242 = hdrObj("tb1_J104502")  '一部負担金 
                    J1243 = hdrObj("tb1_J104503")  '入院時食事療養費 
                    J1244 = hdrObj("tb1_J104504")  '入院時生活療養費
                    J1245 = hdrObj("tb1_J104505")  '療養病床に入院する者に係る負担額
                    J1246 = hdrObj("tb1_J104506")  '訪問看護療養費 
                    J1247 = hdrObj("tb1_J104507")  '移送費
                    J1248 = hdrObj("tb1_J104508")  '高額療養費
                    J1249 = hdrObj("tb1_J104509")  '特定長期入院者に係る標準負担額及び高額療養費

                    '小計合計
                    J1040 = J1041 +         '費用の額の小計の合計
                            J1042 +         '一部負担金 
                            J1043 +         '入院時食事療養費 
                            J1044 +         '入院時生活療養費
                            J1045 +         '療養病床に入院する者に係る負担額
                            J1046 +     '訪問看護療養費 
                            J1047 +         '移送費
                            J1048 +         '高額療養費
                            J1049       '特定長期入院者に係る標準負担額及び高額療養費

                    ' Both subtotals are plain sums, so negative stored amounts reduce them rather
                    ' than being rejected. Example: J104501 to J104509 of 1000, -200, 50, 0, 0,
                    ' 30, 0, 120, 0 give J1240 = 1000.
                    J1240 = J1241 + J1242 + J1243 + J1244 + J1245 + J1246 + J1247 + J1248 + J1249

                    '集計項目（JISY0812）
                    J0011To0015S2 = Refer2("JISY0812", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & hdrObj("tb1_NENDO") & "'" & " And " & _
                                                                                               "TCD" & " = " & hdrObj("tb1_TCD") & " And " & _
                                                                                               "HCD" & " = " & hdrObj("tb1_HCD"), "")

                    ' Same pair of expressions and the same year, prefecture and insurer key as
                    ' the JISY081 lookups, now run against JISY0812. The results go to J2021 and
                    ' J2031.
                    J0031To0035S2 = Refer2("JISY0812", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & hdrObj("tb1_NENDO") & "'" & " And " & _
                                                                                                                      "TCD" & " = " & hdrObj("tb1_TCD") & " And " & _
                                                                                                                      "HCD" & " = " & hdrObj("tb1_HCD"), "")

                    ' The 7-4 side mirrors the 7-1 side, using the J2041xx and J2045xx blocks in
                    ' place of J1041xx and J1045xx.
                    J2041 = hdrObj("tb1_J204101") '費用の額の小計
                    J2042 = hdrObj("tb1_J204102")  '一部負担金 
                    J2043 = hdrObj("tb1_J204103")  '入院時食事療養費 
                    J2044 = hdrObj("tb1_J204104")  '入院時生活療養費
                    J2045 = hdrObj("tb1_J204105")  '療養病床に入院する者に係る負担額
                    J2046 = hdrObj("tb1_J204106")  '訪問看護療養費 
                    J2047 = hdrObj("tb1_J204107")  '移送費
                    J2048 = hdrObj("tb1_J204108")  '高額療養費
                    J2049 = hdrObj("tb1_J204109")  '特定長期入院者に係る標準負担額及び高額療養費

                    J2241 = hdrObj("tb1_J204501")  '費用の額の小計
                    J2242 = hdrObj("tb1_J204502")  '一部負担金 
                    J2243 = hdrObj("tb1_J204503")  '入院時食事療養費 
                    J2244 = hdrObj("tb1_J204504")  '入院時生活療養費
                    J2245 = hdrObj("tb1_J204505")  '療養病床に入院する者に係る負担額
                    J2246 = hdrObj("tb1_J204506")  '訪問看護療養費 
                    J2247 = hdrObj("tb1_J204507")  '移送費
                    J2248 = hdrObj("tb1_J204508")  '高額療養費
                    J2249 = hdrObj("tb1_J204509")  '特定長期入院者に係る標準負担額及び高額療養費

                    '小計合計
                    J2040 = J2041 +         '費用の額の小計の合計
                            J2042 +         '一部負担金 
                            J2043 +         '入院時食事療養費 
                            J2044 +         '入院時生活療養費
                            J2045 +         '療養病床に入院する者に係る負担額
                            J2046 +     '訪問看護療養費 
                            J2047 +         '移送費
                            J2048 +         '高額療養費
                            J2049       '特定長期入院者に係る標準負担額及び高額療養費

                    ' J2240 mirrors J1240 for the J2045xx block and is stored as J2205.
                    J2240 = J2241 + J2242 + J2243 + J2244 + J2245 + J2246 + J2247 + J2248 + J2249

                    With db

                        Dim pSQL As String = ""

                        ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read for this
                        ' row. NENDO and CHKKEY are quoted as text and the others are inserted as
                        ' bare numbers. The computed J columns follow.
                        pSQL = "UPDATE JISY07011 SET "
                        pSQL += " NENDO =  '" & hdrObj("tb1_NENDO") & "'"
                        pSQL += ",TCD =  " & hdrObj("tb1_TCD")
                        pSQL += ",HCD =  " & hdrObj("tb1_HCD")
                        pSQL += ",DIV =  " & hdrObj("tb1_DIV")
                        pSQL += ",CHKKEY =  '" & hdrObj("tb1_CHKKEY") & "'"

                        pSQL &= ",J1021 =  " & J0011To0015S
                        pSQL &= ",J1031 =  " & J0031To0035S

                        ' J1201 and J1205 take the nine-item subtotals. J1211 and J1215 add the
                        ' two JISY081 results to each subtotal. Example: J1021 = 500, J1031 = 300,
                        ' J1040 = 200 and J1240 = 150 give J1211 = 1000 and J1215 = 950.
                        pSQL &= ",J1201 =  " & J1040
                        pSQL &= ",J1205 =  " & J1240

                        'J1211（J1021 + J1031 + J1201）
                        pSQL &= ",J1211 =  " & J0011To0015S + J0031To0035S + J1040

                        'J1215（J1021 + J1031 + J1205）
                        pSQL &= ",J1215 =  " & J0011To0015S + J0031To0035S + J1240


                        ' J2021 and J2031 take the JISY0812 results unchanged, with no further
                        ' arithmetic.
                        pSQL &= ",J2021 =  " & J0011To0015S2

                        pSQL &= ",J2031 =  " & J0031To0035S2


                        ' J2201 and J2205 receive the J2041xx and J2045xx subtotals of this DIV 0
                        ' row.
                        pSQL &= ",J2201 =  " & J2040
                        pSQL &= ",J2205 =  " & J2240


                        ' Unlike J1211, J2211 has a fourth term: J2201 as stored in the DIV 02 row
                        ' with the same NENDO, TCD and HCD, read by a separate Refer2 call while
                        ' this statement is built. Example: J2021 = 400, J2031 = 100, J2040 = 50
                        ' and that row's J2201 = 25 give J2211 = 575. Because the value is read at
                        ' this moment, the DIV 02 row must already hold its intended J2201.
                        pSQL &= ",J2211 =  " & J0011To0015S2 + J0031To0035S2 + J2040 + Refer2("JISY07011", "J2201", "NENDO = '" & hdrObj("tb1_NENDO") & _
                                       "' And TCD = " & hdrObj("tb1_TCD") & _
                                       " And HCD = " & hdrObj("tb1_HCD") & _
                                       " And DIV = 02", "")


                        ' J2215 follows the same pattern with J2240 and the DIV 02 row's J2205. In
                        ' the example above, J2240 = 60 and a stored J2205 of 40 give 600.
                        pSQL &= ",J2215 =  " & J0011To0015S2 + J0031To0035S2 + J2240 + Refer2("JISY07011", "J2205", "NENDO = '" & hdrObj("tb1_NENDO") & _
                                       "' And TCD = " & hdrObj("tb1_TCD") & _
                                       " And HCD = " & hdrObj("tb1_HCD") & _
                                       " And DIV = 02", "")

                        ' The UPDATE is keyed on the PKSEQ read from this row, not on year,
                        ' prefecture and insurer.
                        pSQL += " where PKSEQ = " & hdrObj("tb1_PKSEQ") & ";"


                        ' Each statement is sent as soon as it is built, one per row read. An
                        ' error from it is caught below and stops the loop.
                        .ExecuteSql(pSQL)
                    End With
                End While

            End If

            ' Reached after every selected row has been processed, or at once when none matched.
            Return True

        Catch ex As Exception
            ' Any failure from the SELECT, a Refer2 call, a conversion or an UPDATE is rethrown.
            ' The method name is prepended to the message and the original exception is kept as
            ' InnerException, so callers see an exception rather than a False result.
            Throw New Exception("J06011更51 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is closed whether the loop
            ' finished or stopped early. It is still Nothing when ExecuteSql2 threw before
            ' returning.
            If hdrObj IsNot Nothing Then
                hdrObj.Dispose()
            End If

        End Try

        Return False
    End Function
#End Region
#End Region

End Class
