' Rolls the figures of JISY08A and JISY08B into the HCD 888 row of JB06011 for the year in gﾈﾝﾄﾞ
' and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One outer query pairs that target row with each HCD from 300 to
' 887 that is in both source tables and flagged J_ADD = 1 in 報告マスタ. For each pair, the target row
' is read again by PKSEQ, the source amounts are added onto it, and the row is written back with
' an UPDATE, so each pass builds on the one before. Whether J0021 summed over both tables is zero
' decides which group of columns takes the amounts: JB0011–JB0013 and JB0043–JB0048, or
' JB0021–JB0028 and JB0051–JB0058. The subtotal and total columns JB0031–JB0093 are then filled
' from those groups. Option Strict Off lets the Object values from the readers and from IIf be
' added and turned into Decimal without casts.
Option Strict Off

Imports System.Web.HttpContext
Imports System.Data.Odbc

Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports Microsoft.Reporting.WebForms


Partial Public Class ClsSumm

    ''' <summary>
    ''' Source amounts are added onto what JB06011 already holds, so a second call for the same year
    ''' and TCD adds them again. A normal return always passes the RetBool = True step, and any
    ''' failure is rethrown rather than returned, so callers see True or an exception.
    ''' </summary>
    Public Function JB61集85() As Boolean
        ' IDR1 holds the outer join and IDR2 the re-read target row. Both are declared outside the
        ' Try so the Finally block can dispose whichever is still open.
        Dim IDR1 As OdbcDataReader = Nothing
        Dim IDR2 As OdbcDataReader = Nothing
        Dim RetBool As Boolean = False

        Dim strSQL As String

        'JB06011 集計先 １行
        strSQL = "select "
        ' PKSEQ is the only tb1 column taken here. The inner query reads the rest of the row
        ' fresh, so that amounts written by earlier passes are seen.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb2.J0021 as tb2_J0021"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0025 as tb2_J0025"
        strSQL &= ",tb2.J0028 as tb2_J0028"
        strSQL &= ",tb2.J0038 as tb2_J0038"
        strSQL &= ",tb2.J0048 as tb2_J0048"
        strSQL &= ",tb2.J0049 as tb2_J0049"
        strSQL &= ",tb2.J0047 as tb2_J0047"
        strSQL &= ",tb2.J0058 as tb2_J0058"
        strSQL &= ",tb2.J0059 as tb2_J0059"
        strSQL &= ",tb2.J0057 as tb2_J0057"
        strSQL &= ",tb2.J0039 as tb2_J0039"
        strSQL &= ",tb2.J0037 as tb2_J0037"

        ' These are the same fifteen columns as from tb2. Every tb2 value below is always added
        ' together with its tb3 counterpart.
        strSQL &= ",tb3.J0021 as tb3_J0021"
        strSQL &= ",tb3.J0018 as tb3_J0018"
        strSQL &= ",tb3.J0019 as tb3_J0019"
        strSQL &= ",tb3.J0017 as tb3_J0017"
        strSQL &= ",tb3.J0025 as tb3_J0025"
        strSQL &= ",tb3.J0028 as tb3_J0028"
        strSQL &= ",tb3.J0038 as tb3_J0038"
        strSQL &= ",tb3.J0048 as tb3_J0048"
        strSQL &= ",tb3.J0049 as tb3_J0049"
        strSQL &= ",tb3.J0047 as tb3_J0047"
        strSQL &= ",tb3.J0058 as tb3_J0058"
        strSQL &= ",tb3.J0059 as tb3_J0059"
        strSQL &= ",tb3.J0057 as tb3_J0057"
        strSQL &= ",tb3.J0039 as tb3_J0039"
        strSQL &= ",tb3.J0037 as tb3_J0037"

        strSQL &= " from JB06011 as tb1"

        ' Both joins are inner joins. A year and TCD with no rows in either source table gives no
        ' result rows, and nothing is updated.
        strSQL &= " inner join JISY08A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " inner join JISY08B as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"

        ' tb1 is fixed to HCD 888, and tb2 and tb3 must share one HCD in 300–887, so each result
        ' row pairs the 888 row with one source HCD. If 報告マスタ has no row for that TCD and HCD, the
        ' subquery yields NULL, which fails "= 1", so that HCD is left out. gﾈﾝﾄﾞ is quoted as
        ' text and the TCD goes in as a bare number.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                  " and  tb1.HCD = 888 and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD" &
                  "  and  tb1.NENDO = tb3.NENDO" &
                  "  and  tb1.TCD = tb3.TCD" &
                  "  and  tb2.HCD between 300 and 887" &
                  "  and  tb2.HCD = tb3.HCD" &
                  "  and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"

        Try
            'レコード取得
            IDR1 = db.ExecuteSql2(strSQL)

            ' With no matching rows, no UPDATE runs and the method still returns True.
            If IDR1.HasRows = True Then
                Do While IDR1.Read

                    ' The row is read inside the loop so that, when several outer rows name the
                    ' same PKSEQ, each pass starts from the values the previous UPDATE stored
                    ' rather than from stale ones.
                    strSQL = "select "
                    strSQL &= " tb1.NENDO as tb1_NENDO"
                    strSQL &= ",tb1.TCD as tb1_TCD"
                    strSQL &= ",tb1.HCD as tb1_HCD"
                    strSQL &= ",tb1.DIV as tb1_DIV"
                    strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"

                    strSQL &= ",tb1.JB0011 as tb1_JB0011"
                    strSQL &= ",tb1.JB0012 as tb1_JB0012"
                    strSQL &= ",tb1.JB0013 as tb1_JB0013"
                    strSQL &= ",tb1.JB0021 as tb1_JB0021"
                    strSQL &= ",tb1.JB0022 as tb1_JB0022"
                    strSQL &= ",tb1.JB0023 as tb1_JB0023"
                    strSQL &= ",tb1.JB0024 as tb1_JB0024"
                    strSQL &= ",tb1.JB0025 as tb1_JB0025"
                    strSQL &= ",tb1.JB0026 as tb1_JB0026"
                    strSQL &= ",tb1.JB0028 as tb1_JB0028"
                    strSQL &= ",tb1.JB0031 as tb1_JB0031"
                    strSQL &= ",tb1.JB0032 as tb1_JB0032"
                    strSQL &= ",tb1.JB0033 as tb1_JB0033"
                    strSQL &= ",tb1.JB0034 as tb1_JB0034"
                    strSQL &= ",tb1.JB0035 as tb1_JB0035"
                    strSQL &= ",tb1.JB0036 as tb1_JB0036"
                    strSQL &= ",tb1.JB0038 as tb1_JB0038"
                    strSQL &= ",tb1.JB0043 as tb1_JB0043"
                    strSQL &= ",tb1.JB0044 as tb1_JB0044"
                    strSQL &= ",tb1.JB0045 as tb1_JB0045"
                    strSQL &= ",tb1.JB0046 as tb1_JB0046"
                    strSQL &= ",tb1.JB0047 as tb1_JB0047"
                    strSQL &= ",tb1.JB0048 as tb1_JB0048"
                    strSQL &= ",tb1.JB0051 as tb1_JB0051"
                    strSQL &= ",tb1.JB0052 as tb1_JB0052"
                    strSQL &= ",tb1.JB0053 as tb1_JB0053"
                    strSQL &= ",tb1.JB0054 as tb1_JB0054"
                    strSQL &= ",tb1.JB0055 as tb1_JB0055"
                    strSQL &= ",tb1.JB0056 as tb1_JB0056"
                    strSQL &= ",tb1.JB0057 as tb1_JB0057"
                    strSQL &= ",tb1.JB0058 as tb1_JB0058"
                    strSQL &= ",tb1.JB0061 as tb1_JB0061"
                    strSQL &= ",tb1.JB0062 as tb1_JB0062"
                    strSQL &= ",tb1.JB0063 as tb1_JB0063"
                    strSQL &= ",tb1.JB0064 as tb1_JB0064"
                    strSQL &= ",tb1.JB0065 as tb1_JB0065"
                    strSQL &= ",tb1.JB0066 as tb1_JB0066"
                    strSQL &= ",tb1.JB0067 as tb1_JB0067"
                    strSQL &= ",tb1.JB0068 as tb1_JB0068"
                    strSQL &= ",tb1.JB0071 as tb1_JB0071"
                    strSQL &= ",tb1.JB0072 as tb1_JB0072"
                    strSQL &= ",tb1.JB0073 as tb1_JB0073"
                    strSQL &= ",tb1.JB0081 as tb1_JB0081"
                    strSQL &= ",tb1.JB0082 as tb1_JB0082"
                    strSQL &= ",tb1.JB0083 as tb1_JB0083"
                    strSQL &= ",tb1.JB0091 as tb1_JB0091"
                    strSQL &= ",tb1.JB0092 as tb1_JB0092"
                    strSQL &= ",tb1.JB0093 as tb1_JB0093"

                    strSQL &= " from JB06011 as tb1"

                    strSQL &= " where PKSEQ = " & IDR1("tb1_PKSEQ") & ";"
                    'レコード取得
                    IDR2 = db.ExecuteSql2(strSQL)
                    ' The Boolean from Read is not checked and the columns are used straight away,
                    ' so the row with this PKSEQ must exist.
                    IDR2.Read()
                    ' This sum chooses the branch for every column below. J0021 of 0 and 0 gives
                    ' 0, and so do 100 and -100, so both cases take the "= 0" path.
                    Dim T_JIKO_GK As Decimal = IDR1("tb2_J0021") + IDR1("tb3_J0021")

                    ' On the zero branch, J0018, J0019 and J0017 from both tables are added to
                    ' JB0011–JB0013; otherwise those columns keep their values. For example,
                    ' JB0011 = 5 with J0018 values of 2 and 1 becomes 8. IIf always evaluates both
                    ' branches, so every column named in it is read either way.
                    Dim SOU_JIGYOUSYO_SU As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0011") + IDR1("tb2_J0018") + IDR1("tb3_J0018"), _
                             IDR2("tb1_JB0011"))
                    Dim SOU_RYOUYOU_KYUUFU As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0012") + IDR1("tb2_J0019") + IDR1("tb3_J0019"), _
                             IDR2("tb1_JB0012"))
                    Dim SOU_J015 As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0013") + IDR1("tb2_J0017") + IDR1("tb3_J0017"), _
                             IDR2("tb1_JB0013"))

                    ' These are the same source columns as above, sent to JB0021–JB0023 on the
                    ' non-zero branch. On each pass exactly one of the two groups grows.
                    Dim SOU_JIGYOUSYO_SU_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0021") + IDR1("tb2_J0018") + IDR1("tb3_J0018"), _
                             IDR2("tb1_JB0021"))
                    Dim SOU_RYOUYOU_KYUUFU_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0022") + IDR1("tb2_J0019") + IDR1("tb3_J0019"), _
                             IDR2("tb1_JB0022"))
                    Dim SOU_J015_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0023") + IDR1("tb2_J0017") + IDR1("tb3_J0017"), _
                             IDR2("tb1_JB0023"))

                    ' JB0024 gains J0021 minus J0025 from each table. For example, JB0024 = 200
                    ' with tb2 100 − 30 and tb3 50 − 10 gives 200 + 70 + 40 = 310.
                    Dim T_JIKO_KEI As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0024") + (IDR1("tb2_J0021") - IDR1("tb2_J0025")) + (IDR1("tb3_J0021") - IDR1("tb3_J0025")), _
                             IDR2("tb1_JB0024"))
                    ' JB0025 never receives source amounts. Its stored value is copied unchanged
                    ' into JB0035.
                    Dim T_JIKO_KEI_NEN As Decimal = IDR2("tb1_JB0025")
                    ' J0028 feeds JB0026 and J0038 feeds JB0028, only on the non-zero branch.
                    Dim T_JIKO_KEI_SONOTA As Decimal = IIf(T_JIKO_GK <> 0, _
                                              IDR2("tb1_JB0026") + IDR1("tb2_J0028") + IDR1("tb3_J0028"), _
                             IDR2("tb1_JB0026"))

                    Dim KOU_JI_SOU_J038 As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0028") + IDR1("tb2_J0038") + IDR1("tb3_J0038"), _
                             IDR2("tb1_JB0028"))

                    ' J0048, J0049, J0047, J0058, J0059 and J0057 go to JB0043–JB0048 on the zero
                    ' branch. The matching _GK variables below send the same values to
                    ' JB0053–JB0058 on the non-zero branch.
                    Dim KYUUYO_FOR_J048 As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0043") + IDR1("tb2_J0048") + IDR1("tb3_J0048"), _
                             IDR2("tb1_JB0043"))
                    Dim ZIDOU_FOR_J049 As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0044") + IDR1("tb2_J0049") + IDR1("tb3_J0049"), _
                             IDR2("tb1_JB0044"))
                    Dim STAFF_FOR_J047 As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0045") + IDR1("tb2_J0047") + IDR1("tb3_J0047"), _
                             IDR2("tb1_JB0045"))

                    Dim KYUUYO_JI_J058 As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0046") + IDR1("tb2_J0058") + IDR1("tb3_J0058"), _
                             IDR2("tb1_JB0046"))
                    Dim ZIDOU_JI_J059 As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0047") + IDR1("tb2_J0059") + IDR1("tb3_J0059"), _
                             IDR2("tb1_JB0047"))
                    Dim STAFF_JI_J057 As Decimal = IIf(T_JIKO_GK = 0, _
                             IDR2("tb1_JB0048") + IDR1("tb2_J0057") + IDR1("tb3_J0057"), _
                             IDR2("tb1_JB0048"))

                    ' J0039 and J0037 are added only on the non-zero branch, into JB0051 and
                    ' JB0052. No zero-branch column takes them.
                    Dim GENKA_SYOKUIN_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0051") + IDR1("tb2_J0039") + IDR1("tb3_J0039"), _
                             IDR2("tb1_JB0051"))
                    Dim JIKO_TAKA_J037 As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0052") + IDR1("tb2_J0037") + IDR1("tb3_J0037"), _
                             IDR2("tb1_JB0052"))
                    Dim KYUUYO_FOR_J048_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0053") + IDR1("tb2_J0048") + IDR1("tb3_J0048"), _
                             IDR2("tb1_JB0053"))
                    Dim ZIDOU_FOR_J049_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0054") + IDR1("tb2_J0049") + IDR1("tb3_J0049"), _
                             IDR2("tb1_JB0054"))
                    Dim STAFF_FOR_J047_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0055") + IDR1("tb2_J0047") + IDR1("tb3_J0047"), _
                             IDR2("tb1_JB0055"))
                    Dim KYUUYO_JI_J058_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0056") + IDR1("tb2_J0058") + IDR1("tb3_J0058"), _
                             IDR2("tb1_JB0056"))
                    Dim ZIDOU_JI_J059_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0057") + IDR1("tb2_J0059") + IDR1("tb3_J0059"), _
                             IDR2("tb1_JB0057"))
                    Dim STAFF_JI_J057_GK As Decimal = IIf(T_JIKO_GK <> 0, _
                             IDR2("tb1_JB0058") + IDR1("tb2_J0057") + IDR1("tb3_J0057"), _
                             IDR2("tb1_JB0058"))
                    ' These are three stream totals (I, F, B) over the zero-branch group only: the
                    ' JB0011-type figure plus its J048/J058-type, J049/J059-type or J047/J057-type
                    ' counterparts. The same sums are written to JB0071–JB0073.
                    Dim SOU_SUU_I As Decimal = SOU_JIGYOUSYO_SU + KYUUYO_FOR_J048 + KYUUYO_JI_J058
                    Dim SOU_SUU_F As Decimal = SOU_RYOUYOU_KYUUFU + ZIDOU_FOR_J049 + ZIDOU_JI_J059
                    Dim SOU_SUU_B As Decimal = SOU_J015 + STAFF_FOR_J047 + STAFF_JI_J057

                    Dim SOU_JIKO_TOTAL_GK_I As Decimal = _
                          SOU_JIGYOUSYO_SU_GK + T_JIKO_KEI_SONOTA + KOU_JI_SOU_J038 + _
                          KYUUYO_FOR_J048_GK + KYUUYO_JI_J058_GK
                    Dim SOU_JIKO_TOTAL_GK_F As Decimal = _
                          SOU_RYOUYOU_KYUUFU_GK + GENKA_SYOKUIN_GK + _
                          ZIDOU_FOR_J049_GK + ZIDOU_JI_J059_GK
                    Dim SOU_JIKO_TOTAL_GK_B As Decimal = _
                          SOU_J015_GK + JIKO_TAKA_J037 + _
                          STAFF_FOR_J047_GK + STAFF_JI_J057_GK

                    'UPDATE
                    strSQL = "UPDATE JB06011 SET "

                    ' The SET expressions repeat the IIf formulas above and so match the
                    ' variables. Any change to a formula must be made in both places, or a stored
                    ' column and the totals built from its variable will disagree.
                    strSQL &= " JB0011 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0011") + IDR1("tb2_J0018") + IDR1("tb3_J0018"), _
                        IDR2("tb1_JB0011"))
                    strSQL &= ",JB0012 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0012") + IDR1("tb2_J0019") + IDR1("tb3_J0019"), _
                        IDR2("tb1_JB0012"))
                    strSQL &= ",JB0013 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0013") + IDR1("tb2_J0017") + IDR1("tb3_J0017"), _
                        IDR2("tb1_JB0013"))
                    strSQL &= ",JB0021 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0021") + IDR1("tb2_J0018") + IDR1("tb3_J0018"), _
                        IDR2("tb1_JB0021"))
                    strSQL &= ",JB0022 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0022") + IDR1("tb2_J0019") + IDR1("tb3_J0019"), _
                        IDR2("tb1_JB0022"))
                    strSQL &= ",JB0023 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0023") + IDR1("tb2_J0017") + IDR1("tb3_J0017"), _
                        IDR2("tb1_JB0023"))
                    strSQL &= ",JB0024 =  " & IIf(T_JIKO_GK <> 0, _
                              IDR2("tb1_JB0024") + (IDR1("tb2_J0021") - IDR1("tb2_J0025")) + (IDR1("tb3_J0021") - IDR1("tb3_J0025")), _
                              IDR2("tb1_JB0024"))
                    strSQL &= ",JB0026 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0026") + IDR1("tb2_J0028") + IDR1("tb3_J0028"), _
                        IDR2("tb1_JB0026"))

                    strSQL &= ",JB0028 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0028") + IDR1("tb2_J0038") + IDR1("tb3_J0038"), _
                        IDR2("tb1_JB0028"))
                    ' Each of these adds a zero-group column to its non-zero counterpart. For
                    ' example, a new JB0011 of 8 and a new JB0021 of 3 give JB0031 = 11.
                    strSQL &= ",JB0031 =  " & SOU_JIGYOUSYO_SU + SOU_JIGYOUSYO_SU_GK
                    strSQL &= ",JB0032 =  " & SOU_RYOUYOU_KYUUFU + SOU_RYOUYOU_KYUUFU_GK
                    strSQL &= ",JB0033 =  " & SOU_J015 + SOU_J015_GK
                    ' JB0034, JB0036 and JB0038 repeat the new JB0024, JB0026 and JB0028. JB0035
                    ' takes the unchanged JB0025.
                    strSQL &= ",JB0034 =  " & T_JIKO_KEI
                    strSQL &= ",JB0035 =  " & T_JIKO_KEI_NEN
                    strSQL &= ",JB0036 =  " & T_JIKO_KEI_SONOTA
                    strSQL &= ",JB0038 =  " & KOU_JI_SOU_J038
                    strSQL &= ",JB0043 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0043") + IDR1("tb2_J0048") + IDR1("tb3_J0048"), _
                        IDR2("tb1_JB0043"))
                    strSQL &= ",JB0044 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0044") + IDR1("tb2_J0049") + IDR1("tb3_J0049"), _
                        IDR2("tb1_JB0044"))
                    strSQL &= ",JB0045 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0045") + IDR1("tb2_J0047") + IDR1("tb3_J0047"), _
                        IDR2("tb1_JB0045"))
                    strSQL &= ",JB0046 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0046") + IDR1("tb2_J0058") + IDR1("tb3_J0058"), _
                        IDR2("tb1_JB0046"))
                    strSQL &= ",JB0047 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0047") + IDR1("tb2_J0059") + IDR1("tb3_J0059"), _
                        IDR2("tb1_JB0047"))
                    strSQL &= ",JB0048 =  " & IIf(T_JIKO_GK = 0, _
                        IDR2("tb1_JB0048") + IDR1("tb2_J0057") + IDR1("tb3_J0057"), _
                        IDR2("tb1_JB0048"))
                    strSQL &= ",JB0051 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0051") + IDR1("tb2_J0039") + IDR1("tb3_J0039"), _
                        IDR2("tb1_JB0051"))
                    strSQL &= ",JB0052 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0052") + IDR1("tb2_J0037") + IDR1("tb3_J0037"), _
                        IDR2("tb1_JB0052"))
                    strSQL &= ",JB0053 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0053") + IDR1("tb2_J0048") + IDR1("tb3_J0048"), _
                        IDR2("tb1_JB0053"))
                    strSQL &= ",JB0054 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0054") + IDR1("tb2_J0049") + IDR1("tb3_J0049"), _
                        IDR2("tb1_JB0054"))
                    strSQL &= ",JB0055 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0055") + IDR1("tb2_J0047") + IDR1("tb3_J0047"), _
                        IDR2("tb1_JB0055"))
                    strSQL &= ",JB0056 =  " & IIf(T_JIKO_GK <> 0, _
                IDR2("tb1_JB0056") + IDR1("tb2_J0058") + IDR1("tb3_J0058"), _
                 IDR2("tb1_JB0056"))
                    strSQL &= ",JB0057 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0057") + IDR1("tb2_J0059") + IDR1("tb3_J0059"), _
                        IDR2("tb1_JB0057"))
                    strSQL &= ",JB0058 =  " & IIf(T_JIKO_GK <> 0, _
                        IDR2("tb1_JB0058") + IDR1("tb2_J0057") + IDR1("tb3_J0057"), _
                        IDR2("tb1_JB0058"))
                    ' JB0061 and JB0062 repeat the new JB0051 and JB0052.
                    strSQL &= ",JB0061 =  " & GENKA_SYOKUIN_GK
                    strSQL &= ",JB0062 =  " & JIKO_TAKA_J037
                    ' Each of these adds a zero-group column to its non-zero partner, JB0043 +
                    ' JB0053 through JB0048 + JB0058.
                    strSQL &= ",JB0063 =  " & KYUUYO_FOR_J048 + KYUUYO_FOR_J048_GK
                    strSQL &= ",JB0064 =  " & ZIDOU_FOR_J049 + ZIDOU_FOR_J049_GK
                    strSQL &= ",JB0065 =  " & STAFF_FOR_J047 + STAFF_FOR_J047_GK
                    strSQL &= ",JB0066 =  " & KYUUYO_JI_J058 + KYUUYO_JI_J058_GK
                    strSQL &= ",JB0067 =  " & ZIDOU_JI_J059 + ZIDOU_JI_J059_GK
                    strSQL &= ",JB0068 =  " & STAFF_JI_J057 + STAFF_JI_J057_GK
                    ' These are recomputed inline and equal SOU_SUU_I, SOU_SUU_F and SOU_SUU_B.
                    strSQL &= ",JB0071 =  " & SOU_JIGYOUSYO_SU + KYUUYO_FOR_J048 + KYUUYO_JI_J058
                    strSQL &= ",JB0072 =  " & SOU_RYOUYOU_KYUUFU + ZIDOU_FOR_J049 + ZIDOU_JI_J059
                    strSQL &= ",JB0073 =  " & SOU_J015 + STAFF_FOR_J047 + STAFF_JI_J057

                    ' These equal SOU_JIKO_TOTAL_GK_I, SOU_JIKO_TOTAL_GK_F and
                    ' SOU_JIKO_TOTAL_GK_B.
                    strSQL &= ",JB0081 =  " & SOU_JIGYOUSYO_SU_GK + T_JIKO_KEI_SONOTA + KOU_JI_SOU_J038 + KYUUYO_FOR_J048_GK + KYUUYO_JI_J058_GK
                    strSQL &= ",JB0082 =  " & SOU_RYOUYOU_KYUUFU_GK + GENKA_SYOKUIN_GK + ZIDOU_FOR_J049_GK + ZIDOU_JI_J059_GK
                    strSQL &= ",JB0083 =  " & SOU_J015_GK + JIKO_TAKA_J037 + STAFF_FOR_J047_GK + STAFF_JI_J057_GK
                    ' Grand totals are the zero-branch total plus the non-zero-branch total for
                    ' each stream. For example, JB0071 = 20 and JB0081 = 50 give JB0091 = 70.
                    strSQL &= ",JB0091 =  " & SOU_SUU_I + SOU_JIKO_TOTAL_GK_I
                    strSQL &= ",JB0092 =  " & SOU_SUU_F + SOU_JIKO_TOTAL_GK_F
                    strSQL &= ",JB0093 =  " & SOU_SUU_B + SOU_JIKO_TOTAL_GK_B

                    ' Using the PKSEQ from the outer row means the UPDATE overwrites exactly the
                    ' row that was re-read for this pass.
                    strSQL &= " where PKSEQ = " & IDR1("tb1_PKSEQ") & ";"

                    'UPDATE実行
                    db.ExecuteSql(strSQL)

                    ' The reader is closed before the next outer row assigns a new reader to IDR2.
                    IDR2.Dispose()

                Loop
            End If

            RetBool = True
        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as the
            ' inner one.
            Throw New Exception("JB61集85 " & ex.Message, ex)
        Finally
            ' This also runs when a pass fails partway, so the reader left open is released. IDR2
            ' may already have been disposed inside the loop on the last pass.
            If IDR2 IsNot Nothing Then IDR2.Dispose()
            If IDR1 IsNot Nothing Then IDR1.Dispose()
        End Try

        Return RetBool

    End Function
End Class
