' Builds one merged print file from the forms flagged in a selection object kept in the session.
' PrintJ tests the flags in a fixed sequence, asks pr1 to render each flagged form, and stores the
' path pr1 exposes in gPdfFile after each render that returns True. Many blocks first call
' pt.Open, copy five page fields onto pt, call its routines numbered 1 to 8 with gikbn1 and
' sometimes a code string, and call pt.Close before printing. Forms that share one print routine
' are told apart by a code string written to pr1.gskbn1, and that value stays set from block to
' block. When the blocks are done, pr1.Pdf_Add receives the stored paths in the order they were
' gathered, and pr1.Close is called in the Finally.
Partial Public Class JPRINT
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' PrintJ runs one block per selectable form, in the fixed order written here. It collects the
    ''' path of every form whose print returned True, then merges them. It is declared As Object but
    ''' always returns a String: a status code, a comma and a text. "0," comes with the merged
    ''' file's address, "1," with a message when no form produced a file, and "9," with the
    ''' exception message when anything threw. One path returns the empty string with no code at
    ''' all: at least one form printed and Pdf_Add then returned False. Callers should split on the
    ''' first comma only, because an address or an exception message may itself contain commas.
    ''' </summary>
    Private Function PrintJ() As Object
        ' wmsg keeps this empty value on one path only: some form printed and Pdf_Add returned
        ' False.
        Dim wmsg As String = ""
        ' The Try also covers the merge. An exception thrown by Pdf_Add, or by reading
        ' gPdfFileUrl, lands in the Catch and gives status 9. A False result from Pdf_Add gives
        ' the empty string instead.
        Try
            ' The upper limit follows from the blocks below. Each of the 253 flags adds at most
            ' one path, and Sel(3) and Sel(186) can each add a second. So i reaches at most 255,
            ' and the largest upper bound mfiles can take is 254.
            Dim i As Integer
            ' mfiles starts with one slot, so the first ReDim Preserve mfiles(0) keeps its length
            ' at 1 and simply fills it. After that, each append raises the upper bound to the old
            ' value of i. Invariant after n successful prints: i = n and the paths sit in slots 0
            ' to n - 1 with no gaps. Example: Sel(1) and Sel(3) are chosen and all their prints
            ' succeed, Sel(3) twice, so i = 3 and mfiles has bounds 0 to 2. When i stays 0, the
            ' single slot is still Nothing, and that array never reaches Pdf_Add because of the
            ' check at the end.
            Dim mfiles(0) As String
            ' Dim already starts i at 0; this line only makes the start explicit.
            i = 0
            ' Open sits inside the Try, so the Finally closes pr1 even when Open itself throws.
            pr1.Open()

            ''印刷選択
            Psel = Session("PriSel")

            ' Sel(n) = 1 selects a form; any other value leaves it out. Indexes 1 to 253 are each
            ' read once and Sel(0) never is, so the Sel array needs an upper bound of at least
            ' 253. PriSel must be in the session before this method runs. Any exception raised
            ' while reading it ends in the Catch like any other.
            If Psel.Sel(1) = 1 Then
                ' Every block reads its flag first and calls the print only when the flag is 1, so
                ' an unselected form runs nothing.
                If pr1.J03印_Print = True Then
                    ' Grows mfiles to i + 1 slots and keeps the earlier paths. With i = 0, the
                    ' single starting slot stays as it is.
                    ReDim Preserve mfiles(i)
                    ' gPdfFile is read right after the print that returned True. Every form is
                    ' read through this one member of pr1, so the read must stay next to its own
                    ' print call and before the next one.
                    mfiles(i) = pr1.gPdfFile
                    ' i now counts the collected paths and is also the slot the next path will
                    ' take.
                    i = i + 1
                End If
            End If
            ' A False result from a print only leaves that form out. The remaining blocks still
            ' run, and nothing records which form was skipped.
            If Psel.Sel(2) = 1 Then
                ' When the Sel(1) print returned True, i is 1 on arrival, so the J04 path goes to
                ' slot 1 behind the J03 path. When Sel(1) was off or its print returned False, the
                ' J04 path goes to slot 0.
                If pr1.J04印_Print = True Then
                    ' ReDim Preserve builds a new array with upper bound i and copies the old
                    ' elements across. Example: with i = 1 the array goes from bounds 0 to 0 to
                    ' bounds 0 to 1. The J03 path stays in slot 0, and slot 1 is Nothing until the
                    ' next line fills it.
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(3) drives two prints, JNB0印1 and JNB0印2, each checked on its own. This one flag
            ' can therefore add zero, one or two paths.
            If Psel.Sel(3) = 1 Then
                ' Reached with i at 0, 1 or 2, depending on how many of the Sel(1) and Sel(2)
                ' prints returned True. The slot this path takes follows from that count alone.
                If pr1.JNB0印1_Print = True Then
                    ReDim Preserve mfiles(i)
                    ' Read as soon as JNB0印1 returns True and before JNB0印2 is called, so the
                    ' first path is stored before the second print runs.
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
                ' Runs whether or not the first JNB0 print returned True.
                If pr1.JNB0印2_Print = True Then
                    ' Preserve keeps the first JNB0 path in place while the array grows for the
                    ' second one.
                    ReDim Preserve mfiles(i)
                    ' Worked case: Sel(1), Sel(2) and Sel(3) are all 1 and every print returns
                    ' True. The paths fill slots 0 to 3, with the two JNB0 paths in slots 2 and 3,
                    ' and i ends this block at 4.
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(4) to Sel(14) each map to one print, with no steps on pt and no assignment to
            ' pr1.gskbn1.
            If Psel.Sel(4) = 1 Then
                ' Nothing before this point assigns pr1.gskbn1, so these early prints run with
                ' whatever value gskbn1 held when PrintJ was entered.
                If pr1.TALRORA11印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Each flag is read on its own. Sel(5) = 1 with Sel(4) = 0 appends only the TALRORA12
            ' path, in the next free slot after the Sel(1) to Sel(3) paths.
            If Psel.Sel(5) = 1 Then
                If pr1.TALRORA12印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' TALRORA13 follows TALRORA12 in the merged output only because its block comes later
            ' here. Nothing in this method sorts the paths.
            If Psel.Sel(6) = 1 Then
                If pr1.TALRORA13印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' TALRORA2 is the last of the four TALRORA forms. Its position in this sequence, not
            ' its name, sets where its pages appear.
            If Psel.Sel(7) = 1 Then
                If pr1.TALRORA2印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' A False result from the JNG0 print leaves i where the TALRORA blocks left it, so the
            ' next stored path takes that same slot.
            If Psel.Sel(8) = 1 Then
                If pr1.JNG0印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' From Sel(9) to Sel(14), each form is followed by its H form. Each has its own flag
            ' and its own print, so either can be chosen without the other.
            If Psel.Sel(9) = 1 Then
                ' J05 is the first of three base forms, J05, J0501 and J0502, each followed on the
                ' next flag by its H form.
                If pr1.J05印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Worked case: Sel(9) and Sel(10) are both 1, i is 0 on arrival, and both prints
            ' return True. The J05 path goes to slot 0 and the J05H path to slot 1.
            If Psel.Sel(10) = 1 Then
                If pr1.J05H印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' J0501 sits between J05H and J0501H. With all of Sel(9) to Sel(12) chosen and every
            ' print True, the merge order is J05, J05H, J0501, J0501H.
            If Psel.Sel(11) = 1 Then
                If pr1.J0501印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The J0501H print is still tried when the J0501 print just returned False. Its path
            ' then takes the slot J0501 would have used.
            If Psel.Sel(12) = 1 Then
                If pr1.J0501H印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(13) and Sel(14) hold the J0502 pair, the last H pair in this method.
            If Psel.Sel(13) = 1 Then
                If pr1.J0502印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' After this block, i holds the number of paths from Sel(1) to Sel(14). That is at
            ' most 15, because Sel(3) alone can add two.
            If Psel.Sel(14) = 1 Then
                If pr1.J0502H印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(15) is the first flag whose form has steps on pt before its print. Each such
            ' block has the same shape: pt.Open, copy the five page values, call steps 1 to 8 in
            ' that order, pt.Close, then the print on pr1. The print is attempted only after all
            ' eight steps have returned. No step result is checked, so a failing step shows only
            ' as an exception, and that ends the whole method through the Catch.
            If Psel.Sel(15) = 1 Then
                ' pt is opened and closed inside each block, so no block relies on an earlier one
                ' having left pt open.
                pt.Open()
                ' The five values are copied after every Open, in every block that uses pt, rather
                ' than once before the first block.
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ' These assignments read the page's fields each time. No statement in PrintJ
                ' assigns those fields, so every pt block copies the same five values.
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                ' gdiv is the last of the five copies, so all five are set on pt before step 1 is
                ' called.
                pt.gdiv = gdiv

                ' In uncoded blocks, steps 1 to 4 take gikbn1 and steps 5 to 8 take no argument.
                ' Keep the order 1 to 8, and keep all eight before pt.Close.
                pt.J07011FS1(gikbn1)
                ' gikbn1 is also a page field that PrintJ never assigns, so steps 1 to 4 of each
                ' pt block in this method receive the same value.
                pt.J07011FS2(gikbn1)
                pt.J07011FS3(gikbn1)
                pt.J07011FS4(gikbn1)
                ' Steps 5 to 8 get no argument from this block. The five copied fields and the
                ' gikbn1 given to steps 1 to 4 are all this block hands to pt by assignment or
                ' argument.
                pt.J07011FS5()
                pt.J07011FS6()
                pt.J07011FS7()
                pt.J07011FS8()
                ' Close is on the normal path only. If a step throws, the Catch is entered without
                ' this call; the Catch then closes pt, and the Finally closes pr1.
                pt.Close()
                ' The print runs after pt.Close. A False result drops this form even though its
                ' eight steps have already run.
                If pr1.J07011F印_Print = True Then
                    ' Reached only after the eight steps and pt.Close have returned. A False print
                    ' leaves i unchanged, and the Sel(192) check comes next.
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(192) is checked here, right after Sel(15) and before Sel(16), not after
            ' Sel(191). The paths are merged in the order these blocks run, so page order in the
            ' output follows a block's position in this method, not its Sel index. Every index
            ' from 192 to 253 is placed next to its related forms in the same way, so a new form
            ' belongs at the point where its pages should appear.
            If Psel.Sel(192) = 1 Then
                ' pt.Open is called again here even when the Sel(15) block has just called
                ' pt.Close, because each pt block has its own Open and Close pair.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Sel(192) runs the FZS routines and prints through J07011FZ印_Print. It uses the
                ' same five values and the same gikbn1 as Sel(15). When both flags are 1, the two
                ' sets of steps run one after the other, each inside its own Open and Close.
                pt.J07011FZS1(gikbn1)
                ' The FZS steps keep the FS argument pattern: gikbn1 for steps 1 to 4, and no
                ' argument for steps 5 to 8.
                pt.J07011FZS2(gikbn1)
                pt.J07011FZS3(gikbn1)
                pt.J07011FZS4(gikbn1)
                pt.J07011FZS5()
                pt.J07011FZS6()
                pt.J07011FZS7()
                pt.J07011FZS8()
                ' pt.Close comes before the FZ print, so that print is never called between an
                ' Open and its Close.
                pt.Close()
                ' J07011FZ印_Print is reached only from this flag.
                If pr1.J07011FZ印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The non-F J07011 form runs no steps on pt here, whether or not Sel(15) or Sel(192)
            ' was selected.
            If Psel.Sel(16) = 1 Then
                ' With Sel(15), Sel(192) and Sel(16) all 1 and every print True, the pages run
                ' J07011F, J07011FZ, then J07011, in three consecutive slots.
                If pr1.J07011印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(17) is the first coded form. Its code "7111" goes to all eight steps, including
            ' steps 5 to 8, which take no argument in uncoded blocks. The same code is then set in
            ' pr1.gskbn1 before the print.
            If Psel.Sel(17) = 1 Then
                ' The coded blocks call pt.Open and copy the same five fields as the uncoded ones.
                ' Only the routine names and the extra code argument differ.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Each coded block passes one code string to the eight calls and to gskbn1. Every
                ' coded block in this method keeps these nine strings equal.
                pt.J070111FS1(gikbn1, "7111")
                ' Steps 2 to 4 repeat the pair of arguments given to step 1: gikbn1 and the code.
                pt.J070111FS2(gikbn1, "7111")
                pt.J070111FS3(gikbn1, "7111")
                pt.J070111FS4(gikbn1, "7111")
                pt.J070111FS5("7111")
                pt.J070111FS6("7111")
                pt.J070111FS7("7111")
                pt.J070111FS8("7111")
                pt.Close()
                ' gskbn1 is assigned after pt.Close and before the print. It stays set on pr1
                ' after the block, so any later block that does not assign it still sees "7111" or
                ' whatever code was set last.
                pr1.gskbn1 = "7111"
                ' J070111F印_Print is used only for "7111".
                If pr1.J070111F印_Print = True Then
                    ' With Sel(17) and Sel(18) both chosen, the F path is stored before the non-F
                    ' print runs, so the F pages come first.
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(18) is the non-F form for "7111".
            If Psel.Sel(18) = 1 Then
                ' The code is set again here, so the print gets "7111" even when Sel(17) was not
                ' selected.
                pr1.gskbn1 = "7111"
                ' This block makes no pt calls. The only state it sets before printing is gskbn1,
                ' assigned just above.
                If pr1.J070111印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Codes "7112" to "7119" and "711A" share the J070112 steps and the same two prints,
            ' J070112F印_Print and J070112印_Print. The code passed to the steps and set in gskbn1
            ' is the only thing that separates these forms. Each code has two flags: the F form
            ' first, then the non-F form.
            If Psel.Sel(19) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' From "7112" on, codes go to the J070112 routines, not to the J070111 routines
                ' used for "7111".
                pt.J070112FS1(gikbn1, "7112")
                pt.J070112FS2(gikbn1, "7112")
                pt.J070112FS3(gikbn1, "7112")
                pt.J070112FS4(gikbn1, "7112")
                pt.J070112FS5("7112")
                pt.J070112FS6("7112")
                pt.J070112FS7("7112")
                pt.J070112FS8("7112")
                pt.Close()
                ' The steps received "7112" as an argument, but this block hands the code to the
                ' print only through this field. The assignment must therefore stay before the
                ' print call.
                pr1.gskbn1 = "7112"
                ' This same print method serves every code from "7112" to "711A".
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(20), the non-F form for "7112", sets its code itself, as every non-F coded block
            ' does.
            If Psel.Sel(20) = 1 Then
                ' Without this line, the non-F print would see the code left by an earlier block.
                ' For example, it would see "7111" when Sel(17) or Sel(18) ran and Sel(19) did
                ' not.
                pr1.gskbn1 = "7112"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(21) and Sel(22) are the pair for "7113".
            If Psel.Sel(21) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The same J070112 routines as in the "7112" block. Only the string argument
                ' changes, to "7113".
                pt.J070112FS1(gikbn1, "7113")
                pt.J070112FS2(gikbn1, "7113")
                pt.J070112FS3(gikbn1, "7113")
                pt.J070112FS4(gikbn1, "7113")
                pt.J070112FS5("7113")
                pt.J070112FS6("7113")
                pt.J070112FS7("7113")
                pt.J070112FS8("7113")
                pt.Close()
                ' gskbn1 moves from the previous code to "7113". The previous code is "7112" when
                ' Sel(19) or Sel(20) ran.
                pr1.gskbn1 = "7113"
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(22) = 1 Then
                ' Sel(22) chosen alone still prints with "7113", because the code is set here
                ' rather than taken from Sel(21).
                pr1.gskbn1 = "7113"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(23) and Sel(24): "7114".
            If Psel.Sel(23) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' All eight calls here and the gskbn1 assignment below carry "7114". When changing
                ' the code, change all nine strings together, or the steps and the print will work
                ' from different codes.
                pt.J070112FS1(gikbn1, "7114")
                pt.J070112FS2(gikbn1, "7114")
                pt.J070112FS3(gikbn1, "7114")
                pt.J070112FS4(gikbn1, "7114")
                pt.J070112FS5("7114")
                pt.J070112FS6("7114")
                pt.J070112FS7("7114")
                pt.J070112FS8("7114")
                pt.Close()
                ' Worked case for the shared print: with Sel(19), Sel(21) and Sel(23) all 1,
                ' J070112F印_Print runs three times. It sees "7112", "7113" and "7114" in gskbn1 in
                ' turn.
                pr1.gskbn1 = "7114"
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(24) = 1 Then
                ' Sel(24) sets "7114" even when Sel(23) has just set the same value. In that case
                ' the repeated write changes nothing.
                pr1.gskbn1 = "7114"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(25) and Sel(26): "7115".
            If Psel.Sel(25) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The "7115" block repeats the J070112 calls with only the code string changed.
                pt.J070112FS1(gikbn1, "7115")
                pt.J070112FS2(gikbn1, "7115")
                pt.J070112FS3(gikbn1, "7115")
                pt.J070112FS4(gikbn1, "7115")
                pt.J070112FS5("7115")
                pt.J070112FS6("7115")
                pt.J070112FS7("7115")
                pt.J070112FS8("7115")
                pt.Close()
                pr1.gskbn1 = "7115"
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(26) = 1 Then
                ' Without Sel(25), gskbn1 arrives still holding "7114" or an earlier code. This
                ' assignment replaces it before the non-F print.
                pr1.gskbn1 = "7115"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(27) and Sel(28): "7116".
            If Psel.Sel(27) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Codes up to "7116" use flags 19 to 28. The later codes of this group use flags
                ' above 191.
                pt.J070112FS1(gikbn1, "7116")
                pt.J070112FS2(gikbn1, "7116")
                pt.J070112FS3(gikbn1, "7116")
                pt.J070112FS4(gikbn1, "7116")
                pt.J070112FS5("7116")
                pt.J070112FS6("7116")
                pt.J070112FS7("7116")
                pt.J070112FS8("7116")
                pt.Close()
                pr1.gskbn1 = "7116"
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(28) = 1 Then
                pr1.gskbn1 = "7116"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(193) and Sel(194) give "7117". They sit here in code order, so the pages for
            ' "7117" follow those for "7116" in the merged file.
            If Psel.Sel(193) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The "7117" steps call the same J070112 routines as "7116". The jump in flag
                ' numbers, from Sel(28) to Sel(193), has no effect on the calls.
                pt.J070112FS1(gikbn1, "7117")
                pt.J070112FS2(gikbn1, "7117")
                pt.J070112FS3(gikbn1, "7117")
                pt.J070112FS4(gikbn1, "7117")
                pt.J070112FS5("7117")
                pt.J070112FS6("7117")
                pt.J070112FS7("7117")
                pt.J070112FS8("7117")
                pt.Close()
                pr1.gskbn1 = "7117"
                ' J070112F印_Print can run up to nine times in one PrintJ call, once for each code
                ' from "7112" to "711A". Each run's path is read before the next block starts.
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(194) = 1 Then
                ' The non-F "7117" print follows the F form's pages when both are chosen, since
                ' Sel(194) is checked right after Sel(193).
                pr1.gskbn1 = "7117"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(195) and Sel(196): "7118".
            If Psel.Sel(195) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The "7118" F path is appended after any "7117" pages, because flag 195 is
                ' checked after flag 194.
                pt.J070112FS1(gikbn1, "7118")
                pt.J070112FS2(gikbn1, "7118")
                pt.J070112FS3(gikbn1, "7118")
                pt.J070112FS4(gikbn1, "7118")
                pt.J070112FS5("7118")
                pt.J070112FS6("7118")
                pt.J070112FS7("7118")
                pt.J070112FS8("7118")
                pt.Close()
                pr1.gskbn1 = "7118"
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(196) = 1 Then
                ' Sel(196) replaces "7118Z"-free "7118" state only if a different code arrived;
                ' with Sel(195) just run, gskbn1 already holds "7118".
                pr1.gskbn1 = "7118"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(197) and Sel(198): "7119".
            If Psel.Sel(197) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070112FS1(gikbn1, "7119")
                pt.J070112FS2(gikbn1, "7119")
                pt.J070112FS3(gikbn1, "7119")
                pt.J070112FS4(gikbn1, "7119")
                pt.J070112FS5("7119")
                pt.J070112FS6("7119")
                pt.J070112FS7("7119")
                pt.J070112FS8("7119")
                pt.Close()
                pr1.gskbn1 = "7119"
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(198) = 1 Then
                ' Sel(198) is the last code of this group with a final digit. "711A" follows under
                ' Sel(238).
                pr1.gskbn1 = "7119"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(238) and Sel(239) give "711A", the code after "7119"; the string stays four
            ' characters long.
            If Psel.Sel(238) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The "711A" steps call the same J070112 routines. The code is passed as a plain
                ' string, so the routines receive the letter exactly as written.
                pt.J070112FS1(gikbn1, "711A")
                pt.J070112FS2(gikbn1, "711A")
                pt.J070112FS3(gikbn1, "711A")
                pt.J070112FS4(gikbn1, "711A")
                pt.J070112FS5("711A")
                pt.J070112FS6("711A")
                pt.J070112FS7("711A")
                pt.J070112FS8("711A")
                pt.Close()
                ' After this block gskbn1 holds "711A". The uncoded blocks that follow keep that
                ' value unchanged.
                pr1.gskbn1 = "711A"
                If pr1.J070112F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(239) = 1 Then
                ' Worked case: Sel(239) alone in this group gives one non-F print with gskbn1 =
                ' "711A". Over the whole group, J070112印_Print can run up to nine times in one
                ' call.
                pr1.gskbn1 = "711A"
                If pr1.J070112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(29) returns to the uncoded shape: steps 1 to 4 take gikbn1 only, and gskbn1 is
            ' not assigned. pr1.gskbn1 therefore still holds the code of the last coded block that
            ' ran, or the value it had before this method if none ran.
            If Psel.Sel(29) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Worked case of the carried-over field: Sel(24) and Sel(29) are both 1 and no
                ' coded block between them is chosen. J07013F印_Print then runs with gskbn1 =
                ' "7114".
                pt.J07013FS1(gikbn1)
                pt.J07013FS2(gikbn1)
                pt.J07013FS3(gikbn1)
                pt.J07013FS4(gikbn1)
                pt.J07013FS5()
                pt.J07013FS6()
                pt.J07013FS7()
                pt.J07013FS8()
                pt.Close()
                ' Printed without any assignment to gskbn1 in this block.
                If pr1.J07013F印_Print = True Then
                    ' Only the J07013F print decides whether this path is kept. The eight steps
                    ' above give no result that the block tests.
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(30) prints J07013 without steps on pt.
            If Psel.Sel(30) = 1 Then
                ' Sel(30) prints J07013 with no pt work, so it can run when Sel(29) was not
                ' chosen. It also sees the gskbn1 value carried over from the coded blocks.
                If pr1.J07013印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(31) to Sel(34) repeat the pair shape for J07015 and J07016: an F form with its
            ' own steps on pt, then a non-F form with none.
            If Psel.Sel(31) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The J07015 steps follow the uncoded pattern: gikbn1 goes to steps 1 to 4, and
                ' nothing goes to steps 5 to 8.
                pt.J07015FS1(gikbn1)
                pt.J07015FS2(gikbn1)
                pt.J07015FS3(gikbn1)
                pt.J07015FS4(gikbn1)
                pt.J07015FS5()
                pt.J07015FS6()
                pt.J07015FS7()
                pt.J07015FS8()
                pt.Close()
                If pr1.J07015F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(32) = 1 Then
                ' The non-F J07015 print follows its F form. If both return True, their paths take
                ' adjacent slots.
                If pr1.J07015印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(33) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Sel(33) makes its own pt.Open and pt.Close calls even when Sel(31) has just made
                ' the same calls.
                pt.J07016FS1(gikbn1)
                pt.J07016FS2(gikbn1)
                pt.J07016FS3(gikbn1)
                pt.J07016FS4(gikbn1)
                pt.J07016FS5()
                pt.J07016FS6()
                pt.J07016FS7()
                pt.J07016FS8()
                pt.Close()
                If pr1.J07016F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(34) = 1 Then
                If pr1.J07016印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(35) and Sel(36) are separate F forms. The FZS routines and J07021FZ印_Print are
            ' used only by Sel(36). Both flags can be chosen, and each runs its own eight steps.
            If Psel.Sel(35) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Sel(35) uses the FS routines of J07021. Sel(36) below uses the FZS routines.
                pt.J07021FS1(gikbn1)
                pt.J07021FS2(gikbn1)
                pt.J07021FS3(gikbn1)
                pt.J07021FS4(gikbn1)
                pt.J07021FS5()
                pt.J07021FS6()
                pt.J07021FS7()
                pt.J07021FS8()
                pt.Close()
                If pr1.J07021F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(36) = 1 Then
                ' pt.Open is called afresh after the Close of Sel(35), so both F forms can be
                ' chosen together.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The FZS steps keep the same argument pattern as FS: gikbn1 for steps 1 to 4, and
                ' none for steps 5 to 8.
                pt.J07021FZS1(gikbn1)
                pt.J07021FZS2(gikbn1)
                pt.J07021FZS3(gikbn1)
                pt.J07021FZS4(gikbn1)
                pt.J07021FZS5()
                pt.J07021FZS6()
                pt.J07021FZS7()
                pt.J07021FZS8()
                pt.Close()
                ' With Sel(35), Sel(36) and Sel(37) all 1 and every print True, the merge gets the
                ' J07021F, J07021FZ and J07021 pages in that order.
                If pr1.J07021FZ印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(37) is the single non-F form after both J07021 F forms.
            If Psel.Sel(37) = 1 Then
                ' The non-F J07021 print runs no pt steps. gskbn1 still holds the last code set
                ' before this point, such as "711A" when Sel(238) or Sel(239) ran.
                If pr1.J07021印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(38) opens the J070211 group. Each code from "7211" to "721A" has three flags:
            ' the F form with the plain code, the F form with the Z code, and the non-F form with
            ' the plain code.
            If Psel.Sel(38) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The J070211 routines take the code in the same argument positions as the J070112
                ' ones.
                pt.J070211FS1(gikbn1, "7211")
                pt.J070211FS2(gikbn1, "7211")
                pt.J070211FS3(gikbn1, "7211")
                pt.J070211FS4(gikbn1, "7211")
                pt.J070211FS5("7211")
                pt.J070211FS6("7211")
                pt.J070211FS7("7211")
                pt.J070211FS8("7211")
                pt.Close()
                ' The plain code has four characters. The Z twin under the next flag writes five.
                pr1.gskbn1 = "7211"
                ' As in the J070112 group, one print method serves every code of this group; only
                ' gskbn1 differs.
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' This Z selection calls the same J070211FS routines and the same J070211F印_Print as
            ' Sel(38). The only difference is the code: "7211Z" instead of "7211", in all eight
            ' steps and in pr1.gskbn1. Every code from "7211" to "721A" has such a Z twin, and no
            ' other coded group in this method has one.
            If Psel.Sel(39) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Worked case: Sel(38), Sel(39) and Sel(40) are all 1 and every print returns
                ' True. Three paths are appended, with codes "7211", "7211Z", then "7211", and
                ' gskbn1 ends as "7211".
                pt.J070211FS1(gikbn1, "7211Z")
                pt.J070211FS2(gikbn1, "7211Z")
                pt.J070211FS3(gikbn1, "7211Z")
                pt.J070211FS4(gikbn1, "7211Z")
                pt.J070211FS5("7211Z")
                pt.J070211FS6("7211Z")
                pt.J070211FS7("7211Z")
                pt.J070211FS8("7211Z")
                pt.Close()
                ' With the Z the code is five characters, one more than the plain four-character
                ' codes.
                pr1.gskbn1 = "7211Z"
                ' Same print as Sel(38). The only thing that differs from the Sel(38) print call
                ' is the value now in gskbn1.
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(40) is checked after both F variants of "7211", so its non-F pages come after
            ' them.
            If Psel.Sel(40) = 1 Then
                ' The non-F form gets "7211" without the Z, whichever of Sel(38) or Sel(39) ran
                ' before it. Setting the code here keeps this print from depending on the value an
                ' earlier block left in gskbn1.
                pr1.gskbn1 = "7211"
                ' J070211印_Print serves the non-F forms of all ten codes in this group.
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(41) to Sel(43): "7212", "7212Z", then the non-F form with "7212".
            If Psel.Sel(41) = 1 Then
                ' "7212" opens the second triple, with the same three-flag shape as "7211".
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7212")
                pt.J070211FS2(gikbn1, "7212")
                pt.J070211FS3(gikbn1, "7212")
                pt.J070211FS4(gikbn1, "7212")
                pt.J070211FS5("7212")
                pt.J070211FS6("7212")
                pt.J070211FS7("7212")
                pt.J070211FS8("7212")
                pt.Close()
                pr1.gskbn1 = "7212"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The Z variant calls pt.Open and all eight steps again rather than reusing the calls
            ' made under Sel(41).
            If Psel.Sel(42) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7212Z")
                pt.J070211FS2(gikbn1, "7212Z")
                pt.J070211FS3(gikbn1, "7212Z")
                pt.J070211FS4(gikbn1, "7212Z")
                pt.J070211FS5("7212Z")
                pt.J070211FS6("7212Z")
                pt.J070211FS7("7212Z")
                pt.J070211FS8("7212Z")
                pt.Close()
                pr1.gskbn1 = "7212Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(43) = 1 Then
                ' When Sel(42) ran, gskbn1 arrives as "7212Z". This line sets it back to "7212"
                ' before the non-F print.
                pr1.gskbn1 = "7212"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(44) to Sel(46): "7213", "7213Z", then "7213".
            If Psel.Sel(44) = 1 Then
                ' "7213" uses flags 44 to 46, three consecutive flags like the earlier triples of
                ' this group.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7213")
                pt.J070211FS2(gikbn1, "7213")
                pt.J070211FS3(gikbn1, "7213")
                pt.J070211FS4(gikbn1, "7213")
                pt.J070211FS5("7213")
                pt.J070211FS6("7213")
                pt.J070211FS7("7213")
                pt.J070211FS8("7213")
                pt.Close()
                pr1.gskbn1 = "7213"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(45) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7213Z")
                pt.J070211FS2(gikbn1, "7213Z")
                pt.J070211FS3(gikbn1, "7213Z")
                pt.J070211FS4(gikbn1, "7213Z")
                pt.J070211FS5("7213Z")
                pt.J070211FS6("7213Z")
                pt.J070211FS7("7213Z")
                pt.J070211FS8("7213Z")
                pt.Close()
                pr1.gskbn1 = "7213Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(46) = 1 Then
                ' Worked count: with Sel(44) to Sel(46) all 1 and every print True, i grows by
                ' three. gskbn1 goes "7213", then "7213Z", then "7213".
                pr1.gskbn1 = "7213"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(47) to Sel(49): "7214", "7214Z", then "7214".
            If Psel.Sel(47) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7214")
                pt.J070211FS2(gikbn1, "7214")
                pt.J070211FS3(gikbn1, "7214")
                pt.J070211FS4(gikbn1, "7214")
                pt.J070211FS5("7214")
                pt.J070211FS6("7214")
                pt.J070211FS7("7214")
                pt.J070211FS8("7214")
                pt.Close()
                pr1.gskbn1 = "7214"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(48) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7214Z")
                pt.J070211FS2(gikbn1, "7214Z")
                pt.J070211FS3(gikbn1, "7214Z")
                pt.J070211FS4(gikbn1, "7214Z")
                pt.J070211FS5("7214Z")
                pt.J070211FS6("7214Z")
                pt.J070211FS7("7214Z")
                pt.J070211FS8("7214Z")
                pt.Close()
                pr1.gskbn1 = "7214Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(49) = 1 Then
                ' Sel(49) sets "7214" over a possible "7214Z" left by Sel(48).
                pr1.gskbn1 = "7214"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(50) to Sel(52): "7215", "7215Z", then "7215".
            If Psel.Sel(50) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7215")
                pt.J070211FS2(gikbn1, "7215")
                pt.J070211FS3(gikbn1, "7215")
                pt.J070211FS4(gikbn1, "7215")
                pt.J070211FS5("7215")
                pt.J070211FS6("7215")
                pt.J070211FS7("7215")
                pt.J070211FS8("7215")
                pt.Close()
                pr1.gskbn1 = "7215"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(51) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7215Z")
                pt.J070211FS2(gikbn1, "7215Z")
                pt.J070211FS3(gikbn1, "7215Z")
                pt.J070211FS4(gikbn1, "7215Z")
                pt.J070211FS5("7215Z")
                pt.J070211FS6("7215Z")
                pt.J070211FS7("7215Z")
                pt.J070211FS8("7215Z")
                pt.Close()
                pr1.gskbn1 = "7215Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(52) = 1 Then
                ' As in each triple, the non-F print gets the plain code "7215" even when the Z
                ' block ran just before.
                pr1.gskbn1 = "7215"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(53) to Sel(55): "7216", "7216Z", then "7216".
            If Psel.Sel(53) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7216")
                pt.J070211FS2(gikbn1, "7216")
                pt.J070211FS3(gikbn1, "7216")
                pt.J070211FS4(gikbn1, "7216")
                pt.J070211FS5("7216")
                pt.J070211FS6("7216")
                pt.J070211FS7("7216")
                pt.J070211FS8("7216")
                pt.Close()
                pr1.gskbn1 = "7216"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(54) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7216Z")
                pt.J070211FS2(gikbn1, "7216Z")
                pt.J070211FS3(gikbn1, "7216Z")
                pt.J070211FS4(gikbn1, "7216Z")
                pt.J070211FS5("7216Z")
                pt.J070211FS6("7216Z")
                pt.J070211FS7("7216Z")
                pt.J070211FS8("7216Z")
                pt.Close()
                pr1.gskbn1 = "7216Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(55) = 1 Then
                ' The non-F "7216" print is the last block of this group with a flag below 191.
                ' The group resumes with "7217" under Sel(199).
                pr1.gskbn1 = "7216"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(199) to Sel(201): "7217", "7217Z", then "7217". Indexes above 191 again sit in
            ' code order.
            If Psel.Sel(199) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' "7217" uses flags 199 to 201. It calls the same J070211 routines as the lower
                ' codes.
                pt.J070211FS1(gikbn1, "7217")
                pt.J070211FS2(gikbn1, "7217")
                pt.J070211FS3(gikbn1, "7217")
                pt.J070211FS4(gikbn1, "7217")
                pt.J070211FS5("7217")
                pt.J070211FS6("7217")
                pt.J070211FS7("7217")
                pt.J070211FS8("7217")
                pt.Close()
                pr1.gskbn1 = "7217"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(200) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7217Z")
                pt.J070211FS2(gikbn1, "7217Z")
                pt.J070211FS3(gikbn1, "7217Z")
                pt.J070211FS4(gikbn1, "7217Z")
                pt.J070211FS5("7217Z")
                pt.J070211FS6("7217Z")
                pt.J070211FS7("7217Z")
                pt.J070211FS8("7217Z")
                pt.Close()
                pr1.gskbn1 = "7217Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(201) = 1 Then
                ' Sel(201) gives "7217" to the non-F print whichever of Sel(199) and Sel(200) ran.
                pr1.gskbn1 = "7217"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(202) to Sel(204): "7218", "7218Z", then "7218".
            If Psel.Sel(202) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The "7218" F form runs after any "7217" pages, in code order.
                pt.J070211FS1(gikbn1, "7218")
                pt.J070211FS2(gikbn1, "7218")
                pt.J070211FS3(gikbn1, "7218")
                pt.J070211FS4(gikbn1, "7218")
                pt.J070211FS5("7218")
                pt.J070211FS6("7218")
                pt.J070211FS7("7218")
                pt.J070211FS8("7218")
                pt.Close()
                pr1.gskbn1 = "7218"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(203) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7218Z")
                pt.J070211FS2(gikbn1, "7218Z")
                pt.J070211FS3(gikbn1, "7218Z")
                pt.J070211FS4(gikbn1, "7218Z")
                pt.J070211FS5("7218Z")
                pt.J070211FS6("7218Z")
                pt.J070211FS7("7218Z")
                pt.J070211FS8("7218Z")
                pt.Close()
                pr1.gskbn1 = "7218Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(204) = 1 Then
                ' Sel(204) removes any Z left by Sel(203) before the non-F "7218" print.
                pr1.gskbn1 = "7218"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(205) to Sel(207): "7219", "7219Z", then "7219".
            If Psel.Sel(205) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The "7219" F form repeats the J070211 steps with its own code.
                pt.J070211FS1(gikbn1, "7219")
                pt.J070211FS2(gikbn1, "7219")
                pt.J070211FS3(gikbn1, "7219")
                pt.J070211FS4(gikbn1, "7219")
                pt.J070211FS5("7219")
                pt.J070211FS6("7219")
                pt.J070211FS7("7219")
                pt.J070211FS8("7219")
                pt.Close()
                pr1.gskbn1 = "7219"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(206) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070211FS1(gikbn1, "7219Z")
                pt.J070211FS2(gikbn1, "7219Z")
                pt.J070211FS3(gikbn1, "7219Z")
                pt.J070211FS4(gikbn1, "7219Z")
                pt.J070211FS5("7219Z")
                pt.J070211FS6("7219Z")
                pt.J070211FS7("7219Z")
                pt.J070211FS8("7219Z")
                pt.Close()
                pr1.gskbn1 = "7219Z"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(207) = 1 Then
                ' The non-F "7219" print gets the plain code, as in the other triples.
                pr1.gskbn1 = "7219"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(240) to Sel(242): "721A", "721AZ", then "721A".
            If Psel.Sel(240) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' "721A" takes the letter where the lower codes have a digit. The string is still
                ' four characters.
                pt.J070211FS1(gikbn1, "721A")
                pt.J070211FS2(gikbn1, "721A")
                pt.J070211FS3(gikbn1, "721A")
                pt.J070211FS4(gikbn1, "721A")
                pt.J070211FS5("721A")
                pt.J070211FS6("721A")
                pt.J070211FS7("721A")
                pt.J070211FS8("721A")
                pt.Close()
                pr1.gskbn1 = "721A"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(241) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The Z twin of "721A" passes "721AZ", five characters, to the same routines.
                pt.J070211FS1(gikbn1, "721AZ")
                pt.J070211FS2(gikbn1, "721AZ")
                pt.J070211FS3(gikbn1, "721AZ")
                pt.J070211FS4(gikbn1, "721AZ")
                pt.J070211FS5("721AZ")
                pt.J070211FS6("721AZ")
                pt.J070211FS7("721AZ")
                pt.J070211FS8("721AZ")
                pt.Close()
                ' After this block gskbn1 holds "721AZ". Unless Sel(242) runs next, the uncoded
                ' J07022 blocks inherit that value.
                pr1.gskbn1 = "721AZ"
                If pr1.J070211F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(242) = 1 Then
                ' Last non-F print of the group. By this point J070211印_Print can have run ten
                ' times, and J070211F印_Print twenty, counting each plain and Z code.
                pr1.gskbn1 = "721A"
                If pr1.J070211印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(56) and Sel(57) are the uncoded J07022 pair; gskbn1 is not assigned in either.
            If Psel.Sel(56) = 1 Then
                ' On entering the J07022 pair, gskbn1 still holds the last J070211 code set. For
                ' example, it is "721AZ" when Sel(241) ran and Sel(242) did not.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07022FS1(gikbn1)
                pt.J07022FS2(gikbn1)
                pt.J07022FS3(gikbn1)
                pt.J07022FS4(gikbn1)
                pt.J07022FS5()
                pt.J07022FS6()
                pt.J07022FS7()
                pt.J07022FS8()
                pt.Close()
                If pr1.J07022F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(57) = 1 Then
                ' The non-F J07022 print also runs with the carried-over gskbn1 value.
                If pr1.J07022印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(58) opens the J070221 group: "7221" to "7229" and "722A". Each code has two
            ' flags, the F form then the non-F form, and there are no Z forms.
            If Psel.Sel(58) = 1 Then
                ' First block of the J070221 group. Its pt calls use the J070221 routines with
                ' "7221".
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7221")
                pt.J070221FS2(gikbn1, "7221")
                pt.J070221FS3(gikbn1, "7221")
                pt.J070221FS4(gikbn1, "7221")
                pt.J070221FS5("7221")
                pt.J070221FS6("7221")
                pt.J070221FS7("7221")
                pt.J070221FS8("7221")
                pt.Close()
                ' Replaces whichever J070211 code gskbn1 held, with or without its Z.
                pr1.gskbn1 = "7221"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(59) = 1 Then
                pr1.gskbn1 = "7221"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(60) and Sel(61): "7222".
            If Psel.Sel(60) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' "7222" repeats the J070221 calls with only the string changed.
                pt.J070221FS1(gikbn1, "7222")
                pt.J070221FS2(gikbn1, "7222")
                pt.J070221FS3(gikbn1, "7222")
                pt.J070221FS4(gikbn1, "7222")
                pt.J070221FS5("7222")
                pt.J070221FS6("7222")
                pt.J070221FS7("7222")
                pt.J070221FS8("7222")
                pt.Close()
                pr1.gskbn1 = "7222"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(61) = 1 Then
                pr1.gskbn1 = "7222"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(62) and Sel(63): "7223".
            If Psel.Sel(62) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7223")
                pt.J070221FS2(gikbn1, "7223")
                pt.J070221FS3(gikbn1, "7223")
                pt.J070221FS4(gikbn1, "7223")
                pt.J070221FS5("7223")
                pt.J070221FS6("7223")
                pt.J070221FS7("7223")
                pt.J070221FS8("7223")
                pt.Close()
                pr1.gskbn1 = "7223"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(63) = 1 Then
                pr1.gskbn1 = "7223"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(64) and Sel(65): "7224".
            If Psel.Sel(64) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7224")
                pt.J070221FS2(gikbn1, "7224")
                pt.J070221FS3(gikbn1, "7224")
                pt.J070221FS4(gikbn1, "7224")
                pt.J070221FS5("7224")
                pt.J070221FS6("7224")
                pt.J070221FS7("7224")
                pt.J070221FS8("7224")
                pt.Close()
                pr1.gskbn1 = "7224"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(65) = 1 Then
                pr1.gskbn1 = "7224"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(66) and Sel(67): "7225".
            If Psel.Sel(66) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7225")
                pt.J070221FS2(gikbn1, "7225")
                pt.J070221FS3(gikbn1, "7225")
                pt.J070221FS4(gikbn1, "7225")
                pt.J070221FS5("7225")
                pt.J070221FS6("7225")
                pt.J070221FS7("7225")
                pt.J070221FS8("7225")
                pt.Close()
                pr1.gskbn1 = "7225"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(67) = 1 Then
                pr1.gskbn1 = "7225"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(68) and Sel(69): "7226".
            If Psel.Sel(68) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7226")
                pt.J070221FS2(gikbn1, "7226")
                pt.J070221FS3(gikbn1, "7226")
                pt.J070221FS4(gikbn1, "7226")
                pt.J070221FS5("7226")
                pt.J070221FS6("7226")
                pt.J070221FS7("7226")
                pt.J070221FS8("7226")
                pt.Close()
                pr1.gskbn1 = "7226"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(69) = 1 Then
                pr1.gskbn1 = "7226"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(208) and Sel(209): "7227", placed here in code order.
            If Psel.Sel(208) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7227")
                pt.J070221FS2(gikbn1, "7227")
                pt.J070221FS3(gikbn1, "7227")
                pt.J070221FS4(gikbn1, "7227")
                pt.J070221FS5("7227")
                pt.J070221FS6("7227")
                pt.J070221FS7("7227")
                pt.J070221FS8("7227")
                pt.Close()
                pr1.gskbn1 = "7227"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(209) = 1 Then
                pr1.gskbn1 = "7227"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(210) and Sel(211): "7228".
            If Psel.Sel(210) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7228")
                pt.J070221FS2(gikbn1, "7228")
                pt.J070221FS3(gikbn1, "7228")
                pt.J070221FS4(gikbn1, "7228")
                pt.J070221FS5("7228")
                pt.J070221FS6("7228")
                pt.J070221FS7("7228")
                pt.J070221FS8("7228")
                pt.Close()
                pr1.gskbn1 = "7228"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(211) = 1 Then
                pr1.gskbn1 = "7228"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(212) and Sel(213): "7229".
            If Psel.Sel(212) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "7229")
                pt.J070221FS2(gikbn1, "7229")
                pt.J070221FS3(gikbn1, "7229")
                pt.J070221FS4(gikbn1, "7229")
                pt.J070221FS5("7229")
                pt.J070221FS6("7229")
                pt.J070221FS7("7229")
                pt.J070221FS8("7229")
                pt.Close()
                pr1.gskbn1 = "7229"
                ' J070221F印_Print can run up to ten times in one call, for codes "7221" to "722A".
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(213) = 1 Then
                pr1.gskbn1 = "7229"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(243) and Sel(244): "722A".
            If Psel.Sel(243) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070221FS1(gikbn1, "722A")
                pt.J070221FS2(gikbn1, "722A")
                pt.J070221FS3(gikbn1, "722A")
                pt.J070221FS4(gikbn1, "722A")
                pt.J070221FS5("722A")
                pt.J070221FS6("722A")
                pt.J070221FS7("722A")
                pt.J070221FS8("722A")
                pt.Close()
                pr1.gskbn1 = "722A"
                If pr1.J070221F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(244) = 1 Then
                ' After Sel(244), gskbn1 is "722A". The J07023 to J07026 blocks below do not
                ' change it.
                pr1.gskbn1 = "722A"
                If pr1.J070221印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(70) to Sel(77) are four uncoded pairs, J07023 to J07026. Each F form has its own
            ' steps on pt and is followed by its non-F form.
            If Psel.Sel(70) = 1 Then
                ' gskbn1 arrives holding the last J070221 code set. Worked case: with Sel(243) = 1
                ' and Sel(244) = 0, it is "722A" during each J07023 to J07026 print.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07023FS1(gikbn1)
                pt.J07023FS2(gikbn1)
                pt.J07023FS3(gikbn1)
                pt.J07023FS4(gikbn1)
                pt.J07023FS5()
                pt.J07023FS6()
                pt.J07023FS7()
                pt.J07023FS8()
                pt.Close()
                If pr1.J07023F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(71) = 1 Then
                ' Sel(71) prints J07023 without pt work. The J07023F steps run only under Sel(70).
                If pr1.J07023印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(72) = 1 Then
                ' Sel(72) to Sel(77) repeat the pair shape of Sel(70) and Sel(71) for J07024,
                ' J07025 and J07026.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07024FS1(gikbn1)
                pt.J07024FS2(gikbn1)
                pt.J07024FS3(gikbn1)
                pt.J07024FS4(gikbn1)
                pt.J07024FS5()
                pt.J07024FS6()
                pt.J07024FS7()
                pt.J07024FS8()
                pt.Close()
                If pr1.J07024F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(73) = 1 Then
                If pr1.J07024印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(74) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07025FS1(gikbn1)
                pt.J07025FS2(gikbn1)
                pt.J07025FS3(gikbn1)
                pt.J07025FS4(gikbn1)
                pt.J07025FS5()
                pt.J07025FS6()
                pt.J07025FS7()
                pt.J07025FS8()
                pt.Close()
                If pr1.J07025F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(75) = 1 Then
                If pr1.J07025印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(76) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07026FS1(gikbn1)
                pt.J07026FS2(gikbn1)
                pt.J07026FS3(gikbn1)
                pt.J07026FS4(gikbn1)
                pt.J07026FS5()
                pt.J07026FS6()
                pt.J07026FS7()
                pt.J07026FS8()
                pt.Close()
                If pr1.J07026F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(77) = 1 Then
                If pr1.J07026印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(78) and Sel(79): the uncoded J07031 pair.
            If Psel.Sel(78) = 1 Then
                ' The J07031 F steps get the same gikbn1 and the same five copied fields as every
                ' earlier pt block.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07031FS1(gikbn1)
                pt.J07031FS2(gikbn1)
                pt.J07031FS3(gikbn1)
                pt.J07031FS4(gikbn1)
                pt.J07031FS5()
                pt.J07031FS6()
                pt.J07031FS7()
                pt.J07031FS8()
                pt.Close()
                If pr1.J07031F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The non-F J07031 print still sees the code last set in the J070221 group, if any
            ' ran.
            If Psel.Sel(79) = 1 Then
                If pr1.J07031印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(80) opens the J070311 group: "7311" to "7319" and "731A", two flags per code and
            ' no Z forms.
            If Psel.Sel(80) = 1 Then
                ' The J070311 group starts here. "7311" replaces whichever J070221 code gskbn1
                ' held.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' Steps 1 to 4 get gikbn1 with "7311", and steps 5 to 8 get "7311" alone, the same
                ' pattern as the earlier coded groups.
                pt.J070311FS1(gikbn1, "7311")
                pt.J070311FS2(gikbn1, "7311")
                pt.J070311FS3(gikbn1, "7311")
                pt.J070311FS4(gikbn1, "7311")
                pt.J070311FS5("7311")
                pt.J070311FS6("7311")
                pt.J070311FS7("7311")
                pt.J070311FS8("7311")
                pt.Close()
                pr1.gskbn1 = "7311"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(81) = 1 Then
                pr1.gskbn1 = "7311"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(82) and Sel(83): "7312".
            If Psel.Sel(82) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7312")
                pt.J070311FS2(gikbn1, "7312")
                pt.J070311FS3(gikbn1, "7312")
                pt.J070311FS4(gikbn1, "7312")
                pt.J070311FS5("7312")
                pt.J070311FS6("7312")
                pt.J070311FS7("7312")
                pt.J070311FS8("7312")
                pt.Close()
                pr1.gskbn1 = "7312"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(83) = 1 Then
                pr1.gskbn1 = "7312"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(84) and Sel(85): "7313".
            If Psel.Sel(84) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7313")
                pt.J070311FS2(gikbn1, "7313")
                pt.J070311FS3(gikbn1, "7313")
                pt.J070311FS4(gikbn1, "7313")
                pt.J070311FS5("7313")
                pt.J070311FS6("7313")
                pt.J070311FS7("7313")
                pt.J070311FS8("7313")
                pt.Close()
                pr1.gskbn1 = "7313"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(85) = 1 Then
                pr1.gskbn1 = "7313"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(86) and Sel(87): "7314".
            If Psel.Sel(86) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7314")
                pt.J070311FS2(gikbn1, "7314")
                pt.J070311FS3(gikbn1, "7314")
                pt.J070311FS4(gikbn1, "7314")
                pt.J070311FS5("7314")
                pt.J070311FS6("7314")
                pt.J070311FS7("7314")
                pt.J070311FS8("7314")
                pt.Close()
                pr1.gskbn1 = "7314"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(87) = 1 Then
                pr1.gskbn1 = "7314"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(88) and Sel(89): "7315".
            If Psel.Sel(88) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7315")
                pt.J070311FS2(gikbn1, "7315")
                pt.J070311FS3(gikbn1, "7315")
                pt.J070311FS4(gikbn1, "7315")
                pt.J070311FS5("7315")
                pt.J070311FS6("7315")
                pt.J070311FS7("7315")
                pt.J070311FS8("7315")
                pt.Close()
                pr1.gskbn1 = "7315"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(89) = 1 Then
                pr1.gskbn1 = "7315"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(90) and Sel(91): "7316".
            If Psel.Sel(90) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7316")
                pt.J070311FS2(gikbn1, "7316")
                pt.J070311FS3(gikbn1, "7316")
                pt.J070311FS4(gikbn1, "7316")
                pt.J070311FS5("7316")
                pt.J070311FS6("7316")
                pt.J070311FS7("7316")
                pt.J070311FS8("7316")
                pt.Close()
                pr1.gskbn1 = "7316"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(91) = 1 Then
                pr1.gskbn1 = "7316"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(214) and Sel(215): "7317".
            If Psel.Sel(214) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7317")
                pt.J070311FS2(gikbn1, "7317")
                pt.J070311FS3(gikbn1, "7317")
                pt.J070311FS4(gikbn1, "7317")
                pt.J070311FS5("7317")
                pt.J070311FS6("7317")
                pt.J070311FS7("7317")
                pt.J070311FS8("7317")
                pt.Close()
                pr1.gskbn1 = "7317"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(215) = 1 Then
                pr1.gskbn1 = "7317"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(216) and Sel(217): "7318".
            If Psel.Sel(216) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7318")
                pt.J070311FS2(gikbn1, "7318")
                pt.J070311FS3(gikbn1, "7318")
                pt.J070311FS4(gikbn1, "7318")
                pt.J070311FS5("7318")
                pt.J070311FS6("7318")
                pt.J070311FS7("7318")
                pt.J070311FS8("7318")
                pt.Close()
                pr1.gskbn1 = "7318"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(217) = 1 Then
                pr1.gskbn1 = "7318"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(218) and Sel(219): "7319".
            If Psel.Sel(218) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "7319")
                pt.J070311FS2(gikbn1, "7319")
                pt.J070311FS3(gikbn1, "7319")
                pt.J070311FS4(gikbn1, "7319")
                pt.J070311FS5("7319")
                pt.J070311FS6("7319")
                pt.J070311FS7("7319")
                pt.J070311FS8("7319")
                pt.Close()
                pr1.gskbn1 = "7319"
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(219) = 1 Then
                pr1.gskbn1 = "7319"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(245) and Sel(246): "731A".
            If Psel.Sel(245) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070311FS1(gikbn1, "731A")
                pt.J070311FS2(gikbn1, "731A")
                pt.J070311FS3(gikbn1, "731A")
                pt.J070311FS4(gikbn1, "731A")
                pt.J070311FS5("731A")
                pt.J070311FS6("731A")
                pt.J070311FS7("731A")
                pt.J070311FS8("731A")
                pt.Close()
                pr1.gskbn1 = "731A"
                ' J070311F印_Print can run up to ten times in one call, for codes "7311" to "731A".
                If pr1.J070311F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(246) = 1 Then
                ' After this block, gskbn1 holds "731A" until the J070321 group sets a new code.
                pr1.gskbn1 = "731A"
                If pr1.J070311印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(92) and Sel(93): the uncoded J07032 pair.
            If Psel.Sel(92) = 1 Then
                ' The J07032 pair inherits gskbn1 from the J070311 group. For example, it is
                ' "731A" after Sel(245) or Sel(246).
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07032FS1(gikbn1)
                pt.J07032FS2(gikbn1)
                pt.J07032FS3(gikbn1)
                pt.J07032FS4(gikbn1)
                pt.J07032FS5()
                pt.J07032FS6()
                pt.J07032FS7()
                pt.J07032FS8()
                pt.Close()
                If pr1.J07032F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' No pt calls here. The non-F J07032 print can be chosen without Sel(92).
            If Psel.Sel(93) = 1 Then
                If pr1.J07032印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(94) opens the J070321 group: "7321" to "7329" and "732A", two flags per code and
            ' no Z forms.
            If Psel.Sel(94) = 1 Then
                ' The J070321 group uses its own J070321 routines. Its codes run from "7321" to
                ' "732A".
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7321")
                pt.J070321FS2(gikbn1, "7321")
                pt.J070321FS3(gikbn1, "7321")
                pt.J070321FS4(gikbn1, "7321")
                pt.J070321FS5("7321")
                pt.J070321FS6("7321")
                pt.J070321FS7("7321")
                pt.J070321FS8("7321")
                pt.Close()
                pr1.gskbn1 = "7321"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(95) = 1 Then
                pr1.gskbn1 = "7321"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(96) and Sel(97): "7322".
            If Psel.Sel(96) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7322")
                pt.J070321FS2(gikbn1, "7322")
                pt.J070321FS3(gikbn1, "7322")
                pt.J070321FS4(gikbn1, "7322")
                pt.J070321FS5("7322")
                pt.J070321FS6("7322")
                pt.J070321FS7("7322")
                pt.J070321FS8("7322")
                pt.Close()
                pr1.gskbn1 = "7322"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(97) = 1 Then
                pr1.gskbn1 = "7322"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(98) and Sel(99): "7323".
            If Psel.Sel(98) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7323")
                pt.J070321FS2(gikbn1, "7323")
                pt.J070321FS3(gikbn1, "7323")
                pt.J070321FS4(gikbn1, "7323")
                pt.J070321FS5("7323")
                pt.J070321FS6("7323")
                pt.J070321FS7("7323")
                pt.J070321FS8("7323")
                pt.Close()
                pr1.gskbn1 = "7323"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(99) = 1 Then
                pr1.gskbn1 = "7323"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(100) and Sel(101): "7324".
            If Psel.Sel(100) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7324")
                pt.J070321FS2(gikbn1, "7324")
                pt.J070321FS3(gikbn1, "7324")
                pt.J070321FS4(gikbn1, "7324")
                pt.J070321FS5("7324")
                pt.J070321FS6("7324")
                pt.J070321FS7("7324")
                pt.J070321FS8("7324")
                pt.Close()
                pr1.gskbn1 = "7324"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(101) = 1 Then
                pr1.gskbn1 = "7324"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(102) and Sel(103): "7325".
            If Psel.Sel(102) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7325")
                pt.J070321FS2(gikbn1, "7325")
                pt.J070321FS3(gikbn1, "7325")
                pt.J070321FS4(gikbn1, "7325")
                pt.J070321FS5("7325")
                pt.J070321FS6("7325")
                pt.J070321FS7("7325")
                pt.J070321FS8("7325")
                pt.Close()
                pr1.gskbn1 = "7325"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(103) = 1 Then
                pr1.gskbn1 = "7325"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(104) and Sel(105): "7326".
            If Psel.Sel(104) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7326")
                pt.J070321FS2(gikbn1, "7326")
                pt.J070321FS3(gikbn1, "7326")
                pt.J070321FS4(gikbn1, "7326")
                pt.J070321FS5("7326")
                pt.J070321FS6("7326")
                pt.J070321FS7("7326")
                pt.J070321FS8("7326")
                pt.Close()
                pr1.gskbn1 = "7326"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(105) = 1 Then
                pr1.gskbn1 = "7326"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(220) and Sel(221): "7327".
            If Psel.Sel(220) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7327")
                pt.J070321FS2(gikbn1, "7327")
                pt.J070321FS3(gikbn1, "7327")
                pt.J070321FS4(gikbn1, "7327")
                pt.J070321FS5("7327")
                pt.J070321FS6("7327")
                pt.J070321FS7("7327")
                pt.J070321FS8("7327")
                pt.Close()
                pr1.gskbn1 = "7327"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(221) = 1 Then
                pr1.gskbn1 = "7327"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(222) and Sel(223): "7328".
            If Psel.Sel(222) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7328")
                pt.J070321FS2(gikbn1, "7328")
                pt.J070321FS3(gikbn1, "7328")
                pt.J070321FS4(gikbn1, "7328")
                pt.J070321FS5("7328")
                pt.J070321FS6("7328")
                pt.J070321FS7("7328")
                pt.J070321FS8("7328")
                pt.Close()
                pr1.gskbn1 = "7328"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(223) = 1 Then
                pr1.gskbn1 = "7328"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(224) and Sel(225): "7329".
            If Psel.Sel(224) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "7329")
                pt.J070321FS2(gikbn1, "7329")
                pt.J070321FS3(gikbn1, "7329")
                pt.J070321FS4(gikbn1, "7329")
                pt.J070321FS5("7329")
                pt.J070321FS6("7329")
                pt.J070321FS7("7329")
                pt.J070321FS8("7329")
                pt.Close()
                pr1.gskbn1 = "7329"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(225) = 1 Then
                pr1.gskbn1 = "7329"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(247) and Sel(248): "732A".
            If Psel.Sel(247) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070321FS1(gikbn1, "732A")
                pt.J070321FS2(gikbn1, "732A")
                pt.J070321FS3(gikbn1, "732A")
                pt.J070321FS4(gikbn1, "732A")
                pt.J070321FS5("732A")
                pt.J070321FS6("732A")
                pt.J070321FS7("732A")
                pt.J070321FS8("732A")
                pt.Close()
                pr1.gskbn1 = "732A"
                If pr1.J070321F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(248) = 1 Then
                pr1.gskbn1 = "732A"
                If pr1.J070321印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(106) to Sel(113) are uncoded pairs, J07033 to J07036.
            If Psel.Sel(106) = 1 Then
                ' J07033 to J07036 return to the uncoded shape. gskbn1 keeps the last J070321
                ' code, for example "732A" after Sel(247) or Sel(248).
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07033FS1(gikbn1)
                pt.J07033FS2(gikbn1)
                pt.J07033FS3(gikbn1)
                pt.J07033FS4(gikbn1)
                pt.J07033FS5()
                pt.J07033FS6()
                pt.J07033FS7()
                pt.J07033FS8()
                pt.Close()
                If pr1.J07033F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The non-F J07033 print takes the next slot after the J07033F path when both return
            ' True.
            If Psel.Sel(107) = 1 Then
                If pr1.J07033印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(108) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07034FS1(gikbn1)
                pt.J07034FS2(gikbn1)
                pt.J07034FS3(gikbn1)
                pt.J07034FS4(gikbn1)
                pt.J07034FS5()
                pt.J07034FS6()
                pt.J07034FS7()
                pt.J07034FS8()
                pt.Close()
                If pr1.J07034F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(109) = 1 Then
                If pr1.J07034印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(110) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07035FS1(gikbn1)
                pt.J07035FS2(gikbn1)
                pt.J07035FS3(gikbn1)
                pt.J07035FS4(gikbn1)
                pt.J07035FS5()
                pt.J07035FS6()
                pt.J07035FS7()
                pt.J07035FS8()
                pt.Close()
                If pr1.J07035F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(111) = 1 Then
                If pr1.J07035印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(112) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07036FS1(gikbn1)
                pt.J07036FS2(gikbn1)
                pt.J07036FS3(gikbn1)
                pt.J07036FS4(gikbn1)
                pt.J07036FS5()
                pt.J07036FS6()
                pt.J07036FS7()
                pt.J07036FS8()
                pt.Close()
                If pr1.J07036F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(113) = 1 Then
                If pr1.J07036印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(114) and Sel(115): the uncoded J07041 pair.
            If Psel.Sel(114) = 1 Then
                ' The J07041 F steps follow the uncoded pattern, with gikbn1 for steps 1 to 4
                ' only.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07041FS1(gikbn1)
                pt.J07041FS2(gikbn1)
                pt.J07041FS3(gikbn1)
                pt.J07041FS4(gikbn1)
                pt.J07041FS5()
                pt.J07041FS6()
                pt.J07041FS7()
                pt.J07041FS8()
                pt.Close()
                If pr1.J07041F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The non-F J07041 print runs no pt steps.
            If Psel.Sel(115) = 1 Then
                If pr1.J07041印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(116) opens the J070411 group: "7411" to "7419" and "741A", two flags per code
            ' and no Z forms.
            If Psel.Sel(116) = 1 Then
                ' The J070411 group begins. "7411" replaces whichever code gskbn1 held before.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7411")
                pt.J070411FS2(gikbn1, "7411")
                pt.J070411FS3(gikbn1, "7411")
                pt.J070411FS4(gikbn1, "7411")
                pt.J070411FS5("7411")
                pt.J070411FS6("7411")
                pt.J070411FS7("7411")
                pt.J070411FS8("7411")
                pt.Close()
                pr1.gskbn1 = "7411"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(117) = 1 Then
                pr1.gskbn1 = "7411"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(118) and Sel(119): "7412".
            If Psel.Sel(118) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7412")
                pt.J070411FS2(gikbn1, "7412")
                pt.J070411FS3(gikbn1, "7412")
                pt.J070411FS4(gikbn1, "7412")
                pt.J070411FS5("7412")
                pt.J070411FS6("7412")
                pt.J070411FS7("7412")
                pt.J070411FS8("7412")
                pt.Close()
                pr1.gskbn1 = "7412"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(119) = 1 Then
                pr1.gskbn1 = "7412"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(120) and Sel(121): "7413".
            If Psel.Sel(120) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7413")
                pt.J070411FS2(gikbn1, "7413")
                pt.J070411FS3(gikbn1, "7413")
                pt.J070411FS4(gikbn1, "7413")
                pt.J070411FS5("7413")
                pt.J070411FS6("7413")
                pt.J070411FS7("7413")
                pt.J070411FS8("7413")
                pt.Close()
                pr1.gskbn1 = "7413"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(121) = 1 Then
                pr1.gskbn1 = "7413"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(122) and Sel(123): "7414".
            If Psel.Sel(122) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7414")
                pt.J070411FS2(gikbn1, "7414")
                pt.J070411FS3(gikbn1, "7414")
                pt.J070411FS4(gikbn1, "7414")
                pt.J070411FS5("7414")
                pt.J070411FS6("7414")
                pt.J070411FS7("7414")
                pt.J070411FS8("7414")
                pt.Close()
                pr1.gskbn1 = "7414"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(123) = 1 Then
                pr1.gskbn1 = "7414"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(124) and Sel(125): "7415".
            If Psel.Sel(124) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7415")
                pt.J070411FS2(gikbn1, "7415")
                pt.J070411FS3(gikbn1, "7415")
                pt.J070411FS4(gikbn1, "7415")
                pt.J070411FS5("7415")
                pt.J070411FS6("7415")
                pt.J070411FS7("7415")
                pt.J070411FS8("7415")
                pt.Close()
                pr1.gskbn1 = "7415"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(125) = 1 Then
                pr1.gskbn1 = "7415"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(126) and Sel(127): "7416".
            If Psel.Sel(126) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7416")
                pt.J070411FS2(gikbn1, "7416")
                pt.J070411FS3(gikbn1, "7416")
                pt.J070411FS4(gikbn1, "7416")
                pt.J070411FS5("7416")
                pt.J070411FS6("7416")
                pt.J070411FS7("7416")
                pt.J070411FS8("7416")
                pt.Close()
                pr1.gskbn1 = "7416"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(127) = 1 Then
                pr1.gskbn1 = "7416"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(226) and Sel(227): "7417".
            If Psel.Sel(226) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7417")
                pt.J070411FS2(gikbn1, "7417")
                pt.J070411FS3(gikbn1, "7417")
                pt.J070411FS4(gikbn1, "7417")
                pt.J070411FS5("7417")
                pt.J070411FS6("7417")
                pt.J070411FS7("7417")
                pt.J070411FS8("7417")
                pt.Close()
                pr1.gskbn1 = "7417"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(227) = 1 Then
                pr1.gskbn1 = "7417"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(228) and Sel(229): "7418".
            If Psel.Sel(228) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7418")
                pt.J070411FS2(gikbn1, "7418")
                pt.J070411FS3(gikbn1, "7418")
                pt.J070411FS4(gikbn1, "7418")
                pt.J070411FS5("7418")
                pt.J070411FS6("7418")
                pt.J070411FS7("7418")
                pt.J070411FS8("7418")
                pt.Close()
                pr1.gskbn1 = "7418"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(229) = 1 Then
                pr1.gskbn1 = "7418"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(230) and Sel(231): "7419".
            If Psel.Sel(230) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "7419")
                pt.J070411FS2(gikbn1, "7419")
                pt.J070411FS3(gikbn1, "7419")
                pt.J070411FS4(gikbn1, "7419")
                pt.J070411FS5("7419")
                pt.J070411FS6("7419")
                pt.J070411FS7("7419")
                pt.J070411FS8("7419")
                pt.Close()
                pr1.gskbn1 = "7419"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(231) = 1 Then
                pr1.gskbn1 = "7419"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(249) and Sel(250): "741A".
            If Psel.Sel(249) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J070411FS1(gikbn1, "741A")
                pt.J070411FS2(gikbn1, "741A")
                pt.J070411FS3(gikbn1, "741A")
                pt.J070411FS4(gikbn1, "741A")
                pt.J070411FS5("741A")
                pt.J070411FS6("741A")
                pt.J070411FS7("741A")
                pt.J070411FS8("741A")
                pt.Close()
                pr1.gskbn1 = "741A"
                If pr1.J070411F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(250) = 1 Then
                pr1.gskbn1 = "741A"
                If pr1.J070411印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(128) to Sel(133) are uncoded pairs for J07043, J07045 and J07046.
            If Psel.Sel(128) = 1 Then
                ' J07043, J07045 and J07046 keep the uncoded shape. gskbn1 here is the last
                ' J070411 code set, such as "741A" after Sel(249) or Sel(250).
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07043FS1(gikbn1)
                pt.J07043FS2(gikbn1)
                pt.J07043FS3(gikbn1)
                pt.J07043FS4(gikbn1)
                pt.J07043FS5()
                pt.J07043FS6()
                pt.J07043FS7()
                pt.J07043FS8()
                pt.Close()
                If pr1.J07043F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(129) prints J07043 with no pt work.
            If Psel.Sel(129) = 1 Then
                If pr1.J07043印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Each of these F forms makes its own pt.Open and pt.Close calls, so Sel(128),
            ' Sel(130) and Sel(132) can be chosen in any combination.
            If Psel.Sel(130) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07045FS1(gikbn1)
                pt.J07045FS2(gikbn1)
                pt.J07045FS3(gikbn1)
                pt.J07045FS4(gikbn1)
                pt.J07045FS5()
                pt.J07045FS6()
                pt.J07045FS7()
                pt.J07045FS8()
                pt.Close()
                If pr1.J07045F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(131) = 1 Then
                If pr1.J07045印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(132) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J07046FS1(gikbn1)
                pt.J07046FS2(gikbn1)
                pt.J07046FS3(gikbn1)
                pt.J07046FS4(gikbn1)
                pt.J07046FS5()
                pt.J07046FS6()
                pt.J07046FS7()
                pt.J07046FS8()
                pt.Close()
                If pr1.J07046F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(133) = 1 Then
                If pr1.J07046印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(134) and Sel(135): the J0801 pair, same uncoded shape.
            If Psel.Sel(134) = 1 Then
                ' The J0801 F form repeats the uncoded step pattern with the J0801 routines.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J0801FS1(gikbn1)
                pt.J0801FS2(gikbn1)
                pt.J0801FS3(gikbn1)
                pt.J0801FS4(gikbn1)
                pt.J0801FS5()
                pt.J0801FS6()
                pt.J0801FS7()
                pt.J0801FS8()
                pt.Close()
                If pr1.J0801F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The non-F J0801 print follows its F form when both are chosen.
            If Psel.Sel(135) = 1 Then
                If pr1.J0801印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(136) to Sel(138) follow the shape of Sel(35) to Sel(37): two F forms, with FS
            ' and FZS steps, and one non-F form for J08021.
            If Psel.Sel(136) = 1 Then
                ' Sel(136) uses the J08021 FS routines. Sel(137) below uses the J08021 FZS
                ' routines.
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J08021FS1(gikbn1)
                pt.J08021FS2(gikbn1)
                pt.J08021FS3(gikbn1)
                pt.J08021FS4(gikbn1)
                pt.J08021FS5()
                pt.J08021FS6()
                pt.J08021FS7()
                pt.J08021FS8()
                pt.Close()
                If pr1.J08021F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' pt.Open is called again after the Close of Sel(136), so both J08021 F forms can run
            ' in one call.
            If Psel.Sel(137) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                ' The FZS steps take gikbn1 for steps 1 to 4 and nothing for steps 5 to 8, as the
                ' FS steps do.
                pt.J08021FZS1(gikbn1)
                pt.J08021FZS2(gikbn1)
                pt.J08021FZS3(gikbn1)
                pt.J08021FZS4(gikbn1)
                pt.J08021FZS5()
                pt.J08021FZS6()
                pt.J08021FZS7()
                pt.J08021FZS8()
                pt.Close()
                ' J08021FZ印_Print is reached only from Sel(137).
                If pr1.J08021FZ印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' With Sel(136) to Sel(138) all 1 and every print True, the pages run J08021F,
            ' J08021FZ, then J08021.
            If Psel.Sel(138) = 1 Then
                If pr1.J08021印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(139) to Sel(146) are uncoded pairs for J08022, J08031, J08032 and J0804.
            If Psel.Sel(139) = 1 Then
                ' The J08022 F form starts the last group of pt blocks, which ends with J0804
                ' under Sel(145).
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J08022FS1(gikbn1)
                pt.J08022FS2(gikbn1)
                pt.J08022FS3(gikbn1)
                pt.J08022FS4(gikbn1)
                pt.J08022FS5()
                pt.J08022FS6()
                pt.J08022FS7()
                pt.J08022FS8()
                pt.Close()
                If pr1.J08022F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The non-F J08022 print has no pt calls of its own.
            If Psel.Sel(140) = 1 Then
                If pr1.J08022印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The J08031 steps get the same five copied fields and gikbn1 as each earlier pt
            ' block.
            If Psel.Sel(141) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J08031FS1(gikbn1)
                pt.J08031FS2(gikbn1)
                pt.J08031FS3(gikbn1)
                pt.J08031FS4(gikbn1)
                pt.J08031FS5()
                pt.J08031FS6()
                pt.J08031FS7()
                pt.J08031FS8()
                pt.Close()
                If pr1.J08031F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(142) = 1 Then
                If pr1.J08031印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The J08032 F form follows J08031 in the merge when both are chosen.
            If Psel.Sel(143) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J08032FS1(gikbn1)
                pt.J08032FS2(gikbn1)
                pt.J08032FS3(gikbn1)
                pt.J08032FS4(gikbn1)
                pt.J08032FS5()
                pt.J08032FS6()
                pt.J08032FS7()
                pt.J08032FS8()
                pt.Close()
                If pr1.J08032F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(144) = 1 Then
                If pr1.J08032印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(145) is the last flag whose block calls pt.
            If Psel.Sel(145) = 1 Then
                pt.Open()
                pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
                pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                pt.gdiv = gdiv

                pt.J0804FS1(gikbn1)
                pt.J0804FS2(gikbn1)
                pt.J0804FS3(gikbn1)
                pt.J0804FS4(gikbn1)
                pt.J0804FS5()
                pt.J0804FS6()
                pt.J0804FS7()
                pt.J0804FS8()
                pt.Close()
                If pr1.J0804F印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' After this block, pt is not called again except by the pt.Close in the Catch.
            If Psel.Sel(146) = 1 Then
                If pr1.J0804印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' From here to the end no block runs steps on pt or assigns gskbn1. Each flag maps to
            ' one print, or two for Sel(186).
            If Psel.Sel(147) = 1 Then
                ' The remaining prints run in flag order from Sel(147), apart from the higher
                ' flags placed among them. Through all of them gskbn1 keeps the last code set by
                ' the coded groups, for example "741A" when Sel(250) ran.
                If pr1.J06001印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(148) = 1 Then
                ' J06001Z has its own flag and print. Here the Z is part of the print routine's
                ' name, not a code written to gskbn1 as in the J070211 group.
                If pr1.J06001Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(149) = 1 Then
                If pr1.J06002印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(150) = 1 Then
                If pr1.J06003印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(151) = 1 Then
                If pr1.J06004印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(152) = 1 Then
                If pr1.J06005印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(153) = 1 Then
                If pr1.J06006印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(154) = 1 Then
                ' J0600B follows J06006 here. Its place after Sel(153) sets where its pages go.
                If pr1.J0600B印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(155) = 1 Then
                ' J06011 starts a run in which each form is followed on the next flag by a Z form,
                ' up to J060112Z under Sel(160).
                If pr1.J06011印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(156) = 1 Then
                If pr1.J06011Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(157) = 1 Then
                If pr1.J060111印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(158) = 1 Then
                If pr1.J060111Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(159) = 1 Then
                If pr1.J060112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(160) = 1 Then
                If pr1.J060112Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(232), Sel(233), Sel(251) and Sel(252) sit among these forms after Sel(160), so
            ' their pages come before those of Sel(161).
            If Psel.Sel(232) = 1 Then
                ' J060113 and J060113Z, under Sel(232) and Sel(233), continue that run. Sel(251)
                ' and Sel(252) then add J060114 and its Z form.
                If pr1.J060113印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(233) = 1 Then
                If pr1.J060113Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(251) = 1 Then
                If pr1.J060114印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(252) = 1 Then
                If pr1.J060114Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(161) to Sel(163), then Sel(234) and Sel(253), print J06012 and its numbered
            ' variants, with no Z forms.
            If Psel.Sel(161) = 1 Then
                If pr1.J06012印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(162) = 1 Then
                If pr1.J060121印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(163) = 1 Then
                If pr1.J060122印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(234) and Sel(253) follow Sel(163) here, before Sel(164).
            If Psel.Sel(234) = 1 Then
                If pr1.J060123印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(253) = 1 Then
                If pr1.J060124印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' J06021 and J06031 each have a Z form on the next flag. J06022 and J06032 have none.
            If Psel.Sel(164) = 1 Then
                If pr1.J06021印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(165) = 1 Then
                If pr1.J06021Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(166) = 1 Then
                If pr1.J06022印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(167) = 1 Then
                If pr1.J06031印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(168) = 1 Then
                If pr1.J06031Z印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(169) = 1 Then
                If pr1.J06032印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' J0604 under Sel(170) is the last J06 form before the J09 run starts at Sel(171).
            If Psel.Sel(170) = 1 Then
                If pr1.J0604印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(171) to Sel(176) print J09001 to J09006 in that order, one print per flag.
            If Psel.Sel(171) = 1 Then
                If pr1.J09001印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(172) = 1 Then
                If pr1.J09002印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(173) = 1 Then
                If pr1.J09003印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(174) = 1 Then
                If pr1.J09004印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(175) = 1 Then
                If pr1.J09005印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(176) = 1 Then
                If pr1.J09006印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' J09011 and J090111 take Sel(177) and Sel(178). J090112 comes next, under Sel(235).
            If Psel.Sel(177) = 1 Then
                If pr1.J09011印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(178) = 1 Then
                If pr1.J090111印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(235) sits between Sel(178) and Sel(179), and Sel(236) follows Sel(180) below.
            If Psel.Sel(235) = 1 Then
                If pr1.J090112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' J09012, J090121, then J090122 under Sel(236) follow the same pattern as the J09011
            ' run above.
            If Psel.Sel(179) = 1 Then
                If pr1.J09012印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(180) = 1 Then
                If pr1.J090121印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(236) = 1 Then
                If pr1.J090122印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' J09021 and J09022 are single prints with one flag each.
            If Psel.Sel(181) = 1 Then
                If pr1.J09021印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(182) = 1 Then
                If pr1.J09022印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' The order here is J10, J11, then J112 under Sel(237), then J21.
            If Psel.Sel(183) = 1 Then
                If pr1.J10印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(184) = 1 Then
                If pr1.J11印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(237) comes after Sel(184) and before Sel(185).
            If Psel.Sel(237) = 1 Then
                If pr1.J112印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(185) = 1 Then
                If pr1.J21印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' Sel(186) drives two prints, J01印1 and J01印2, each checked on its own, as with
            ' Sel(3).
            If Psel.Sel(186) = 1 Then
                ' A False first J01 print does not stop the second. With both True, this block
                ' raises i by two.
                If pr1.J01印1_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
                ' Runs whether or not the first J01 print returned True.
                If pr1.J01印2_Print = True Then
                    ' gPdfFile is read here for the second J01 print, after the first J01 path was
                    ' already stored.
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(187) = 1 Then
                If pr1.J0102印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' JK44, JK44B, JK45 and JK45B follow in flag order, Sel(188) to Sel(191).
            If Psel.Sel(188) = 1 Then
                If pr1.JK44印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(189) = 1 Then
                If pr1.JK44B印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(190) = 1 Then
                If pr1.JK45印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            If Psel.Sel(191) = 1 Then
                ' Last block. After it, i holds the full count of stored paths, and when i is at
                ' least 1, mfiles has bounds 0 to i - 1.
                If pr1.JK45B印_Print = True Then
                    ReDim Preserve mfiles(i)
                    mfiles(i) = pr1.gPdfFile
                    i = i + 1
                End If
            End If
            ' i is still 0 when no flag was 1 or when every selected print returned False. Both
            ' cases give the same status 1 message.
            If i = 0 Then
                ' The message says there is no print data.
                wmsg = "1,印刷データが有りません。"
            Else
                ' Pdf_Add is only reached with i of at least 1, and mfiles then holds exactly i
                ' paths. On a False result nothing assigns wmsg, so it keeps its empty initial
                ' value and the caller receives "" rather than a status code.
                If pr1.Pdf_Add(mfiles) = True Then
                    ' Status 0 with gPdfFileUrl, which is read only after Pdf_Add returned True.
                    wmsg = "0," & pr1.gPdfFileUrl
                End If
            End If
        Catch ex As Exception
            ' Status 9. An exception in any block stops every later block; files already rendered
            ' are not merged, and their paths are dropped with mfiles. Here + joins two strings,
            ' with the same result as &.
            wmsg = "9," + ex.Message
            ' pt may already be closed or never opened here, so an error from this Close is
            ' ignored and the status 9 result stands.
            Try
                ' pt.Close is called here even when the exception came from a block that never
                ' called pt.Open, such as the print under Sel(1).
                pt.Close()
            Catch
            End Try
        Finally
            ' Runs on every path, including after the Catch. An exception thrown by pr1.Close
            ' itself is outside the Catch and leaves the method without a return value.
            pr1.Close()
        End Try
        ' Always a String, whatever the Object declaration suggests.
        Return wmsg
    End Function

End Class
