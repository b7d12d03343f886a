' Carries amounts from the JISY0812 and JISY0912 rows into the HCD 888 rows of JB06011 for the
' current NENDO and TCD, then recomputes the subtotal and total columns of each updated row. An
' outer reader yields one row for each matching source HCD. For each one, the target JB06011 row
' is re-read by PKSEQ, adjusted in memory and written back with a single UPDATE. Because the
' re-read happens inside the loop, several source HCD rows that feed the same PKSEQ accumulate one
' after another rather than overwriting each other. The combined J0021 value of each source row
' decides whether its amounts land in the year-end columns or the current-year columns.
Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsField
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.HttpContext


Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every joined row has been processed, including when the outer query finds
    ''' none. Any failure is rethrown with the method name prefixed, so a caller never receives
    ''' False.
    ''' </summary>
    Public Function JB61集7() As Boolean
        Dim myTable As Odbc.OdbcDataReader = Nothing
        ' Reader for the single JB06011 row that is re-read on each pass. It is declared outside
        ' the loop so that Finally can release it if an error interrupts a pass.
        Dim TempTable As Odbc.OdbcDataReader = Nothing
        Dim result As Boolean = False

        Dim sql As String = "select "
        '業種ディレクトリより繰入する
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        ' Source amounts from JISY0812. The same fifteen columns are read from JISY0912 below, so
        ' each amount can be summed across both tables.
        sql &= ",tb2.J0021 as tb2_J0021"
        sql &= ",tb2.J0018 as tb2_J0018"
        sql &= ",tb2.J0019 as tb2_J0019"
        sql &= ",tb2.J0017 as tb2_J0017"
        sql &= ",tb2.J0025 as tb2_J0025"
        sql &= ",tb2.J0028 as tb2_J0028"
        sql &= ",tb2.J0038 as tb2_J0038"
        sql &= ",tb2.J0048 as tb2_J0048"
        sql &= ",tb2.J0049 as tb2_J0049"
        sql &= ",tb2.J0047 as tb2_J0047"
        sql &= ",tb2.J0058 as tb2_J0058"
        sql &= ",tb2.J0059 as tb2_J0059"
        sql &= ",tb2.J0057 as tb2_J0057"
        sql &= ",tb2.J0039 as tb2_J0039"
        sql &= ",tb2.J0037 as tb2_J0037"
        '業種ディレクトリより繰入する
        sql &= ",tb3.J0021 as tb3_J0021"
        sql &= ",tb3.J0018 as tb3_J0018"
        sql &= ",tb3.J0019 as tb3_J0019"
        sql &= ",tb3.J0017 as tb3_J0017"
        sql &= ",tb3.J0025 as tb3_J0025"
        sql &= ",tb3.J0028 as tb3_J0028"
        sql &= ",tb3.J0038 as tb3_J0038"
        sql &= ",tb3.J0048 as tb3_J0048"
        sql &= ",tb3.J0049 as tb3_J0049"
        sql &= ",tb3.J0047 as tb3_J0047"
        sql &= ",tb3.J0058 as tb3_J0058"
        sql &= ",tb3.J0059 as tb3_J0059"
        sql &= ",tb3.J0057 as tb3_J0057"
        sql &= ",tb3.J0039 as tb3_J0039"
        sql &= ",tb3.J0037 as tb3_J0037"

        sql &= " from JB06011 as tb1"
        ' Both joins match on NENDO and TCD only. The HCD pairing between the two source tables is
        ' imposed in the WHERE clause.
        sql &= " inner join JISY0812 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        sql &= " inner join JISY0912 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"

        ' Only the HCD 888 row of the given NENDO and TCD is a target. It is paired with every HCD
        ' from 300 to 887 that is present in both JISY tables and whose 報告マスタ row has J_ADD equal
        ' to 1. When no master row exists, the scalar subquery yields NULL, which fails the
        ' comparison and drops that HCD. NENDO is compared as quoted text and TCD as an unquoted
        ' number.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 888 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.NENDO = tb3.NENDO  and  tb1.TCD = tb3.TCD  and  tb2.HCD between 300 and 887  and  tb2.HCD = tb3.HCD  and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"
        Try
            myTable = db.ExecuteSql2(sql)
            ' With no matching rows nothing is updated, and the method still reports success.
            If myTable.HasRows Then
                'ループ
                While myTable.Read()

                    '読込（TempTable）
                    sql = "select "
                    ' These are the current stored values of the target row. They are re-read on
                    ' each pass so that amounts written by an earlier pass for the same PKSEQ are
                    ' included before new ones are added.
                    sql &= " tb1.NENDO as tb1_NENDO"
                    sql &= ",tb1.TCD as tb1_TCD"
                    sql &= ",tb1.HCD as tb1_HCD"
                    sql &= ",tb1.DIV as tb1_DIV"
                    sql &= ",tb1.CHKKEY as tb1_CHKKEY"
                    sql &= ",tb1.JB0011 as tb1_JB0011"
                    sql &= ",tb1.JB0012 as tb1_JB0012"
                    sql &= ",tb1.JB0013 as tb1_JB0013"
                    sql &= ",tb1.JB0021 as tb1_JB0021"
                    sql &= ",tb1.JB0022 as tb1_JB0022"
                    sql &= ",tb1.JB0023 as tb1_JB0023"
                    sql &= ",tb1.JB0024 as tb1_JB0024"
                    sql &= ",tb1.JB0025 as tb1_JB0025"
                    sql &= ",tb1.JB0026 as tb1_JB0026"
                    sql &= ",tb1.JB0028 as tb1_JB0028"
                    sql &= ",tb1.JB0031 as tb1_JB0031"
                    sql &= ",tb1.JB0032 as tb1_JB0032"
                    sql &= ",tb1.JB0033 as tb1_JB0033"
                    sql &= ",tb1.JB0034 as tb1_JB0034"
                    sql &= ",tb1.JB0035 as tb1_JB0035"
                    sql &= ",tb1.JB0036 as tb1_JB0036"
                    sql &= ",tb1.JB0038 as tb1_JB0038"
                    sql &= ",tb1.JB0043 as tb1_JB0043"
                    sql &= ",tb1.JB0044 as tb1_JB0044"
                    sql &= ",tb1.JB0045 as tb1_JB0045"
                    sql &= ",tb1.JB0046 as tb1_JB0046"
                    sql &= ",tb1.JB0047 as tb1_JB0047"
                    sql &= ",tb1.JB0048 as tb1_JB0048"
                    sql &= ",tb1.JB0051 as tb1_JB0051"
                    sql &= ",tb1.JB0052 as tb1_JB0052"
                    sql &= ",tb1.JB0053 as tb1_JB0053"
                    sql &= ",tb1.JB0054 as tb1_JB0054"
                    sql &= ",tb1.JB0055 as tb1_JB0055"
                    sql &= ",tb1.JB0056 as tb1_JB0056"
                    sql &= ",tb1.JB0057 as tb1_JB0057"
                    sql &= ",tb1.JB0058 as tb1_JB0058"
                    sql &= ",tb1.JB0061 as tb1_JB0061"
                    sql &= ",tb1.JB0062 as tb1_JB0062"
                    sql &= ",tb1.JB0063 as tb1_JB0063"
                    sql &= ",tb1.JB0064 as tb1_JB0064"
                    sql &= ",tb1.JB0065 as tb1_JB0065"
                    sql &= ",tb1.JB0066 as tb1_JB0066"
                    sql &= ",tb1.JB0067 as tb1_JB0067"
                    sql &= ",tb1.JB0068 as tb1_JB0068"
                    sql &= ",tb1.JB0071 as tb1_JB0071"
                    sql &= ",tb1.JB0072 as tb1_JB0072"
                    sql &= ",tb1.JB0073 as tb1_JB0073"
                    sql &= ",tb1.JB0081 as tb1_JB0081"
                    sql &= ",tb1.JB0082 as tb1_JB0082"
                    sql &= ",tb1.JB0083 as tb1_JB0083"
                    sql &= ",tb1.JB0091 as tb1_JB0091"
                    sql &= ",tb1.JB0092 as tb1_JB0092"
                    sql &= ",tb1.JB0093 as tb1_JB0093"
                    sql &= " from JB06011 as tb1"
                    ' The PKSEQ comes from the outer query over the same table, so this lookup
                    ' targets exactly the 888 row that was joined.
                    sql &= " where PKSEQ = " & myTable("tb1_PKSEQ") & ";"
                    TempTable = db.ExecuteSql2(sql)
                    ' The result of Read is not checked. If the row is absent, the first column
                    ' access raises an error, which the Catch below wraps.
                    TempTable.Read()

                    ' The combined J0021 of both source tables is the switch for every conditional
                    ' below. When it is zero, the source amounts are added to JB0011 through
                    ' JB0013 and JB0043 through JB0048. When it is nonzero, they are added to
                    ' JB0021 through JB0028 and JB0051 through JB0058, and the other group keeps
                    ' its stored value.
                    Dim w_J0021 As Decimal = myTable("tb2_J0021") + myTable("tb3_J0021")	'比率分子千円
                    ' For example, tb2_J0021 = 0 and tb3_J0021 = 0 give w_J0021 = 0. With stored
                    ' JB0011 = 100, tb2_J0018 = 5 and tb3_J0018 = 7, the result is 112, while
                    ' w_JB0021 keeps its stored value. IIf evaluates both branches whatever the
                    ' condition, so every column used in either branch must hold a value that
                    ' converts to a number.
                    Dim w_JB0011 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0011") + myTable("tb2_J0018") + myTable("tb3_J0018"), TempTable("tb1_JB0011"))	'年度末残高（一般会計）
                    Dim w_JB0012 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0012") + myTable("tb2_J0019") + myTable("tb3_J0019"), TempTable("tb1_JB0012"))	'年度末残高（公営事業会計）
                    Dim w_JB0013 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0013") + myTable("tb2_J0017") + myTable("tb3_J0017"), TempTable("tb1_JB0013"))	'年度末残高（小計）
                    ' These lines mirror the three above: the same J0018, J0019 and J0017 amounts
                    ' go here when w_J0021 is nonzero. As a result, each amount is added to
                    ' exactly one of the two groups.
                    Dim w_JB0021 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0021") + myTable("tb2_J0018") + myTable("tb3_J0018"), TempTable("tb1_JB0021"))	'当年度一般会計分（一般会計）
                    Dim w_JB0022 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0022") + myTable("tb2_J0019") + myTable("tb3_J0019"), TempTable("tb1_JB0022"))	'当年度一般会計分（公営事業会計）
                    Dim w_JB0023 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0023") + myTable("tb2_J0017") + myTable("tb3_J0017"), TempTable("tb1_JB0023"))	'当年度一般会計分（小計）
                    ' Adds the difference between J0021 and J0025 from each source table. For
                    ' example, tb2 30 and 10 plus tb3 20 and 5 make w_J0021 = 50, which is
                    ' nonzero, so the stored JB0024 grows by 20 + 15 = 35.
                    Dim w_JB0024 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0024") + (myTable("tb2_J0021") - myTable("tb2_J0025")) + (myTable("tb3_J0021") - myTable("tb3_J0025")), TempTable("tb1_JB0024"))	'当年度一般会計分（割引後額）
                    ' The source rows never adjust this value. It is carried through only so that
                    ' JB0035 is rewritten with its stored value.
                    Dim w_JB0025 As Decimal = TempTable("tb1_JB0025")	'うち分賦償還等相当額分
                    Dim w_JB0026 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0026") + myTable("tb2_J0028") + myTable("tb3_J0028"), TempTable("tb1_JB0026"))	'うち公共用地分
                    Dim w_JB0028 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0028") + myTable("tb2_J0038") + myTable("tb3_J0038"), TempTable("tb1_JB0028"))	'うち会計間相殺分
                    Dim w_JB0043 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0043") + myTable("tb2_J0048") + myTable("tb3_J0048"), TempTable("tb1_JB0043"))	'前年度償還額（一般会計）
                    Dim w_JB0044 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0044") + myTable("tb2_J0049") + myTable("tb3_J0049"), TempTable("tb1_JB0044"))	'前年度償還額（公営事業会計）
                    Dim w_JB0045 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0045") + myTable("tb2_J0047") + myTable("tb3_J0047"), TempTable("tb1_JB0045"))	'前年度償還額（その他）
                    Dim w_JB0046 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0046") + myTable("tb2_J0058") + myTable("tb3_J0058"), TempTable("tb1_JB0046"))	'当年度償還額（一般会計）
                    Dim w_JB0047 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0047") + myTable("tb2_J0059") + myTable("tb3_J0059"), TempTable("tb1_JB0047"))	'当年度償還額（公営事業会計）
                    Dim w_JB0048 As Decimal = IIf(w_J0021 = 0, TempTable("tb1_JB0048") + myTable("tb2_J0057") + myTable("tb3_J0057"), TempTable("tb1_JB0048"))	'当年度償還額（その他）
                    ' J0039 and J0037 have no zero-branch counterpart, so when w_J0021 is zero
                    ' these two amounts are not carried into any column.
                    Dim w_JB0051 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0051") + myTable("tb2_J0039") + myTable("tb3_J0039"), TempTable("tb1_JB0051"))	'前年度償還額のうち分賦償還等相当額（一般会計）
                    Dim w_JB0052 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0052") + myTable("tb2_J0037") + myTable("tb3_J0037"), TempTable("tb1_JB0052"))	'前年度償還額のうち分賦償還等相当額（その他）
                    Dim w_JB0053 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0053") + myTable("tb2_J0048") + myTable("tb3_J0048"), TempTable("tb1_JB0053"))	'前年度償還額のうち当年度一般会計分（一般会計）
                    Dim w_JB0054 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0054") + myTable("tb2_J0049") + myTable("tb3_J0049"), TempTable("tb1_JB0054"))	'前年度償還額のうち当年度一般会計分（公営事業会計）
                    Dim w_JB0055 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0055") + myTable("tb2_J0047") + myTable("tb3_J0047"), TempTable("tb1_JB0055"))	'前年度償還額のう当年度一般会計分（その他）
                    Dim w_JB0056 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0056") + myTable("tb2_J0058") + myTable("tb3_J0058"), TempTable("tb1_JB0056"))	'当年度償還額のうち当年度一般会計分（一般会計）
                    Dim w_JB0057 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0057") + myTable("tb2_J0059") + myTable("tb3_J0059"), TempTable("tb1_JB0057"))	'当年度償還額のうち当年度一般会計分（公営事業会計）
                    Dim w_JB0058 As Decimal = IIf(w_J0021 <> 0, TempTable("tb1_JB0058") + myTable("tb2_J0057") + myTable("tb3_J0057"), TempTable("tb1_JB0058"))	'当年度償還額のう当年度一般会計分（その他）

                    ' wa through wf hold the same sums that are stored as JB0071 through JB0083.
                    ' They are kept as variables so that the grand totals JB0091 through JB0093
                    ' can be built from them.
                    Dim wa As Decimal = w_JB0011 + w_JB0043 + w_JB0046	'民間等借入金（合計）（一般会計）前年度実績▲1
                    Dim wb As Decimal = w_JB0012 + w_JB0044 + w_JB0047	'民間等借入金（合計）（公営事業会計）前年度実績▲1
                    Dim wc As Decimal = w_JB0013 + w_JB0045 + w_JB0048	'民間等借入金（合計）（その他）前年度実績▲1
                    Dim wd As Decimal = w_JB0021 + w_JB0026 + w_JB0028 + w_JB0053 + w_JB0056	'民間等借入金（内訳）（一般会計）本年度実績▲1
                    Dim we As Decimal = w_JB0022 + w_JB0051 + w_JB0054 + w_JB0057	'民間等借入金（内訳）（公営事業会計）本年度実績▲1
                    Dim wf As Decimal = w_JB0023 + w_JB0052 + w_JB0055 + w_JB0058	'民間等借入金（内訳）（その他）本年度実績▲1

                    '更新（JB06011）
                    sql = "UPDATE JB06011 SET "
                    ' These assignments recompute the same expressions as the w_ variables instead
                    ' of reusing them. Any change to a declaration above must therefore be
                    ' repeated here, or the stored base column will disagree with the totals
                    ' derived from the variable.
                    sql &= " JB0011 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0011") + myTable("tb2_J0018") + myTable("tb3_J0018"), TempTable("tb1_JB0011"))
                    sql &= ",JB0012 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0012") + myTable("tb2_J0019") + myTable("tb3_J0019"), TempTable("tb1_JB0012"))
                    sql &= ",JB0013 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0013") + myTable("tb2_J0017") + myTable("tb3_J0017"), TempTable("tb1_JB0013"))
                    sql &= ",JB0021 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0021") + myTable("tb2_J0018") + myTable("tb3_J0018"), TempTable("tb1_JB0021"))
                    sql &= ",JB0022 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0022") + myTable("tb2_J0019") + myTable("tb3_J0019"), TempTable("tb1_JB0022"))
                    sql &= ",JB0023 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0023") + myTable("tb2_J0017") + myTable("tb3_J0017"), TempTable("tb1_JB0023"))
                    sql &= ",JB0024 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0024") + (myTable("tb2_J0021") - myTable("tb2_J0025")) + (myTable("tb3_J0021") - myTable("tb3_J0025")), TempTable("tb1_JB0024"))
                    sql &= ",JB0026 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0026") + myTable("tb2_J0028") + myTable("tb3_J0028"), TempTable("tb1_JB0026"))
                    sql &= ",JB0028 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0028") + myTable("tb2_J0038") + myTable("tb3_J0038"), TempTable("tb1_JB0028"))
                    ' Each subtotal adds the adjusted year-end and current-year amounts. For
                    ' example, w_JB0011 = 112 and w_JB0021 = 40 store 152 in JB0031.
                    sql &= ",JB0031 =  " & w_JB0011 + w_JB0021
                    sql &= ",JB0032 =  " & w_JB0012 + w_JB0022
                    sql &= ",JB0033 =  " & w_JB0013 + w_JB0023
                    sql &= ",JB0034 =  " & w_JB0024
                    ' JB0035 receives the unchanged stored JB0025, while JB0036 and JB0038 mirror
                    ' the possibly adjusted JB0026 and JB0028.
                    sql &= ",JB0035 =  " & w_JB0025
                    sql &= ",JB0036 =  " & w_JB0026
                    sql &= ",JB0038 =  " & w_JB0028

                    sql &= ",JB0043 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0043") + myTable("tb2_J0048") + myTable("tb3_J0048"), TempTable("tb1_JB0043"))
                    sql &= ",JB0044 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0044") + myTable("tb2_J0049") + myTable("tb3_J0049"), TempTable("tb1_JB0044"))
                    sql &= ",JB0045 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0045") + myTable("tb2_J0047") + myTable("tb3_J0047"), TempTable("tb1_JB0045"))
                    sql &= ",JB0046 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0046") + myTable("tb2_J0058") + myTable("tb3_J0058"), TempTable("tb1_JB0046"))
                    sql &= ",JB0047 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0047") + myTable("tb2_J0059") + myTable("tb3_J0059"), TempTable("tb1_JB0047"))
                    sql &= ",JB0048 =  " & IIf(w_J0021 = 0, TempTable("tb1_JB0048") + myTable("tb2_J0057") + myTable("tb3_J0057"), TempTable("tb1_JB0048"))
                    sql &= ",JB0051 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0051") + myTable("tb2_J0039") + myTable("tb3_J0039"), TempTable("tb1_JB0051"))
                    sql &= ",JB0052 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0052") + myTable("tb2_J0037") + myTable("tb3_J0037"), TempTable("tb1_JB0052"))
                    sql &= ",JB0053 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0053") + myTable("tb2_J0048") + myTable("tb3_J0048"), TempTable("tb1_JB0053"))
                    sql &= ",JB0054 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0054") + myTable("tb2_J0049") + myTable("tb3_J0049"), TempTable("tb1_JB0054"))
                    sql &= ",JB0055 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0055") + myTable("tb2_J0047") + myTable("tb3_J0047"), TempTable("tb1_JB0055"))
                    sql &= ",JB0056 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0056") + myTable("tb2_J0058") + myTable("tb3_J0058"), TempTable("tb1_JB0056"))
                    sql &= ",JB0057 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0057") + myTable("tb2_J0059") + myTable("tb3_J0059"), TempTable("tb1_JB0057"))
                    sql &= ",JB0058 =  " & IIf(w_J0021 <> 0, TempTable("tb1_JB0058") + myTable("tb2_J0057") + myTable("tb3_J0057"), TempTable("tb1_JB0058"))

                    ' JB0061 and JB0062 copy the adjusted JB0051 and JB0052, which have no
                    ' zero-branch partner to add.
                    sql &= ",JB0061 =  " & w_JB0051
                    sql &= ",JB0062 =  " & w_JB0052
                    ' Each of these columns pairs a zero-branch column with its nonzero-branch
                    ' counterpart. Because only one of the two was adjusted on this pass, the sum
                    ' includes the new amount whichever branch was chosen.
                    sql &= ",JB0063 =  " & w_JB0043 + w_JB0053
                    sql &= ",JB0064 =  " & w_JB0044 + w_JB0054
                    sql &= ",JB0065 =  " & w_JB0045 + w_JB0055
                    sql &= ",JB0066 =  " & w_JB0046 + w_JB0056
                    sql &= ",JB0067 =  " & w_JB0047 + w_JB0057
                    sql &= ",JB0068 =  " & w_JB0048 + w_JB0058
                    ' Same values as wa, wb and wc.
                    sql &= ",JB0071 =  " & w_JB0011 + w_JB0043 + w_JB0046
                    sql &= ",JB0072 =  " & w_JB0012 + w_JB0044 + w_JB0047
                    sql &= ",JB0073 =  " & w_JB0013 + w_JB0045 + w_JB0048
                    ' Same values as wd, we and wf.
                    sql &= ",JB0081 =  " & w_JB0021 + w_JB0026 + w_JB0028 + w_JB0053 + w_JB0056
                    sql &= ",JB0082 =  " & w_JB0022 + w_JB0051 + w_JB0054 + w_JB0057
                    sql &= ",JB0083 =  " & w_JB0023 + w_JB0052 + w_JB0055 + w_JB0058
                    ' The grand totals combine both groups. For example, wa = 150 and wd = 60 give
                    ' JB0091 = 210.
                    sql &= ",JB0091 =  " & wa + wd
                    sql &= ",JB0092 =  " & wb + we
                    sql &= ",JB0093 =  " & wc + wf

                    ' The update is keyed by PKSEQ alone, so only the row read at the top of this
                    ' pass changes.
                    sql &= " where PKSEQ = " & myTable("tb1_PKSEQ") & ";"
                    ' The write completes before the next outer row is read, so a later pass for
                    ' the same PKSEQ sees these values when it re-reads.
                    db.ExecuteSql(sql)
                    ' Each pass releases its reader so that the next pass can assign a fresh one.
                    TempTable.Dispose()

                End While
            End If
            result = True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception for the caller.
            Throw New Exception("JB61集7 " & ex.Message, ex)
        Finally
            ' Releases whichever reader is still held when an error stops the loop partway through
            ' a pass.
            If TempTable IsNot Nothing Then
                TempTable.Dispose()
            End If
            If myTable IsNot Nothing Then
                myTable.Dispose()
            End If
        End Try
        Return result

    End Function
End Class
