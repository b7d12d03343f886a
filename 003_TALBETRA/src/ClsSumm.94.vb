' Adds per-item amounts into the JB06011 row whose HCD is 999 for the year gﾈﾝﾄﾞ and the code
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The source rows are the JISY08A rows with HCD 1 to 299 whose 報告マスタ J_ADD flag is
' 1. The join pairs every source row with the same target PKSEQ, so that row comes back once per
' source row. Each pass reads the row's current values again, adds one source row's amounts and
' writes every part, subtotal and total column back before the next pass starts. The source row's
' J0021 decides which group of target columns takes the amounts.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Math
Imports System.IO.Compression


Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsFind
Imports TALBETRA.ClsSngl
Imports TALBETRA.ClsDark

Partial Public Class ClsSumm
    ''' <summary>
    ''' Returns True once every joined row has been applied, and also when nothing matches. A
    ''' database or conversion failure surfaces as an exception from the Catch block, not as a False
    ''' result.
    ''' </summary>
    Public Function JB61集45() As Boolean
        Dim sqlstr As String
        Dim updsqlstr As String
        Dim rs1 As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing

        ' Stays False only while the work runs. The Catch block rethrows, so a caller never
        ' receives False from this function.
        JB61集45 = False

        ' The outer query carries only the target key (tb1 PKSEQ) and the source amounts from tb2.
        ' The target's current totals are fetched separately on each pass.
        sqlstr = "select "
        sqlstr = sqlstr + " tb1.PKSEQ as tb1_PKSEQ"
        sqlstr = sqlstr + ",tb2.J0021 as tb2_J0021"
        sqlstr = sqlstr + ",tb2.J0018 as tb2_J0018"
        sqlstr = sqlstr + ",tb2.J0019 as tb2_J0019"
        sqlstr = sqlstr + ",tb2.J0017 as tb2_J0017"
        sqlstr = sqlstr + ",tb2.J0025 as tb2_J0025"
        sqlstr = sqlstr + ",tb2.J0028 as tb2_J0028"
        sqlstr = sqlstr + ",tb2.J0038 as tb2_J0038"
        sqlstr = sqlstr + ",tb2.J0048 as tb2_J0048"
        sqlstr = sqlstr + ",tb2.J0049 as tb2_J0049"
        sqlstr = sqlstr + ",tb2.J0047 as tb2_J0047"
        sqlstr = sqlstr + ",tb2.J0058 as tb2_J0058"
        sqlstr = sqlstr + ",tb2.J0059 as tb2_J0059"
        sqlstr = sqlstr + ",tb2.J0057 as tb2_J0057"
        sqlstr = sqlstr + ",tb2.J0039 as tb2_J0039"
        sqlstr = sqlstr + ",tb2.J0037 as tb2_J0037"
        sqlstr = sqlstr + " from JB06011 as tb1"
        sqlstr = sqlstr + " inner join JISY08A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' NENDO is quoted with single quotes doubled. TCD is appended without quotes, so it is
        ' compared as a number. 001 and 299 are numeric literals, so HCD 1 to 299 qualifies. When
        ' the 報告マスタ subquery finds no row it yields NULL, NULL = 1 is not true, and that source
        ' row is skipped.
        sqlstr = sqlstr + "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " &
                             " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                             " and  tb1.HCD = 999" &
                             " and  tb1.NENDO = tb2.NENDO " &
                             " and  tb1.TCD = tb2.TCD " &
                             " and  tb2.HCD between 001 and 299 " &
                             " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD " &
                             " and  HCD = tb2.HCD)  = 1"
        Try
            rs1 = db.ExecuteSql2(sqlstr)
            ' With no matching rows the loop is skipped and the function still reaches True.
            If rs1.HasRows Then
                While rs1.Read

                    ' The target row is queried again on every pass because the previous pass's
                    ' UPDATE changed it. Example: JB0011 starts at 10, and two source rows both
                    ' have J0021 0 with J0018 of 3 and 4. The first pass writes 13 and the second
                    ' reads 13 and writes 17.
                    sqlstr = "select "
                    sqlstr = sqlstr + " tb1.NENDO as tb1_NENDO"
                    sqlstr = sqlstr + ",tb1.TCD as tb1_TCD"
                    sqlstr = sqlstr + ",tb1.HCD as tb1_HCD"
                    sqlstr = sqlstr + ",tb1.DIV as tb1_DIV"
                    sqlstr = sqlstr + ",tb1.CHKKEY as tb1_CHKKEY"
                    sqlstr = sqlstr + ",tb1.JB0011 as tb1_JB0011"
                    sqlstr = sqlstr + ",tb1.JB0012 as tb1_JB0012"
                    sqlstr = sqlstr + ",tb1.JB0013 as tb1_JB0013"
                    sqlstr = sqlstr + ",tb1.JB0021 as tb1_JB0021"
                    sqlstr = sqlstr + ",tb1.JB0022 as tb1_JB0022"
                    sqlstr = sqlstr + ",tb1.JB0023 as tb1_JB0023"
                    sqlstr = sqlstr + ",tb1.JB0024 as tb1_JB0024"
                    sqlstr = sqlstr + ",tb1.JB0025 as tb1_JB0025"
                    sqlstr = sqlstr + ",tb1.JB0026 as tb1_JB0026"
                    sqlstr = sqlstr + ",tb1.JB0028 as tb1_JB0028"
                    sqlstr = sqlstr + ",tb1.JB0031 as tb1_JB0031"
                    sqlstr = sqlstr + ",tb1.JB0032 as tb1_JB0032"
                    sqlstr = sqlstr + ",tb1.JB0033 as tb1_JB0033"
                    sqlstr = sqlstr + ",tb1.JB0034 as tb1_JB0034"
                    sqlstr = sqlstr + ",tb1.JB0035 as tb1_JB0035"
                    sqlstr = sqlstr + ",tb1.JB0036 as tb1_JB0036"
                    sqlstr = sqlstr + ",tb1.JB0038 as tb1_JB0038"
                    sqlstr = sqlstr + ",tb1.JB0043 as tb1_JB0043"
                    sqlstr = sqlstr + ",tb1.JB0044 as tb1_JB0044"
                    sqlstr = sqlstr + ",tb1.JB0045 as tb1_JB0045"
                    sqlstr = sqlstr + ",tb1.JB0046 as tb1_JB0046"
                    sqlstr = sqlstr + ",tb1.JB0047 as tb1_JB0047"
                    sqlstr = sqlstr + ",tb1.JB0048 as tb1_JB0048"
                    sqlstr = sqlstr + ",tb1.JB0051 as tb1_JB0051"
                    sqlstr = sqlstr + ",tb1.JB0052 as tb1_JB0052"
                    sqlstr = sqlstr + ",tb1.JB0053 as tb1_JB0053"
                    sqlstr = sqlstr + ",tb1.JB0054 as tb1_JB0054"
                    sqlstr = sqlstr + ",tb1.JB0055 as tb1_JB0055"
                    sqlstr = sqlstr + ",tb1.JB0056 as tb1_JB0056"
                    sqlstr = sqlstr + ",tb1.JB0057 as tb1_JB0057"
                    sqlstr = sqlstr + ",tb1.JB0058 as tb1_JB0058"
                    sqlstr = sqlstr + ",tb1.JB0061 as tb1_JB0061"
                    sqlstr = sqlstr + ",tb1.JB0062 as tb1_JB0062"
                    sqlstr = sqlstr + ",tb1.JB0063 as tb1_JB0063"
                    sqlstr = sqlstr + ",tb1.JB0064 as tb1_JB0064"
                    sqlstr = sqlstr + ",tb1.JB0065 as tb1_JB0065"
                    sqlstr = sqlstr + ",tb1.JB0066 as tb1_JB0066"
                    sqlstr = sqlstr + ",tb1.JB0067 as tb1_JB0067"
                    sqlstr = sqlstr + ",tb1.JB0068 as tb1_JB0068"
                    sqlstr = sqlstr + ",tb1.JB0071 as tb1_JB0071"
                    sqlstr = sqlstr + ",tb1.JB0072 as tb1_JB0072"
                    sqlstr = sqlstr + ",tb1.JB0073 as tb1_JB0073"
                    sqlstr = sqlstr + ",tb1.JB0081 as tb1_JB0081"
                    sqlstr = sqlstr + ",tb1.JB0082 as tb1_JB0082"
                    sqlstr = sqlstr + ",tb1.JB0083 as tb1_JB0083"
                    sqlstr = sqlstr + ",tb1.JB0091 as tb1_JB0091"
                    sqlstr = sqlstr + ",tb1.JB0092 as tb1_JB0092"
                    sqlstr = sqlstr + ",tb1.JB0093 as tb1_JB0093"
                    sqlstr = sqlstr + " from JB06011 as tb1"
                    ' PKSEQ is taken from the outer row and appended as a bare number.
                    sqlstr += " where PKSEQ = " & rs1("tb1_PKSEQ") & ";"

                    rs2 = db.ExecuteSql2(sqlstr)
                    ' The result of Read is not checked. The column reads below rely on the row
                    ' existing, since its PKSEQ came from the outer query.
                    rs2.Read()

                    Dim work_J0021 As Decimal
                    Dim work_JB0011 As Decimal
                    Dim work_JB0012 As Decimal
                    Dim work_JB0013 As Decimal
                    Dim work_JB0021 As Decimal
                    Dim work_JB0022 As Decimal
                    Dim work_JB0023 As Decimal
                    Dim work_JB0024 As Decimal
                    Dim work_JB0025 As Decimal
                    Dim work_JB0026 As Decimal
                    Dim work_JB0028 As Decimal
                    Dim work_JB0043 As Decimal
                    Dim work_JB0044 As Decimal
                    Dim work_JB0045 As Decimal
                    Dim work_JB0046 As Decimal
                    Dim work_JB0047 As Decimal
                    Dim work_JB0048 As Decimal
                    Dim work_JB0051 As Decimal
                    Dim work_JB0052 As Decimal
                    Dim work_JB0053 As Decimal
                    Dim work_JB0054 As Decimal
                    Dim work_JB0055 As Decimal
                    Dim work_JB0056 As Decimal
                    Dim work_JB0057 As Decimal
                    Dim work_JB0058 As Decimal
                    Dim work_JB0071 As Decimal
                    Dim work_JB0072 As Decimal
                    Dim work_JB0073 As Decimal
                    Dim work_JB0081 As Decimal
                    Dim work_JB0082 As Decimal
                    Dim work_JB0083 As Decimal


                    ' A J0021 of zero sends the amounts to JB0011-JB0013 and JB0043-JB0048. Any
                    ' other value, including a negative one, sends them to JB0021-JB0028 and
                    ' JB0051-JB0058.
                    work_J0021 = CDec(rs1("tb2_J0021"))

                    ' IIf evaluates both branches and returns Object, which is converted to
                    ' Decimal on assignment. Here J0018, J0019 and J0017 map to JB0011, JB0012 and
                    ' JB0013.
                    work_JB0011 = IIf(work_J0021 = 0, rs2("tb1_JB0011") + rs1("tb2_J0018"), rs2("tb1_JB0011"))
                    work_JB0012 = IIf(work_J0021 = 0, rs2("tb1_JB0012") + rs1("tb2_J0019"), rs2("tb1_JB0012"))
                    work_JB0013 = IIf(work_J0021 = 0, rs2("tb1_JB0013") + rs1("tb2_J0017"), rs2("tb1_JB0013"))
                    ' The same three source amounts go to JB0021-JB0023 instead when J0021 is
                    ' nonzero. JB0024 gains J0021 minus J0025. For example, J0021 12 and J0025 2
                    ' add 10.
                    work_JB0021 = IIf(work_J0021 <> 0, rs2("tb1_JB0021") + rs1("tb2_J0018"), rs2("tb1_JB0021"))
                    work_JB0022 = IIf(work_J0021 <> 0, rs2("tb1_JB0022") + rs1("tb2_J0019"), rs2("tb1_JB0022"))
                    work_JB0023 = IIf(work_J0021 <> 0, rs2("tb1_JB0023") + rs1("tb2_J0017"), rs2("tb1_JB0023"))
                    work_JB0024 = IIf(work_J0021 <> 0, rs2("tb1_JB0024") + (rs1("tb2_J0021") - rs1("tb2_J0025")), rs2("tb1_JB0024"))
                    ' JB0025 is never added to. It is carried unchanged so that JB0035 can be
                    ' rewritten from it.
                    work_JB0025 = CDec(rs2("tb1_JB0025"))
                    work_JB0026 = IIf(work_J0021 <> 0, rs2("tb1_JB0026") + rs1("tb2_J0028"), rs2("tb1_JB0026"))
                    work_JB0028 = IIf(work_J0021 <> 0, rs2("tb1_JB0028") + rs1("tb2_J0038"), rs2("tb1_JB0028"))
                    ' J0048/J0049/J0047 and J0058/J0059/J0057 fill JB0043-JB0048 when J0021 is
                    ' zero and JB0053-JB0058 otherwise. J0039 and J0037 reach only JB0051 and
                    ' JB0052, and only in the nonzero case.
                    work_JB0043 = IIf(work_J0021 = 0, rs2("tb1_JB0043") + rs1("tb2_J0048"), rs2("tb1_JB0043"))
                    work_JB0044 = IIf(work_J0021 = 0, rs2("tb1_JB0044") + rs1("tb2_J0049"), rs2("tb1_JB0044"))
                    work_JB0045 = IIf(work_J0021 = 0, rs2("tb1_JB0045") + rs1("tb2_J0047"), rs2("tb1_JB0045"))
                    work_JB0046 = IIf(work_J0021 = 0, rs2("tb1_JB0046") + rs1("tb2_J0058"), rs2("tb1_JB0046"))
                    work_JB0047 = IIf(work_J0021 = 0, rs2("tb1_JB0047") + rs1("tb2_J0059"), rs2("tb1_JB0047"))
                    work_JB0048 = IIf(work_J0021 = 0, rs2("tb1_JB0048") + rs1("tb2_J0057"), rs2("tb1_JB0048"))
                    work_JB0051 = IIf(work_J0021 <> 0, rs2("tb1_JB0051") + rs1("tb2_J0039"), rs2("tb1_JB0051"))
                    work_JB0052 = IIf(work_J0021 <> 0, rs2("tb1_JB0052") + rs1("tb2_J0037"), rs2("tb1_JB0052"))
                    work_JB0053 = IIf(work_J0021 <> 0, rs2("tb1_JB0053") + rs1("tb2_J0048"), rs2("tb1_JB0053"))
                    work_JB0054 = IIf(work_J0021 <> 0, rs2("tb1_JB0054") + rs1("tb2_J0049"), rs2("tb1_JB0054"))
                    work_JB0055 = IIf(work_J0021 <> 0, rs2("tb1_JB0055") + rs1("tb2_J0047"), rs2("tb1_JB0055"))
                    work_JB0056 = IIf(work_J0021 <> 0, rs2("tb1_JB0056") + rs1("tb2_J0058"), rs2("tb1_JB0056"))
                    work_JB0057 = IIf(work_J0021 <> 0, rs2("tb1_JB0057") + rs1("tb2_J0059"), rs2("tb1_JB0057"))
                    work_JB0058 = IIf(work_J0021 <> 0, rs2("tb1_JB0058") + rs1("tb2_J0057"), rs2("tb1_JB0058"))

                    ' These sums are kept because the grand totals JB0091-JB0093 need them. They
                    ' equal the values written to JB0071-JB0073 below.
                    work_JB0071 = work_JB0011 + work_JB0043 + work_JB0046
                    work_JB0072 = work_JB0012 + work_JB0044 + work_JB0047
                    work_JB0073 = work_JB0013 + work_JB0045 + work_JB0048

                    work_JB0081 = work_JB0021 + work_JB0026 + work_JB0028 + work_JB0053 + work_JB0056
                    work_JB0082 = work_JB0022 + work_JB0051 + work_JB0054 + work_JB0057
                    work_JB0083 = work_JB0023 + work_JB0052 + work_JB0055 + work_JB0058


                    ' The SET values for the part columns repeat the IIf expressions used for the
                    ' work variables, so both copies must be changed together. If they drift
                    ' apart, the part columns and the totals derived from the work variables will
                    ' disagree.
                    updsqlstr = "UPDATE JB06011 SET "

                    updsqlstr += " JB0011 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0011") + rs1("tb2_J0018"), rs2("tb1_JB0011"))
                    updsqlstr += ",JB0012 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0012") + rs1("tb2_J0019"), rs2("tb1_JB0012"))
                    updsqlstr += ",JB0013 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0013") + rs1("tb2_J0017"), rs2("tb1_JB0013"))
                    updsqlstr += ",JB0021 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0021") + rs1("tb2_J0018"), rs2("tb1_JB0021"))
                    updsqlstr += ",JB0022 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0022") + rs1("tb2_J0019"), rs2("tb1_JB0022"))
                    updsqlstr += ",JB0023 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0023") + rs1("tb2_J0017"), rs2("tb1_JB0023"))
                    updsqlstr += ",JB0024 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0024") + (rs1("tb2_J0021") - rs1("tb2_J0025")), rs2("tb1_JB0024"))
                    updsqlstr += ",JB0026 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0026") + rs1("tb2_J0028"), rs2("tb1_JB0026"))
                    updsqlstr += ",JB0028 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0028") + rs1("tb2_J0038"), rs2("tb1_JB0028"))

                    ' In VB, arithmetic + binds tighter than &. So the string and the literal join
                    ' first, and then the two Decimals are added as numbers before being appended.
                    ' Example: JB0011 105 and JB0021 40 produce "JB0031 = 145".
                    updsqlstr = updsqlstr + ",JB0031 =  " & work_JB0011 + work_JB0021
                    updsqlstr = updsqlstr + ",JB0032 =  " & work_JB0012 + work_JB0022
                    updsqlstr = updsqlstr + ",JB0033 =  " & work_JB0013 + work_JB0023
                    updsqlstr = updsqlstr + ",JB0034 =  " & work_JB0024
                    ' JB0035 receives the unchanged JB0025, and JB0036 and JB0038 mirror the
                    ' updated JB0026 and JB0028.
                    updsqlstr = updsqlstr + ",JB0035 =  " & work_JB0025
                    updsqlstr = updsqlstr + ",JB0036 =  " & work_JB0026
                    updsqlstr = updsqlstr + ",JB0038 =  " & work_JB0028

                    updsqlstr += ",JB0043 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0043") + rs1("tb2_J0048"), rs2("tb1_JB0043"))
                    updsqlstr += ",JB0044 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0044") + rs1("tb2_J0049"), rs2("tb1_JB0044"))
                    updsqlstr += ",JB0045 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0045") + rs1("tb2_J0047"), rs2("tb1_JB0045"))
                    updsqlstr += ",JB0046 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0046") + rs1("tb2_J0058"), rs2("tb1_JB0046"))
                    updsqlstr += ",JB0047 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0047") + rs1("tb2_J0059"), rs2("tb1_JB0047"))
                    updsqlstr += ",JB0048 =  " & IIf(work_J0021 = 0, rs2("tb1_JB0048") + rs1("tb2_J0057"), rs2("tb1_JB0048"))
                    updsqlstr += ",JB0051 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0051") + rs1("tb2_J0039"), rs2("tb1_JB0051"))
                    updsqlstr += ",JB0052 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0052") + rs1("tb2_J0037"), rs2("tb1_JB0052"))
                    updsqlstr += ",JB0053 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0053") + rs1("tb2_J0048"), rs2("tb1_JB0053"))
                    updsqlstr += ",JB0054 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0054") + rs1("tb2_J0049"), rs2("tb1_JB0054"))
                    updsqlstr += ",JB0055 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0055") + rs1("tb2_J0047"), rs2("tb1_JB0055"))
                    updsqlstr += ",JB0056 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0056") + rs1("tb2_J0058"), rs2("tb1_JB0056"))
                    updsqlstr += ",JB0057 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0057") + rs1("tb2_J0059"), rs2("tb1_JB0057"))
                    updsqlstr += ",JB0058 =  " & IIf(work_J0021 <> 0, rs2("tb1_JB0058") + rs1("tb2_J0057"), rs2("tb1_JB0058"))

                    ' JB0061 and JB0062 copy JB0051 and JB0052. JB0063-JB0068 each add a
                    ' zero-branch column to its nonzero-branch partner (43+53 through 48+58).
                    ' Because a single pass fills only one side, these pair sums also carry
                    ' whatever earlier passes added to the other side.
                    updsqlstr = updsqlstr + ",JB0061 =  " & work_JB0051
                    updsqlstr = updsqlstr + ",JB0062 =  " & work_JB0052
                    updsqlstr = updsqlstr + ",JB0063 =  " & work_JB0043 + work_JB0053

                    updsqlstr = updsqlstr + ",JB0064 =  " & work_JB0044 + work_JB0054
                    updsqlstr = updsqlstr + ",JB0065 =  " & work_JB0045 + work_JB0055
                    updsqlstr = updsqlstr + ",JB0066 =  " & work_JB0046 + work_JB0056
                    updsqlstr = updsqlstr + ",JB0067 =  " & work_JB0047 + work_JB0057
                    updsqlstr = updsqlstr + ",JB0068 =  " & work_JB0048 + work_JB0058

                    ' Row totals for the zero-branch group. Each sums the matching JB0011-JB0013
                    ' column with two columns from JB0043-JB0048.
                    updsqlstr = updsqlstr + ",JB0071 =  " & work_JB0011 + work_JB0043 + work_JB0046
                    updsqlstr = updsqlstr + ",JB0072 =  " & work_JB0012 + work_JB0044 + work_JB0047
                    updsqlstr = updsqlstr + ",JB0073 =  " & work_JB0013 + work_JB0045 + work_JB0048

                    ' Row totals for the nonzero-branch group. JB0081 alone also includes JB0026
                    ' and JB0028.
                    updsqlstr = updsqlstr + ",JB0081 =  " & work_JB0021 + work_JB0026 + work_JB0028 + work_JB0053 + work_JB0056
                    updsqlstr = updsqlstr + ",JB0082 =  " & work_JB0022 + work_JB0051 + work_JB0054 + work_JB0057
                    updsqlstr = updsqlstr + ",JB0083 =  " & work_JB0023 + work_JB0052 + work_JB0055 + work_JB0058
                    ' Grand totals add the two group totals. Example: JB0071 145 and JB0081 60
                    ' give JB0091 205.
                    updsqlstr = updsqlstr + ",JB0091 =  " & work_JB0071 + work_JB0081
                    updsqlstr = updsqlstr + ",JB0092 =  " & work_JB0072 + work_JB0082
                    updsqlstr = updsqlstr + ",JB0093 =  " & work_JB0073 + work_JB0083

                    ' The UPDATE targets the same PKSEQ that was just read, so each pass changes
                    ' exactly the row it computed from.
                    updsqlstr += " where PKSEQ = " & rs1("tb1_PKSEQ") & ";"

                    ' The write must finish before the next Read. The next pass's query of the
                    ' same PKSEQ then sees these totals instead of the older ones.
                    db.ExecuteSql(updsqlstr)
                    ' Disposing here keeps only one inner reader open per pass. The Finally block
                    ' disposes it again only to cover an exception thrown mid-pass.
                    rs2.Dispose()
                End While
            End If
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JB61集45 " & ex.Message, ex)
        Finally
            ' Releases whichever readers are still held when the loop ends or fails. The inner
            ' reader is released before the outer one.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs1 IsNot Nothing Then rs1.Dispose()
        End Try
        ' Reached only after every pass has finished, or when there were no rows.
        JB61集45 = True
    End Function

End Class
