' Runs once when the form loads and prepares everything the rest of the form needs. It sets
' tooltips, fills the first column of two helper grids with fixed integer tables, and creates the
' working folders under appdatapath and CheckDateiPfad. It then copies the workbook and the two
' icon files from the program folder and loads the workbook into fg_RT. Next it applies one of two
' brandings, chosen by syvibex. Last, it clears Programmstart, calls Richtsatz_suchen and sets the
' initial check box and combo state. With Option Strict Off, the integer literals are stored in
' the grid Item cells without explicit conversion.
Option Strict Off
Option Explicit On
Imports System.IO
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step runs in a fixed order inside one Try. The grids and tables are filled first, then
    ''' the files and branding, then the calls that depend on them. An exception at any step skips
    ''' all later steps, but the form still opens.
    ''' </summary>
    Private Sub Form12_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The outer Catch turns any failure into a message box. It covers a missing workbook, an
        ' unreadable icon and a Combo4 with no items.
        Try
            ' With KeyPreview on, the form gets key events before the focused control does.
            ' Form-level key handlers can then react whichever grid or combo has focus.
            Me.KeyPreview = True

            'Einfügen der Hilfetexte bei Mouse over
            Me.ToolTip1.SetToolTip(Me.TabPage1, "Autor :" & vbCr & "Dipl.-Kfm. u. Steuerberater Max Beispiel" & vbCr & "www.steuertools.example")
            ' Combo3 and Combo2 share the same text. vbCr breaks the tooltip into separate lines.
            Me.ToolTip1.SetToolTip(Me.Combo3, "Die Richtsatztafeln enthalten für jede Gewerbeklasse Richtsatzwerte. Durch die Auswahl einer Gewerbeart wird " & _
                        "die zugeordnete Gewerbeklasse aufgerufen. Sie können aber auch die Gewerbeklasse direkt auswählen.")
            Me.ToolTip1.SetToolTip(Me.Combo2, "Die Richtsatztafeln enthalten für jede Gewerbeklasse Richtsatzwerte. Durch die Auswahl einer Gewerbeart wird " & _
                        "die zugeordnete Gewerbeklasse aufgerufen. Sie können aber auch die Gewerbeklasse direkt auswählen.")
            ' fg1 to fg6 (except fg4 and fg4b) share one plain hint about yellow input cells and
            ' recalculation on leaving a cell.
            Me.ToolTip1.SetToolTip(Me.fg1, "Eingaben können nur in die gelben Felder vorgenommen werden. Nach jedem Verlassen eines Feldes werden die Werte automatisch berechnet.")
            Me.ToolTip1.SetToolTip(Me.fg2, "Eingaben können nur in die gelben Felder vorgenommen werden. Nach jedem Verlassen eines Feldes werden die Werte automatisch berechnet.")
            Me.ToolTip1.SetToolTip(Me.fg3, "Eingaben können nur in die gelben Felder vorgenommen werden. Nach jedem Verlassen eines Feldes werden die Werte automatisch berechnet.")
            ' fg4 and fg4b add a multi-line note, headed "8.4.9", about payables under § 4 Abs. 3
            ' EStG. The note is appended after two vbCr breaks to the standard hint.
            Me.ToolTip1.SetToolTip(Me.fg4, "Eingaben können nur in die gelben Felder vorgenommen werden. Nach jedem Verlassen eines Feldes werden die Werte automatisch berechnet." & vbCr & vbCr & "8.4.9:" & vbCr & "Im Falle der Gewinnermittlung nach § 4 Abs. 3 EStG werden den allgemeinen sachlichen Betriebsausgaben" & vbCr & "im steuerlichen Sinn die mit diesen Aufwandspositionen zusammenhängenden Verbindlichkeiten zum Ende" & vbCr & "des Wirtschaftsjahres zugerechnet und zum Anfang des Wirtschaftsjahres abgerechnet.")
            Me.ToolTip1.SetToolTip(Me.fg4b, "Eingaben können nur in die gelben Felder vorgenommen werden. Nach jedem Verlassen eines Feldes werden die Werte automatisch berechnet." & vbCr & vbCr & "8.4.9:" & vbCr & "Im Falle der Gewinnermittlung nach § 4 Abs. 3 EStG werden den allgemeinen sachlichen Betriebsausgaben" & vbCr & "im steuerlichen Sinn die mit diesen Aufwandspositionen zusammenhängenden Verbindlichkeiten zum Ende" & vbCr & "des Wirtschaftsjahres zugerechnet und zum Anfang des Wirtschaftsjahres abgerechnet.")
            Me.ToolTip1.SetToolTip(Me.fg5, "Eingaben können nur in die gelben Felder vorgenommen werden. Nach jedem Verlassen eines Feldes werden die Werte automatisch berechnet.")
            Me.ToolTip1.SetToolTip(Me.fg6, "Eingaben können nur in die gelben Felder vorgenommen werden. Nach jedem Verlassen eines Feldes werden die Werte automatisch berechnet.")
            ' All five Übernehmen buttons show the same hint. The fourth control is named in lower
            ' case (übernehmen4), and the reference must match that name.
            Me.ToolTip1.SetToolTip(Me.Übernehmen1, "Das Ergebnis wird in die Zusammenstellung übernommen.")
            Me.ToolTip1.SetToolTip(Me.Übernehmen2, "Das Ergebnis wird in die Zusammenstellung übernommen.")
            Me.ToolTip1.SetToolTip(Me.Übernehmen3, "Das Ergebnis wird in die Zusammenstellung übernommen.")
            Me.ToolTip1.SetToolTip(Me.übernehmen4, "Das Ergebnis wird in die Zusammenstellung übernommen.")
            Me.ToolTip1.SetToolTip(Me.Übernehmen5, "Das Ergebnis wird in die Zusammenstellung übernommen.")


            ' Grid_Formatierungen runs before any rows are sized or filled here. Later steps then
            ' write into grids that are already formatted.
            Grid_Formatierungen()

            ' fg_Datsatz gets 84 rows, indices 0 to 83. Only rows 1 to 83 receive a value in
            ' column 0, and row 0 is left untouched.
            fg_Datsatz.Rows.Count = 84
            ' Records
            fg_Datsatz.Item(1, 0) = 1
            fg_Datsatz.Item(2, 0) = 3
            fg_Datsatz.Item(3, 0) = 4
            fg_Datsatz.Item(4, 0) = 7
            fg_Datsatz.Item(5, 0) = 9
            fg_Datsatz.Item(6, 0) = 12
            fg_Datsatz.Item(7, 0) = 14
            fg_Datsatz.Item(8, 0) = 16
            fg_Datsatz.Item(9, 0) = 18
            fg_Datsatz.Item(10, 0) = 19
            fg_Datsatz.Item(11, 0) = 21
            fg_Datsatz.Item(12, 0) = 22
            fg_Datsatz.Item(13, 0) = 24
            fg_Datsatz.Item(14, 0) = 26
            fg_Datsatz.Item(15, 0) = 28
            fg_Datsatz.Item(16, 0) = 30
            fg_Datsatz.Item(17, 0) = 31
            fg_Datsatz.Item(18, 0) = 35
            fg_Datsatz.Item(19, 0) = 36
            fg_Datsatz.Item(20, 0) = 39
            fg_Datsatz.Item(21, 0) = 41
            fg_Datsatz.Item(22, 0) = 43
            fg_Datsatz.Item(23, 0) = 44
            fg_Datsatz.Item(24, 0) = 46
            fg_Datsatz.Item(25, 0) = 48
            fg_Datsatz.Item(26, 0) = 49
            fg_Datsatz.Item(27, 0) = 51
            fg_Datsatz.Item(28, 0) = 55
            fg_Datsatz.Item(29, 0) = 57
            fg_Datsatz.Item(30, 0) = 58
            fg_Datsatz.Item(31, 0) = 59
            fg_Datsatz.Item(32, 0) = 61
            fg_Datsatz.Item(33, 0) = 64
            fg_Datsatz.Item(34, 0) = 67
            fg_Datsatz.Item(35, 0) = 69
            fg_Datsatz.Item(36, 0) = 72
            fg_Datsatz.Item(37, 0) = 74
            fg_Datsatz.Item(38, 0) = 76
            fg_Datsatz.Item(39, 0) = 78
            fg_Datsatz.Item(40, 0) = 80
            fg_Datsatz.Item(41, 0) = 81
            fg_Datsatz.Item(42, 0) = 84
            fg_Datsatz.Item(43, 0) = 88
            fg_Datsatz.Item(44, 0) = 89
            fg_Datsatz.Item(45, 0) = 92
            fg_Datsatz.Item(46, 0) = 93
            fg_Datsatz.Item(47, 0) = 95
            fg_Datsatz.Item(48, 0) = 98
            fg_Datsatz.Item(49, 0) = 102
            fg_Datsatz.Item(50, 0) = 104
            fg_Datsatz.Item(51, 0) = 106
            fg_Datsatz.Item(52, 0) = 107
            fg_Datsatz.Item(53, 0) = 109
            fg_Datsatz.Item(54, 0) = 110
            fg_Datsatz.Item(55, 0) = 114
            fg_Datsatz.Item(56, 0) = 115
            fg_Datsatz.Item(57, 0) = 117
            fg_Datsatz.Item(58, 0) = 119
            fg_Datsatz.Item(59, 0) = 120
            fg_Datsatz.Item(60, 0) = 122
            fg_Datsatz.Item(61, 0) = 124
            fg_Datsatz.Item(62, 0) = 125
            fg_Datsatz.Item(63, 0) = 127
            fg_Datsatz.Item(64, 0) = 129
            fg_Datsatz.Item(65, 0) = 133
            fg_Datsatz.Item(66, 0) = 134
            fg_Datsatz.Item(67, 0) = 135
            fg_Datsatz.Item(68, 0) = 138
            fg_Datsatz.Item(69, 0) = 139
            fg_Datsatz.Item(70, 0) = 142
            fg_Datsatz.Item(71, 0) = 143
            fg_Datsatz.Item(72, 0) = 145
            fg_Datsatz.Item(73, 0) = 146
            fg_Datsatz.Item(74, 0) = 148
            fg_Datsatz.Item(75, 0) = 150
            fg_Datsatz.Item(76, 0) = 153
            fg_Datsatz.Item(77, 0) = 154
            fg_Datsatz.Item(78, 0) = 155
            fg_Datsatz.Item(79, 0) = 156
            fg_Datsatz.Item(80, 0) = 158
            fg_Datsatz.Item(81, 0) = 160
            fg_Datsatz.Item(82, 0) = 162
            fg_Datsatz.Item(83, 0) = 164

            ' fg_Gewerbe gets 250 rows, indices 0 to 249. Rows 0 to 248 are filled below, and row
            ' 249 stays empty in column 0.
            fg_Gewerbe.Rows.Count = 250

            ' The values here are not ordered and repeat often; for example, 77 appears at rows
            ' 18, 19, 40 and more. Each value sits at a fixed row index, so inserting or removing
            ' a line shifts every later row's value.
            fg_Gewerbe.Item(0, 0) = 54
            fg_Gewerbe.Item(1, 0) = 4
            fg_Gewerbe.Item(2, 0) = 2
            fg_Gewerbe.Item(3, 0) = 45
            fg_Gewerbe.Item(4, 0) = 48
            fg_Gewerbe.Item(5, 0) = 3
            fg_Gewerbe.Item(6, 0) = 4
            fg_Gewerbe.Item(7, 0) = 5
            fg_Gewerbe.Item(8, 0) = 54
            fg_Gewerbe.Item(9, 0) = 67
            fg_Gewerbe.Item(10, 0) = 67
            fg_Gewerbe.Item(11, 0) = 15
            fg_Gewerbe.Item(12, 0) = 74
            fg_Gewerbe.Item(13, 0) = 67
            fg_Gewerbe.Item(14, 0) = 5
            fg_Gewerbe.Item(15, 0) = 79
            fg_Gewerbe.Item(16, 0) = 8
            fg_Gewerbe.Item(17, 0) = 6
            fg_Gewerbe.Item(18, 0) = 77
            fg_Gewerbe.Item(19, 0) = 77
            fg_Gewerbe.Item(20, 0) = 8
            fg_Gewerbe.Item(21, 0) = 36
            fg_Gewerbe.Item(22, 0) = 44
            fg_Gewerbe.Item(23, 0) = 9
            fg_Gewerbe.Item(24, 0) = 70
            fg_Gewerbe.Item(25, 0) = 10
            fg_Gewerbe.Item(26, 0) = 3
            fg_Gewerbe.Item(27, 0) = 17
            fg_Gewerbe.Item(28, 0) = 11
            fg_Gewerbe.Item(29, 0) = 81
            fg_Gewerbe.Item(30, 0) = 66
            fg_Gewerbe.Item(31, 0) = 14
            fg_Gewerbe.Item(32, 0) = 34
            fg_Gewerbe.Item(33, 0) = 36
            fg_Gewerbe.Item(34, 0) = 73
            fg_Gewerbe.Item(35, 0) = 79
            fg_Gewerbe.Item(36, 0) = 13
            fg_Gewerbe.Item(37, 0) = 14
            fg_Gewerbe.Item(38, 0) = 15
            fg_Gewerbe.Item(39, 0) = 31
            fg_Gewerbe.Item(40, 0) = 77
            fg_Gewerbe.Item(41, 0) = 31
            fg_Gewerbe.Item(42, 0) = 14
            fg_Gewerbe.Item(43, 0) = 60
            fg_Gewerbe.Item(44, 0) = 14
            fg_Gewerbe.Item(45, 0) = 45
            fg_Gewerbe.Item(46, 0) = 16
            fg_Gewerbe.Item(47, 0) = 14
            fg_Gewerbe.Item(48, 0) = 17
            fg_Gewerbe.Item(49, 0) = 78
            fg_Gewerbe.Item(50, 0) = 55
            fg_Gewerbe.Item(51, 0) = 18
            fg_Gewerbe.Item(52, 0) = 18
            fg_Gewerbe.Item(53, 0) = 43
            fg_Gewerbe.Item(54, 0) = 20
            fg_Gewerbe.Item(55, 0) = 19
            fg_Gewerbe.Item(56, 0) = 79
            fg_Gewerbe.Item(57, 0) = 21
            fg_Gewerbe.Item(58, 0) = 22
            fg_Gewerbe.Item(59, 0) = 23
            fg_Gewerbe.Item(60, 0) = 4
            fg_Gewerbe.Item(61, 0) = 3
            fg_Gewerbe.Item(62, 0) = 43
            fg_Gewerbe.Item(63, 0) = 56
            fg_Gewerbe.Item(64, 0) = 79
            fg_Gewerbe.Item(65, 0) = 50
            fg_Gewerbe.Item(66, 0) = 24
            fg_Gewerbe.Item(67, 0) = 25
            fg_Gewerbe.Item(68, 0) = 44
            fg_Gewerbe.Item(69, 0) = 26
            fg_Gewerbe.Item(70, 0) = 27
            fg_Gewerbe.Item(71, 0) = 71
            fg_Gewerbe.Item(72, 0) = 28
            fg_Gewerbe.Item(73, 0) = 31
            fg_Gewerbe.Item(74, 0) = 32
            fg_Gewerbe.Item(75, 0) = 27
            fg_Gewerbe.Item(76, 0) = 4
            fg_Gewerbe.Item(77, 0) = 50
            fg_Gewerbe.Item(78, 0) = 35
            fg_Gewerbe.Item(79, 0) = 44
            fg_Gewerbe.Item(80, 0) = 6
            fg_Gewerbe.Item(81, 0) = 36
            fg_Gewerbe.Item(82, 0) = 42
            fg_Gewerbe.Item(83, 0) = 71
            fg_Gewerbe.Item(84, 0) = 57
            fg_Gewerbe.Item(85, 0) = 56
            fg_Gewerbe.Item(86, 0) = 51
            fg_Gewerbe.Item(87, 0) = 50
            fg_Gewerbe.Item(88, 0) = 40
            fg_Gewerbe.Item(89, 0) = 75
            fg_Gewerbe.Item(90, 0) = 42
            fg_Gewerbe.Item(91, 0) = 41
            fg_Gewerbe.Item(92, 0) = 43
            fg_Gewerbe.Item(93, 0) = 78
            fg_Gewerbe.Item(94, 0) = 74
            fg_Gewerbe.Item(95, 0) = 32
            fg_Gewerbe.Item(96, 0) = 32
            fg_Gewerbe.Item(97, 0) = 77
            fg_Gewerbe.Item(98, 0) = 77
            fg_Gewerbe.Item(99, 0) = 12
            fg_Gewerbe.Item(100, 0) = 43
            fg_Gewerbe.Item(101, 0) = 43
            fg_Gewerbe.Item(102, 0) = 13
            fg_Gewerbe.Item(103, 0) = 10
            fg_Gewerbe.Item(104, 0) = 44
            fg_Gewerbe.Item(105, 0) = 77
            fg_Gewerbe.Item(106, 0) = 31
            fg_Gewerbe.Item(107, 0) = 63
            fg_Gewerbe.Item(108, 0) = 82
            fg_Gewerbe.Item(109, 0) = 43
            fg_Gewerbe.Item(110, 0) = 6
            fg_Gewerbe.Item(111, 0) = 77
            fg_Gewerbe.Item(112, 0) = 45
            fg_Gewerbe.Item(113, 0) = 45
            fg_Gewerbe.Item(114, 0) = 44
            fg_Gewerbe.Item(115, 0) = 57
            fg_Gewerbe.Item(116, 0) = 43
            fg_Gewerbe.Item(117, 0) = 77
            fg_Gewerbe.Item(118, 0) = 56
            fg_Gewerbe.Item(119, 0) = 44
            fg_Gewerbe.Item(120, 0) = 44
            fg_Gewerbe.Item(121, 0) = 10
            fg_Gewerbe.Item(122, 0) = 3
            fg_Gewerbe.Item(123, 0) = 14
            fg_Gewerbe.Item(124, 0) = 59
            fg_Gewerbe.Item(125, 0) = 59
            fg_Gewerbe.Item(126, 0) = 50
            fg_Gewerbe.Item(127, 0) = 23
            fg_Gewerbe.Item(128, 0) = 46
            fg_Gewerbe.Item(129, 0) = 47
            fg_Gewerbe.Item(130, 0) = 48
            fg_Gewerbe.Item(131, 0) = 49
            fg_Gewerbe.Item(132, 0) = 33
            fg_Gewerbe.Item(133, 0) = 43
            fg_Gewerbe.Item(134, 0) = 51
            fg_Gewerbe.Item(135, 0) = 64
            fg_Gewerbe.Item(136, 0) = 43
            fg_Gewerbe.Item(137, 0) = 77
            fg_Gewerbe.Item(138, 0) = 4
            fg_Gewerbe.Item(139, 0) = 54
            fg_Gewerbe.Item(140, 0) = 47
            fg_Gewerbe.Item(141, 0) = 35
            fg_Gewerbe.Item(142, 0) = 56
            fg_Gewerbe.Item(143, 0) = 53
            fg_Gewerbe.Item(144, 0) = 20
            fg_Gewerbe.Item(145, 0) = 44
            fg_Gewerbe.Item(146, 0) = 54
            fg_Gewerbe.Item(147, 0) = 50
            fg_Gewerbe.Item(148, 0) = 50
            fg_Gewerbe.Item(149, 0) = 43
            fg_Gewerbe.Item(150, 0) = 77
            fg_Gewerbe.Item(151, 0) = 26
            fg_Gewerbe.Item(152, 0) = 33
            fg_Gewerbe.Item(153, 0) = 55
            fg_Gewerbe.Item(154, 0) = 67
            fg_Gewerbe.Item(155, 0) = 67
            fg_Gewerbe.Item(156, 0) = 12
            fg_Gewerbe.Item(157, 0) = 27
            fg_Gewerbe.Item(158, 0) = 79
            fg_Gewerbe.Item(159, 0) = 77
            fg_Gewerbe.Item(160, 0) = 56
            fg_Gewerbe.Item(161, 0) = 56
            fg_Gewerbe.Item(162, 0) = 77
            fg_Gewerbe.Item(163, 0) = 57
            fg_Gewerbe.Item(164, 0) = 34
            fg_Gewerbe.Item(165, 0) = 58
            fg_Gewerbe.Item(166, 0) = 66
            fg_Gewerbe.Item(167, 0) = 16
            fg_Gewerbe.Item(168, 0) = 50
            fg_Gewerbe.Item(169, 0) = 6
            fg_Gewerbe.Item(170, 0) = 32
            fg_Gewerbe.Item(171, 0) = 9
            fg_Gewerbe.Item(172, 0) = 36
            fg_Gewerbe.Item(173, 0) = 27
            fg_Gewerbe.Item(174, 0) = 60
            fg_Gewerbe.Item(175, 0) = 55
            fg_Gewerbe.Item(176, 0) = 28
            fg_Gewerbe.Item(177, 0) = 43
            fg_Gewerbe.Item(178, 0) = 79
            fg_Gewerbe.Item(179, 0) = 60
            fg_Gewerbe.Item(180, 0) = 56
            fg_Gewerbe.Item(181, 0) = 36
            fg_Gewerbe.Item(182, 0) = 36
            fg_Gewerbe.Item(183, 0) = 79
            fg_Gewerbe.Item(184, 0) = 63
            fg_Gewerbe.Item(185, 0) = 77
            fg_Gewerbe.Item(186, 0) = 14
            fg_Gewerbe.Item(187, 0) = 79
            fg_Gewerbe.Item(188, 0) = 36
            fg_Gewerbe.Item(189, 0) = 77
            fg_Gewerbe.Item(190, 0) = 26
            fg_Gewerbe.Item(191, 0) = 64
            fg_Gewerbe.Item(192, 0) = 64
            fg_Gewerbe.Item(193, 0) = 78
            fg_Gewerbe.Item(194, 0) = 77
            fg_Gewerbe.Item(195, 0) = 45
            fg_Gewerbe.Item(196, 0) = 13
            fg_Gewerbe.Item(197, 0) = 67
            fg_Gewerbe.Item(198, 0) = 67
            fg_Gewerbe.Item(199, 0) = 68
            fg_Gewerbe.Item(200, 0) = 68
            fg_Gewerbe.Item(201, 0) = 66
            fg_Gewerbe.Item(202, 0) = 78
            fg_Gewerbe.Item(203, 0) = 14
            fg_Gewerbe.Item(204, 0) = 70
            fg_Gewerbe.Item(205, 0) = 18
            fg_Gewerbe.Item(206, 0) = 36
            fg_Gewerbe.Item(207, 0) = 15
            fg_Gewerbe.Item(208, 0) = 71
            fg_Gewerbe.Item(209, 0) = 71
            fg_Gewerbe.Item(210, 0) = 72
            fg_Gewerbe.Item(211, 0) = 40
            fg_Gewerbe.Item(212, 0) = 73
            fg_Gewerbe.Item(213, 0) = 74
            fg_Gewerbe.Item(214, 0) = 74
            fg_Gewerbe.Item(215, 0) = 77
            fg_Gewerbe.Item(216, 0) = 75
            fg_Gewerbe.Item(217, 0) = 57
            fg_Gewerbe.Item(218, 0) = 76
            fg_Gewerbe.Item(219, 0) = 4
            fg_Gewerbe.Item(220, 0) = 60
            fg_Gewerbe.Item(221, 0) = 53
            fg_Gewerbe.Item(222, 0) = 32
            fg_Gewerbe.Item(223, 0) = 12
            fg_Gewerbe.Item(224, 0) = 77
            fg_Gewerbe.Item(225, 0) = 67
            fg_Gewerbe.Item(226, 0) = 54
            fg_Gewerbe.Item(227, 0) = 78
            fg_Gewerbe.Item(228, 0) = 79
            fg_Gewerbe.Item(229, 0) = 76
            fg_Gewerbe.Item(230, 0) = 56
            fg_Gewerbe.Item(231, 0) = 75
            fg_Gewerbe.Item(232, 0) = 80
            fg_Gewerbe.Item(233, 0) = 80
            fg_Gewerbe.Item(234, 0) = 79
            fg_Gewerbe.Item(235, 0) = 77
            fg_Gewerbe.Item(236, 0) = 81
            fg_Gewerbe.Item(237, 0) = 44
            fg_Gewerbe.Item(238, 0) = 40
            fg_Gewerbe.Item(239, 0) = 36
            fg_Gewerbe.Item(240, 0) = 54
            fg_Gewerbe.Item(241, 0) = 77
            fg_Gewerbe.Item(242, 0) = 28
            fg_Gewerbe.Item(243, 0) = 77
            fg_Gewerbe.Item(244, 0) = 36
            fg_Gewerbe.Item(245, 0) = 77
            fg_Gewerbe.Item(246, 0) = 76
            fg_Gewerbe.Item(247, 0) = 76
            fg_Gewerbe.Item(248, 0) = 82

            ' Restores the normal cursor once the grid tables are in place.
            Me.Cursor = Cursors.Default

            ' The Else branch runs when File.Exists reports False for appdatapath. It creates the
            ' folder there, copies the workbook into it and loads the workbook into fg_RT. When
            ' the check is True, none of these steps run, including the load into fg_RT.
            If File.Exists(appdatapath) = True Then
            Else
                ' Verzeichnis in Appdata erstellen
                Dim newPath1 As IO.DirectoryInfo
                ' DirectoryInfo.Create also creates missing parent folders. It does nothing if the
                ' folder already exists.
                newPath1 = New IO.DirectoryInfo(appdatapath)
                newPath1.Create()
                ' Kopierpfad and Zielpfad are not local variables, and each copy below overwrites
                ' them. After Load finishes, they hold the ALLEVIO.ico source and target paths,
                ' even if that copy failed.
                Kopierpfad = My.Application.Info.DirectoryPath & "\RT2014.xls"
                Zielpfad = appdatapath & "\RT2014.xls"
                ' CopyFile without an overwrite flag throws when the target already exists. The
                ' empty Catch swallows that and any other copy failure, so an existing RT2014.xls
                ' in appdatapath is kept as it is.
                Try
                    My.Computer.FileSystem.CopyFile(Kopierpfad, Zielpfad)
                Catch
                End Try
                ' The workbook is loaded from the target path whatever happened to the copy. An
                ' older copy already in appdatapath is therefore loaded too. If no file exists
                ' there, the exception reaches the outer Catch and branding, help and the initial
                ' search are skipped. Encoding.Default is the system ANSI code page.
                fg_RT.LoadGrid(Zielpfad, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            End If
            ' Same pattern for CheckDateiPfad. When File.Exists reports False, a folder of that
            ' name is created. Nothing is copied into it here.
            If File.Exists(CheckDateiPfad) = True Then
            Else
                Dim newPath1 As IO.DirectoryInfo
                ' A second DirectoryInfo with the same name is legal because it lives in its own
                ' Else block.
                newPath1 = New IO.DirectoryInfo(CheckDateiPfad)
                newPath1.Create()
            End If

            ' Each icon copy has its own Try. A failure on Prideno2.ico still lets ALLEVIO.ico be
            ' copied, and an already existing target is left unchanged.
            Try
                Kopierpfad = My.Application.Info.DirectoryPath & "\Prideno2.ico"
                Zielpfad = appdatapath & "\Prideno2.ico"
                My.Computer.FileSystem.CopyFile(Kopierpfad, Zielpfad)
            Catch
            End Try
            ' Only one of the two icons is used below, depending on syvibex. Both icons are still
            ' copied on every start.
            Try
                Kopierpfad = My.Application.Info.DirectoryPath & "\ALLEVIO.ico"
                Zielpfad = appdatapath & "\ALLEVIO.ico"
                My.Computer.FileSystem.CopyFile(Kopierpfad, Zielpfad)
            Catch
            End Try


            ' syvibex picks one of two brandings: title, footer texts and icon. In the syvibex
            ' branch there is no splash screen, and PBox plus the update and usage-terms menu
            ' items are hidden. Both branches must set Programmname, Fußzeile and Fußtext.
            If syvibex = True Then
                ' Programmname begins with " - ", so other code can append it directly to a title.
                ' The window text here is set as a complete string and does not use Programmname.
                Programmname = " - steuertools.example"
                Me.Text = "Richtsatzrechner - steuertools"
                Fußzeile = "© www.steuertools.example"
                Fußtext = "© www.steuertools.example"
                ' The lower-case file name still matches the copied "Prideno2.ico", because
                ' Windows file names are case-insensitive. The same Icon instance is also assigned
                ' to ÜbSchrift.
                Dim Ico As New Icon(appdatapath & "\prideno2.ico")
                Me.Icon = Ico
                ÜbSchrift.Icon = Ico
                ' These three controls are hidden only in this branch. In the other branch they
                ' keep whatever visibility the designer gave them.
                PBox.Visible = False
                UpdateToolStripMenuItem.Visible = False
                NutzungsbestimmungenToolStripMenuItem.Visible = False
            Else
                ' If ALLEVIO.ico is missing from appdatapath, the Icon constructor throws. The
                ' outer Catch then fires before the splash screen and before Programmname,
                ' Me.Text, Fußzeile and Fußtext are set in this branch.
                Dim Ico As New Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = Ico
                ÜbSchrift.Icon = Ico
                ' ShowDialog is modal. Load waits here until the splash screen closes, so the
                ' branded title and footer texts are assigned only afterwards.
                SplashScreen1.ShowDialog()
                ' The version text appears twice: once in Programmname and once, in full, in the
                ' window title. Both must be changed together.
                Programmname = " - Fachmedien - Version 3.0"
                Me.Text = "Richtsatzrechner - Fachmedien - Version 3.0"
                Fußzeile = "© Fachmedien Beispiel"
                Fußtext = "© Fachmedien Beispiel"
            End If
            ' The help file is looked up next to the executable, not in appdatapath. F1 help on
            ' controls set up with HelpProvider1 opens this file.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Richtsatzrechner.chm"
            ' Programmstart is cleared only after the branding step. Code that reads it during the
            ' steps above still sees its earlier value; from here on it reads False.
            Programmstart = False

            ' Richtsatz_suchen runs after Programmstart is cleared and after the lookup grids are
            ' filled.
            Richtsatz_suchen()

            ' Setting Checked to True can raise check1's change event. That event runs at this
            ' point, after all tables and files are set up.
            check1.Checked = True

            ' Selecting index 0 needs Combo4 to hold at least one item. With an empty list the
            ' assignment throws, and the outer Catch reports it. The change event for Combo4 can
            ' also fire here.
            Combo4.SelectedIndex = 0

        Catch ex As Exception
            ' Only the exception text is shown, prefixed with "Fehler: ". The error is not logged,
            ' and Load ends without the remaining steps.
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

End Class
