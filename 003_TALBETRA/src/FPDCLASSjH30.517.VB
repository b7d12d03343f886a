Partial Public Class FPDCLASSjH30


#Region "日常生活動作過程一括評価　データ出力"

    Public Function DJOY07021F13(g開始年度 As String,
                                 g終了年度 As String,
                                 ByVal gPATH As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strWork As String = ""

        '******************************************
        '2016/04/08
        '******************************************
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""
        '******************************************

        DJOY07021F13 = False

        Try

            Dim sw As System.IO.StreamWriter = Nothing
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sw = New System.IO.StreamWriter(gPATH, False, sjis)

            '20180205 Mod Beg -----------------------------------------------------------------------
            '20180507 Mod Beg -----------------------------------------------------------------------
            'データ内容の作成
            Dim ichgsk As String
            For i = 0 To OUTCNT

                ichgsk = Refer("保険者マスタ", "OLDHCD", "HCD=" + JISYFDW(2, i)) '#0004追加
                If ichgsk = "0" Then '#0004追加
                    ichgsk = ""
                End If '#0004追加
                Dim ichgHcd As String = If(ichgsk <> "", ichgsk, JISYFDW(2, i))

                Dim wzenk As String = JISYFDW(140, i) + JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                    JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) +
                    JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) +
                    JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) +
                    JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) +
                    JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) +
                    JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                Dim wskeisoku As String
                wskeisoku = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) +
                JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) +
                JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) +
                JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) +
                JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) +
                JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                Dim w補助裏なしきりぬき As String
                w補助裏なしきりぬき = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                                      JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i)

                Dim w補助裏上腕上肢 As String
                w補助裏上腕上肢 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                                  JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) +
                                  JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) +
                                  JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) +
                                  JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) +
                                  JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) +
                                  JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                Dim w補助裏上腕上肢2 As String
                w補助裏上腕上肢2 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                                   JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) +
                                   JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) +
                                   JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) +
                                   JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) +
                                   JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) +
                                   JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                Dim w補助裏なしきりぬき2 As String
                w補助裏なしきりぬき2 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                                       JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i)

                Dim w補助裏下肢 As String
                w補助裏下肢 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) +
                              JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) +
                              JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) +
                              JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) +
                              JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) +
                              JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) +
                              JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)

                Dim w補助裏下肢2 As String
                w補助裏下肢2 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) +
                               JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) +
                               JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) +
                               JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) +
                               JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) +
                               JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) +
                               JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)

                Dim w補助裏きりぬき As String
                w補助裏きりぬき = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                                  JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i)

                Dim w補助裏下肢3 As String
                w補助裏下肢3 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) +
                               JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) +
                               JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) +
                               JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) +
                               JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) +
                               JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) +
                               JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)

                Dim w補助裏下肢4 As String
                w補助裏下肢4 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) +
                               JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) +
                               JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) +
                               JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) +
                               JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) +
                               JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) +
                               JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)

                Dim w補助裏きりぬき2 As String
                w補助裏きりぬき2 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                                   JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i)


                If wzenk.Length < 924 Then
                    wzenk = wzenk & New String(" ", 924 - wzenk.Length)
                End If
                If wskeisoku.Length < 924 Then
                    wskeisoku = wskeisoku & New String(" ", 924 - wskeisoku.Length)
                End If
                If w補助裏なしきりぬき.Length < 924 Then
                    w補助裏なしきりぬき = w補助裏なしきりぬき & New String(" ", 924 - w補助裏なしきりぬき.Length)
                End If
                If w補助裏上腕上肢.Length < 924 Then
                    w補助裏上腕上肢 = w補助裏上腕上肢 & New String(" ", 924 - w補助裏上腕上肢.Length)
                End If
                If w補助裏上腕上肢2.Length < 924 Then
                    w補助裏上腕上肢2 = w補助裏上腕上肢2 & New String(" ", 924 - w補助裏上腕上肢2.Length)
                End If
                If w補助裏なしきりぬき2.Length < 924 Then
                    w補助裏なしきりぬき2 = w補助裏なしきりぬき2 & New String(" ", 924 - w補助裏なしきりぬき2.Length)
                End If
                If w補助裏下肢.Length < 924 Then
                    w補助裏下肢 = w補助裏下肢 & New String(" ", 924 - w補助裏下肢.Length)
                End If
                If w補助裏下肢2.Length < 924 Then
                    w補助裏下肢2 = w補助裏下肢2 & New String(" ", 924 - w補助裏下肢2.Length)
                End If
                If w補助裏きりぬき.Length < 924 Then
                    w補助裏きりぬき = w補助裏きりぬき & New String(" ", 924 - w補助裏きりぬき.Length)
                End If
                If w補助裏下肢3.Length < 924 Then
                    w補助裏下肢3 = w補助裏下肢3 & New String(" ", 924 - w補助裏下肢3.Length)
                End If
                If w補助裏下肢4.Length < 924 Then
                    w補助裏下肢4 = w補助裏下肢4 & New String(" ", 924 - w補助裏下肢4.Length)
                End If
                If w補助裏きりぬき2.Length < 924 Then
                    w補助裏きりぬき2 = w補助裏きりぬき2 & New String(" ", 924 - w補助裏きりぬき2.Length)
                End If


                strWork = ""
                'TEISYUTU_CODE
                strWork = strWork & JISYFDW(0, i)
                'MYUKOU_NO
                strWork = strWork & JISYFDW(1, i)
                'HKNNO
                strWork = strWork & Val(ichgHcd).ToString("000")
                'DATA_KBN
                strWork = strWork & JISYFDW(3, i)
                'DSYORI_KBN
                strWork = strWork & JISYFDW(4, i)
                'HKN_TRK_NO
                strWork = strWork & JISYFDW(5, i)
                'spc
                strWork = strWork & New String(" ", 84)

                If JISYFDW(3, i) = "01" Then
                    'MAIN_DATA
                    strWork = strWork & wzenk
                ElseIf JISYFDW(3, i) = "02" Then
                    'MAIN_DATA
                    strWork = strWork & wskeisoku
                ElseIf JISYFDW(3, i) = "03" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏なしきりぬき
                ElseIf JISYFDW(3, i) = "04" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏上腕上肢
                ElseIf JISYFDW(3, i) = "05" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏上腕上肢2
                ElseIf JISYFDW(3, i) = "06" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏なしきりぬき2
                ElseIf JISYFDW(3, i) = "07" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏下肢
                ElseIf JISYFDW(3, i) = "08" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏下肢2
                ElseIf JISYFDW(3, i) = "09" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏きりぬき
                ElseIf JISYFDW(3, i) = "10" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏下肢3
                ElseIf JISYFDW(3, i) = "11" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏下肢4
                ElseIf JISYFDW(3, i) = "12" Then
                    'MAIN_DATA
                    strWork = strWork & w補助裏きりぬき2
                Else
                    strWork = strWork & ""
                End If


                'CR LF
                strWork = strWork & vbCrLf

                'ソート順項目設定
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(ichgHcd).ToString("000")
                keys3(i) = JISYFDW(3, i)
                '***************************************
                'ソート順格納
                ary(i) = strWork
                '***************************************

            Next i
            '20180507 Mod End -----------------------------------------------------------------------
            '20180205 Mod End -----------------------------------------------------------------------

            'ソート
            For i = 0 To OUTCNT
                '*******************************************************************************************
                'ソートキーを連結し、キーにする。これで1つのシーケンシャルデータのソートができる
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next i
            System.Array.Sort(keys0, ary)
            '*******************************************************************************************

            'ソートした内容をファイルに書き込む
            For i = 0 To OUTCNT
                If ary(i) <> "" Then sw.Write(ary(i))
            Next i

            sw.Close()

        Catch ex As Exception
            Throw New Exception("DJOY07021F13 " & ex.Message, ex)
        Finally
            If OUTCNT = -1 And IO.File.Exists(gPATH) Then
                IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If Not dataReader Is Nothing Then
                dataReader.Dispose()
            End If
        End Try
        DJOY07021F13 = True
    End Function
#End Region

End Class
