' Rewrites five groups of five columns on a filtered set of current-year JISNB rows. The rows are
' read through an ODBC reader from db.ExecuteSql2. For each row it makes fifty Refer2 lookups into
' prior-year NENB0, NENB02 and JISNB data, then folds the results into one UPDATE keyed by PKSEQ
' and sends it through db.ExecuteSql while the reader is still open. The selection reads the
' shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at the moment the query text is built, so
' they must be set before the call. Any failure reaches the caller as a new exception whose
' message starts with the method name.
Imports System.Data.Odbc

Partial Class ClsTenki

    '#####　ﾃﾞｰﾀ作成用 Start
    Public Function JNB0転2(ByVal gikbn1 As Integer) As Boolean

        ' Recalculates the carried-over columns J0051-J0055, J0061-J0065, J0071-J0075, J0081-J0085
        ' and J0101-J0105 on the current-year JISNB rows selected below. Each value comes only
        ' from the same prefecture and insurer's rows of the year before. J0011-J0045 and
        ' J0091-J0095 are read from those prior-year rows and are never written here.
        Dim odr As OdbcDataReader = Nothing


        ' Stays False until the loop finishes, but the Catch always rethrows, so every normal
        ' return gives True.
        Dim ret As Boolean = False
        ' The query is built by plain string concatenation with no parameters. gﾈﾝﾄﾞ is placed
        ' inside single quotes, while the prefecture number, the insurer number and gikbn1 go in
        ' bare, so the database has to read them as numeric literals.
        Dim strSQL As String = ""

        '内科系
        strSQL = "select "
        ' The first column has no leading comma and every later one begins with a comma, so any
        ' column added to this list must follow the same pattern or the select list breaks.
        strSQL = strSQL + " tb1.PKSEQ as tb1_PKSEQ"
        ' The loop below reads each row by the aliases tb1_PKSEQ, tb1_NENDO, tb1_TCD and tb1_HCD,
        ' so renaming one of those aliases here means changing every matching odr(...) lookup as
        ' well.
        strSQL = strSQL + ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL + ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL + ",tb1.TCD as tb1_TCD"
        strSQL = strSQL + ",tb1.HCD as tb1_HCD"
        strSQL = strSQL + ",tb1.DIV as tb1_DIV"

        strSQL = strSQL + ",tb1.CHKKEY as tb1_CHKKEY"

        ' These J columns come back from the current-year row, but none of the new values below is
        ' taken from them; each new value is built from Refer2 lookups against the prior year.
        strSQL = strSQL + ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL + ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL + ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL + ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL + ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL + ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL + ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL + ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL + ",tb1.J0024 as tb1_J0024"
        strSQL = strSQL + ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL + ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL + ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL + ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL + ",tb1.J0034 as tb1_J0034"
        strSQL = strSQL + ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL + ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL + ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL + ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL + ",tb1.J0044 as tb1_J0044"
        strSQL = strSQL + ",tb1.J0045 as tb1_J0045"
        ' J0051-J0055 as selected here are the current-year values that the UPDATE overwrites,
        ' while the subtraction below uses the prior-year J0051-J0055 instead.
        strSQL = strSQL + ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL + ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL + ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL + ",tb1.J0054 as tb1_J0054"
        strSQL = strSQL + ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL + ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL + ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL + ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL + ",tb1.J0064 as tb1_J0064"
        strSQL = strSQL + ",tb1.J0065 as tb1_J0065"
        strSQL = strSQL + ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL + ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL + ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL + ",tb1.J0074 as tb1_J0074"
        strSQL = strSQL + ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL + ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL + ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL + ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL + ",tb1.J0084 as tb1_J0084"
        strSQL = strSQL + ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL + ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL + ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL + ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL + ",tb1.J0094 as tb1_J0094"
        strSQL = strSQL + ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL + ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL + ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL + ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL + ",tb1.J0104 as tb1_J0104"
        ' J0105 is the last column in the list, so nothing with a leading comma may be missing
        ' between it and the FROM clause that follows.
        strSQL = strSQL + ",tb1.J0105 as tb1_J0105"

        ' The alias tb1 is required because the correlated subquery on 保険者マスタ refers to tb1.TCD
        ' and tb1.HCD to fetch the SEL flag of the row being tested. The range HCD between 300 and
        ' 887 applies in both gikbn1 modes. For example, gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900
        ' selects nothing.
        strSQL = strSQL + " from JISNB as tb1"
        ' gikbn1 = 0 takes only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 takes every insurer with
        ' SEL = 1 in 保険者マスタ. Any other value matches no row, and the method still returns True.
        strSQL = strSQL + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( " & _
        "(select SEL from 保険者マスタ where  TCD = tb1.TCD " & _
       " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
       "  and  tb1.HCD between 300 and 887 "

        ' The selection, every Refer2 lookup and every per-row UPDATE all run inside this Try. A
        ' failure on any row stops the loop at that row and goes straight to the Catch.
        Try
            ' If this call throws, odr stays Nothing, which is why the Finally block checks it
            ' before disposing.
            odr = db.ExecuteSql2(strSQL, -1)

            ' No matching rows means no update at all, and the method still returns True.
            If odr.HasRows = True Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop. The reader is forward-only, so each selected row gets exactly one UPDATE.
                Do While odr.Read

                    ' One UPDATE is built and run per selected row. Every Refer2 lookup reads the
                    ' previous year, and the UPDATE only writes the current-year row by PKSEQ, so
                    ' updating one row never changes what a later row reads. The order of the rows
                    ' therefore does not affect the results.
                    Dim udt As String = "UPDATE JISNB SET "

                    ' Rule for every column in this statement: new J005x = prior-year
                    ' annual-report figure - (prior-year J001x - prior-year J005x). Example:
                    ' N0B114 = 1200, J0011 = 1000 and J0051 = 150 give J0051 = 1200 - (1000 - 150)
                    ' = 350.
                    udt = udt + " J0051 =  " & Refer2("NENB0", _
                                                     "N0B114", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0011-J0051", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0052 pairs N0B115 with the prior-year J0012 and J0052. Every SET item after
                    ' J0051 starts with a comma, so J0051 has to stay first and without one. The
                    ' condition text is repeated in all fifty lookups, so a change to how the year
                    ' or keys are matched has to be made in each copy.
                    udt = udt + ",J0052 =  " & Refer2("NENB0", _
                                                     "N0B115", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0012-J0052", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0053 pairs N0B116 with J0013 and J0053. The JISNB lookup asks for the
                    ' expression J0013-J0053 as a single text argument, and the outer minus here
                    ' subtracts that result from the NENB0 figure. The parentheses in the rule
                    ' therefore come from the lookup itself.
                    udt = udt + ",J0053 =  " & Refer2("NENB0", _
                                                     "N0B116", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0013-J0053", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0054 pairs N0B117 with J0014 and J0054. Nothing bounds the result at zero.
                    ' For example, N0B117 = 300, J0014 = 1000 and J0054 = 100 give 300 - 900 =
                    ' -600, and that negative number is written as it is.
                    udt = udt + ",J0054 =  " & Refer2("NENB0", _
                                                     "N0B117", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0014-J0054", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0055 closes the first block with N0B118 against J0015 and J0055. DateAdd
                    ' turns tb1_NENDO into a Date and moves it back one year with the same month
                    ' and day. That Date is then turned into text and quoted, so the prior-year
                    ' match only works if that text compares equal to the stored NENDO value.
                    udt = udt + ",J0055 =  " & Refer2("NENB0", _
                                                     "N0B118", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0015-J0055", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")


                    ' The same rule for the second block: N0B124-N0B128 minus (J002x - J006x),
                    ' paired in order from x = 1 to 5.
                    udt = udt + ",J0061 =  " & Refer2("NENB0", _
                                                     "N0B124", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0021-J0061", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0062 pairs N0B125 with J0022 and J0062. For example, N0B125 = 800, J0022 =
                    ' 600 and J0062 = 50 give 800 - (600 - 50) = 250.
                    udt = udt + ",J0062 =  " & Refer2("NENB0", _
                                                     "N0B125", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0022-J0062", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0063 pairs N0B126 with J0023 and J0063. TCD and HCD are copied from the
                    ' reader into the condition without quotes, the same way they are compared as
                    ' numbers in the selection query.
                    udt = udt + ",J0063 =  " & Refer2("NENB0", _
                                                     "N0B126", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0023-J0063", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0064 pairs N0B127 with J0024 and J0064. Every lookup for this row uses the
                    ' same prefecture and insurer, so all twenty-five results describe one
                    ' insurer's prior year.
                    udt = udt + ",J0064 =  " & Refer2("NENB0", _
                                                     "N0B127", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0024-J0064", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0065 ends the second block with N0B128 against J0025 and J0065. In every
                    ' block, column suffix n pairs with the n-th N0B number of that block and with
                    ' the J columns of the same suffix.
                    udt = udt + ",J0065 =  " & Refer2("NENB0", _
                                                     "N0B128", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0025-J0065", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' The third block uses N0B134-N0B138 minus (J003x - J007x), paired in order.
                    udt = udt + ",J0071 =  " & Refer2("NENB0", _
                                                     "N0B134", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0031-J0071", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0072 pairs N0B135 with J0032 and J0072. A selected row whose insurer has no
                    ' prior-year data still gets an UPDATE; the value it receives then depends on
                    ' what Refer2 returns for the given last argument.
                    udt = udt + ",J0072 =  " & Refer2("NENB0", _
                                                     "N0B135", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0032-J0072", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0073 pairs N0B136 with J0033 and J0073. For example, N0B136 = 400, J0033 =
                    ' 250 and J0073 = 40 give 400 - 210 = 190.
                    udt = udt + ",J0073 =  " & Refer2("NENB0", _
                                                     "N0B136", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0033-J0073", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0074 pairs N0B137 with J0034 and J0074. The target column appears inside
                    ' its own formula, but only as the prior-year value, so the J0074 currently
                    ' stored on this row never affects what is written.
                    udt = udt + ",J0074 =  " & Refer2("NENB0", _
                                                     "N0B137", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0034-J0074", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0075 closes the third block with N0B138 against J0035 and J0075. Once it is
                    ' appended, the SET text holds fifteen assignments for this row.
                    udt = udt + ",J0075 =  " & Refer2("NENB0", _
                                                     "N0B138", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0035-J0075", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' The fourth block uses N0B159-N0B163 minus (J004x - J008x), paired in order.
                    ' The N0B numbers are not contiguous with the earlier blocks, so each pairing
                    ' has to be kept as written.
                    udt = udt + ",J0081 =  " & Refer2("NENB0", _
                                                     "N0B159", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0041-J0081", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0082 pairs N0B160 with J0042 and J0082. Inside this block the N0B numbers
                    ' step by one from 159 to 163, in step with J0041 to J0045.
                    udt = udt + ",J0082 =  " & Refer2("NENB0", _
                                                     "N0B160", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0042-J0082", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0083 pairs N0B161 with J0043 and J0083. For example, N0B161 = 60, J0043 =
                    ' 60 and J0083 = 0 give 60 - 60 = 0.
                    udt = udt + ",J0083 =  " & Refer2("NENB0", _
                                                     "N0B161", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0043-J0083", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0084 pairs N0B162 with J0044 and J0084, using the same prior-year condition
                    ' as every other lookup for this row.
                    udt = udt + ",J0084 =  " & Refer2("NENB0", _
                                                     "N0B162", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0044-J0084", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0085 closes the fourth block with N0B163 against J0045 and J0085. At this
                    ' point twenty assignments are in the SET text.
                    udt = udt + ",J0085 =  " & Refer2("NENB0", _
                                                     "N0B163", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0045-J0085", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' The fifth block reads NENB02, not NENB0, using N0B278-N0B282 minus (J009x -
                    ' J010x). The J009x columns themselves are not recalculated by this method.
                    udt = udt + ",J0101 =  " & Refer2("NENB02", _
                                                     "N0B278", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0091-J0101", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0102 pairs N0B279 from NENB02 with J0092 and J0102. NENB02 is looked up
                    ' separately from NENB0, so prior-year data present in one table and absent in
                    ' the other affects only the blocks that read it.
                    udt = udt + ",J0102 =  " & Refer2("NENB02", _
                                                     "N0B279", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0092-J0102", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0103 pairs N0B280 with J0093 and J0103. For example, N0B280 = 90, J0093 =
                    ' 70 and J0103 = 20 give 90 - (70 - 20) = 40.
                    udt = udt + ",J0103 =  " & Refer2("NENB02", _
                                                     "N0B280", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0093-J0103", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0104 pairs N0B281 with J0094 and J0104, again using the prior year,
                    ' prefecture and insurer taken from the current reader row.
                    udt = udt + ",J0104 =  " & Refer2("NENB02", _
                                                     "N0B281", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0094-J0104", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' J0105 is the last of the twenty-five assignments, pairing N0B282 with J0095
                    ' and J0105. Nothing follows it except the WHERE clause, so it carries no
                    ' trailing comma.
                    udt = udt + ",J0105 =  " & Refer2("NENB02", _
                                                     "N0B282", _
                                                     "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                     " And TCD = " & odr("tb1_TCD") & " And " & _
                                                     "HCD" & " = " & odr("tb1_HCD"), "") - _
                                            Refer2("JISNB", _
                                                   "J0095-J0105", _
                                                   "NENDO = '" & DateAdd("yyyy", -1, odr("tb1_NENDO")) & "'" & _
                                                   " And TCD = " & odr("tb1_TCD") & " And " & _
                                                   "HCD" & " = " & odr("tb1_HCD"), "")

                    ' PKSEQ limits the UPDATE to exactly the row just read. The trailing semicolon
                    ' is part of the text handed to ExecuteSql.
                    udt += " where PKSEQ = " & odr("tb1_PKSEQ") & ";"
                    ' The UPDATE runs while the reader is still open, and each row is sent on its
                    ' own. If a later row fails, the rows already sent are not rolled back by this
                    ' method.
                    db.ExecuteSql(udt, -1)
                Loop
            End If
            ' This line is reached only after an UPDATE has been sent for every selected row, or
            ' straight away when no row matched. True therefore covers both a full pass and an
            ' empty one.
            ret = True
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as the inner
            ' exception for the caller.
            Throw New Exception("JNB0転2 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, so its connection resources are
            ' not held after an exception.
            If odr IsNot Nothing Then
                ' The Finally block runs after the Catch has built its new exception, so the
                ' reader is closed before that exception leaves the method.
                odr.Dispose()
            End If
        End Try

        ' Every path that reaches this line returns True, because failures leave through the Catch
        ' instead.
        Return ret

    End Function


End Class
