' Lists, creates, edits and deletes the expressions of the current NX work part in a three-column
' list of name, value and remark. A remark is stored inside the expression text after "//". Load
' hides and disables the main form, restores the saved geometry from gate.TheWindowLocation, fills
' the reserved-name table and shows the fixed built-in set; closing saves the geometry and shows
' the main form again. Three radio buttons pick the listing: every expression of the part, the
' built-in names with fixed Chinese labels, or only names missing from the reserved table. Text
' boxes mirror the selected row and feed create, edit, delete and apply. Option Compare Text makes
' = and <> on strings case-insensitive throughout.
Option Compare Text

Public Class FormEditUserExpression

    ''' <summary>
    ''' Holds the row last picked in the list. ListViewMain_SelectedIndexChanged sets it.
    ''' </summary>
    Private LocalListViewItem As System.Windows.Forms.ListViewItem = Nothing
    ''' <summary>
    ''' Flipped on every header click before sorting. When True, SortItemsByColumn reverses the
    ''' sorted order and the header gets "  (+)". When False, the order stays ascending and the
    ''' header gets "  (-)".
    ''' </summary>
    Private ColumnIndexPlus As Boolean = False   '为升序，若为真则将栏位序号转为负值，以便实现降序排列
    Private ThisCurrentColumn As Int32           '获取ListView点击的栏位序号
    ''' <summary>
    ''' Highest index of LocalExistExpress, not a count: 158 gives 159 slots. SetExpressStr and
    ''' FoundInLocalExistExpress both rely on it.
    ''' </summary>
    Private LocalExistExpIndex As Int32 = 158    '内置变量数组的冗余量
    ''' <summary>
    ''' Reserved names, one per slot, filled by SetExpressStr. The array is Nothing until then, so
    ''' FoundInLocalExistExpress must not run before Load has called SetExpressStr.
    ''' </summary>
    Private LocalExistExpress() As String        '本地变量名数组
    ''' <summary>
    ''' Stores position, size and the three column widths in gate.TheWindowLocation so the next Load
    ''' restores them. It then undoes the hiding and disabling of the main form that Load did.
    ''' </summary>
    Private Sub FormEditUserExpression_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        gate.TheWindowLocation.ExpFormLeft = Me.Left
        gate.TheWindowLocation.ExpFormTop = Me.Top
        gate.TheWindowLocation.ExpFormWidth = Me.Width
        gate.TheWindowLocation.ExpFormHeigth = Me.Height

        ' The widths saved here have passed through the minimum clamps in
        ' FormEditUserExpression_SizeChanged when that handler ran last.
        gate.TheWindowLocation.ExpFormColumnWidth0 = Me.ListViewMain.Columns(0).Width
        gate.TheWindowLocation.ExpFormColumnWidth1 = Me.ListViewMain.Columns(1).Width
        gate.TheWindowLocation.ExpFormColumnWidth2 = Me.ListViewMain.Columns(2).Width

        Try

        Finally
            ' The Finally makes these two lines run. Without them the main form would stay hidden
            ' and disabled after this form closes.
            gate.TheMainForm.Enabled = True
            gate.TheMainForm.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The main form is blocked first, then the saved geometry is applied.
    ''' SetExpressStr must fill the reserved table before any user-defined filtering. Then the
    ''' built-in listing is shown and the layout is computed once. Any exception is swallowed, so
    ''' the list can be left partly filled.
    ''' </summary>
    Private Sub FormEditUserExpression_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.BringToFront()
        gate.TheMainForm.Enabled = False
        gate.TheMainForm.Visible = False

        Me.Left = gate.TheWindowLocation.ExpFormLeft
        Me.Top = gate.TheWindowLocation.ExpFormTop
        Me.Width = gate.TheWindowLocation.ExpFormWidth
        Me.Height = gate.TheWindowLocation.ExpFormHeigth

        Me.ListViewMain.Columns(0).Width = gate.TheWindowLocation.ExpFormColumnWidth0
        Me.ListViewMain.Columns(1).Width = gate.TheWindowLocation.ExpFormColumnWidth1
        Me.ListViewMain.Columns(2).Width = gate.TheWindowLocation.ExpFormColumnWidth2
        Try
            ' Must run before FoundInLocalExistExpress is used anywhere, since that method indexes
            ' the array this call allocates.
            SetExpressStr()

            ' Setting Checked in code raises CheckedChanged, which sets the button and text box
            ' states, but it does not raise Click. The listing is therefore filled by calling the
            ' Click handler directly.
            Me.RdbSystemExp.Checked = True
            RdbSystemExp_Click(sender, e)

            ' ResizeEnd is not raised when the form opens, so the layout handler is called
            ' directly to size the panels and text boxes for the restored window.
            FormEditUserExpression_SizeChanged(sender, e)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Allocates slots 0 to LocalExistExpIndex and writes one reserved name into each. Most groups
    ''' hold ten names with zone numbers 1 to 10, some also hold a 0 entry, and a few names stand
    ''' alone. To add a name, raise LocalExistExpIndex and use a new index. A slot left unassigned
    ''' stays Nothing, which FoundInLocalExistExpress skips because Nothing equals "" in VB string
    ''' comparison.
    ''' </summary>
    Private Sub SetExpressStr()
        ' ReDim without Preserve discards earlier contents, so calling this again rebuilds the
        ' table from scratch.
        ReDim LocalExistExpress(LocalExistExpIndex)
        LocalExistExpress(0) = "L1"
        LocalExistExpress(1) = "L2"
        LocalExistExpress(2) = "L3"
        LocalExistExpress(3) = "L4"
        LocalExistExpress(4) = "L5"
        LocalExistExpress(5) = "L6"
        LocalExistExpress(6) = "L7"
        LocalExistExpress(7) = "L8"
        LocalExistExpress(8) = "L9"
        LocalExistExpress(9) = "L10"

        LocalExistExpress(10) = "H1"
        LocalExistExpress(11) = "H2"
        LocalExistExpress(12) = "H3"
        LocalExistExpress(13) = "H4"
        LocalExistExpress(14) = "H5"
        LocalExistExpress(15) = "H6"
        LocalExistExpress(16) = "H7"
        LocalExistExpress(17) = "H8"
        LocalExistExpress(18) = "H9"
        LocalExistExpress(19) = "H10"

        ' This slot holds a literal name, not an empty entry, so an expression with exactly this
        ' name is also treated as reserved.
        LocalExistExpress(20) = "(空白)"

        LocalExistExpress(21) = "C11"
        LocalExistExpress(22) = "C21"
        LocalExistExpress(23) = "C31"
        LocalExistExpress(24) = "C41"
        LocalExistExpress(25) = "C51"
        LocalExistExpress(26) = "C61"
        LocalExistExpress(27) = "C71"
        LocalExistExpress(28) = "C81"
        LocalExistExpress(29) = "C91"
        LocalExistExpress(30) = "C101"

        LocalExistExpress(31) = "C12"
        LocalExistExpress(32) = "C22"
        LocalExistExpress(33) = "C32"
        LocalExistExpress(34) = "C42"
        LocalExistExpress(35) = "C52"
        LocalExistExpress(36) = "C62"
        LocalExistExpress(37) = "C72"
        LocalExistExpress(38) = "C82"
        LocalExistExpress(39) = "C92"
        LocalExistExpress(40) = "C102"

        LocalExistExpress(41) = "D11"
        LocalExistExpress(42) = "D21"
        LocalExistExpress(43) = "D31"
        LocalExistExpress(44) = "D41"
        LocalExistExpress(45) = "D51"
        LocalExistExpress(46) = "D61"
        LocalExistExpress(47) = "D71"
        LocalExistExpress(48) = "D81"
        LocalExistExpress(49) = "D91"
        LocalExistExpress(50) = "D101"

        LocalExistExpress(51) = "D12"
        LocalExistExpress(52) = "D22"
        LocalExistExpress(53) = "D32"
        LocalExistExpress(54) = "D42"
        LocalExistExpress(55) = "D52"
        LocalExistExpress(56) = "D62"
        LocalExistExpress(57) = "D72"
        LocalExistExpress(58) = "D82"
        LocalExistExpress(59) = "D92"
        LocalExistExpress(60) = "D102"

        LocalExistExpress(61) = "LD1"
        LocalExistExpress(62) = "LD2"
        LocalExistExpress(63) = "LD3"
        LocalExistExpress(64) = "LD4"
        LocalExistExpress(65) = "LD5"
        LocalExistExpress(66) = "LD6"
        LocalExistExpress(67) = "LD7"
        LocalExistExpress(68) = "LD8"
        LocalExistExpress(69) = "LD9"
        LocalExistExpress(70) = "LD10"

        LocalExistExpress(71) = "ZL0"
        LocalExistExpress(72) = "ZL1"
        LocalExistExpress(73) = "ZL2"
        LocalExistExpress(74) = "ZL3"
        LocalExistExpress(75) = "ZL4"
        LocalExistExpress(76) = "ZL5"
        LocalExistExpress(77) = "ZL6"
        LocalExistExpress(78) = "ZL7"
        LocalExistExpress(79) = "ZL8"
        LocalExistExpress(80) = "ZL9"
        LocalExistExpress(81) = "ZL10"

        LocalExistExpress(82) = "ZH0"
        LocalExistExpress(83) = "ZH1"
        LocalExistExpress(84) = "ZH2"
        LocalExistExpress(85) = "ZH3"
        LocalExistExpress(86) = "ZH4"
        LocalExistExpress(87) = "ZH5"
        LocalExistExpress(88) = "ZH6"
        LocalExistExpress(89) = "ZH7"
        LocalExistExpress(90) = "ZH8"
        LocalExistExpress(91) = "ZH9"
        LocalExistExpress(92) = "ZH10"

        ' These two names are also shown by RdbSystemExp_Click, both with the same remark.
        LocalExistExpress(93) = "ExpOnlyUseOneTimeForNormalAngle"
        LocalExistExpress(94) = "TheExpress"

        LocalExistExpress(95) = "SLA11"
        LocalExistExpress(96) = "SLA21"
        LocalExistExpress(97) = "SLA31"
        LocalExistExpress(98) = "SLA41"
        LocalExistExpress(99) = "SLA51"
        LocalExistExpress(100) = "SLA61"
        LocalExistExpress(101) = "SLA71"
        LocalExistExpress(102) = "SLA81"
        LocalExistExpress(103) = "SLA91"
        LocalExistExpress(104) = "SLA101"

        LocalExistExpress(105) = "SLA12"
        LocalExistExpress(106) = "SLA22"
        LocalExistExpress(107) = "SLA32"
        LocalExistExpress(108) = "SLA42"
        LocalExistExpress(109) = "SLA52"
        LocalExistExpress(110) = "SLA62"
        LocalExistExpress(111) = "SLA72"
        LocalExistExpress(112) = "SLA82"
        LocalExistExpress(113) = "SLA92"
        LocalExistExpress(114) = "SLA102"

        LocalExistExpress(115) = "R0"
        LocalExistExpress(116) = "R1"
        LocalExistExpress(117) = "R2"
        LocalExistExpress(118) = "R3"
        LocalExistExpress(119) = "R4"
        LocalExistExpress(120) = "R5"
        LocalExistExpress(121) = "R6"
        LocalExistExpress(122) = "R7"
        LocalExistExpress(123) = "R8"
        LocalExistExpress(124) = "R9"
        LocalExistExpress(125) = "R10"

        LocalExistExpress(126) = "CD1"
        LocalExistExpress(127) = "CD2"
        LocalExistExpress(128) = "CD3"
        LocalExistExpress(129) = "CD4"
        LocalExistExpress(130) = "CD5"
        LocalExistExpress(131) = "CD6"
        LocalExistExpress(132) = "CD7"
        LocalExistExpress(133) = "CD8"
        LocalExistExpress(134) = "CD9"
        LocalExistExpress(135) = "CD10"

        LocalExistExpress(136) = "A0"
        LocalExistExpress(137) = "A1"
        LocalExistExpress(138) = "A2"
        LocalExistExpress(139) = "A3"
        LocalExistExpress(140) = "A4"
        LocalExistExpress(141) = "A5"
        LocalExistExpress(142) = "A6"
        LocalExistExpress(143) = "A7"
        LocalExistExpress(144) = "A8"
        LocalExistExpress(145) = "A9"
        LocalExistExpress(146) = "A10"

        ' L0 and H0 sit here, apart from their groups. The membership test scans every slot, so
        ' position in the array does not affect the result.
        LocalExistExpress(147) = "L0"
        LocalExistExpress(148) = "H0"

        LocalExistExpress(149) = "PL1"
        LocalExistExpress(150) = "PL2"
        LocalExistExpress(151) = "PL3"
        LocalExistExpress(152) = "PL4"
        LocalExistExpress(153) = "PL5"
        LocalExistExpress(154) = "PL6"
        LocalExistExpress(155) = "PL7"
        LocalExistExpress(156) = "PL8"
        LocalExistExpress(157) = "PL9"
        ' The highest index written must equal LocalExistExpIndex. A higher index would overflow
        ' the ReDim, and a lower one would leave Nothing slots.
        LocalExistExpress(158) = "PL10"
    End Sub
    ''' <summary>
    ''' Pushes the form back to the 320 x 360 minimum when a drag starts. When the width is
    ''' corrected, the height waits for the next resize. Example: at 300 x 300 only the width
    ''' becomes 320 this time.
    ''' </summary>
    Private Sub FormEditUserExpression_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        If Me.Width < 320 Then
            Me.Width = 320
            Exit Sub
        End If
        If Me.Height < 360 Then
            Me.Height = 360
        End If
    End Sub
    ''' <summary>
    ''' Handles ResizeEnd despite its name, and Load also calls it. The minimum clamps come first
    ''' and return early, because the corrected size triggers a later pass. Then the splitter, the
    ''' text box widths and the column widths are recomputed.
    ''' </summary>
    Private Sub FormEditUserExpression_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        If Me.Width < 320 Then
            Me.Width = 320
            Exit Sub
        End If

        If Me.Height < 360 Then
            Me.Height = 360
            Exit Sub
        End If

        Dim ThisWidth As Int32 = Me.Width

        ' The bottom panel must reach the lower edge of RdbAllExp plus the splitter bar. Example:
        ' Top 100, Height 20, SplitterWidth 4 gives 124.
        Dim PanelButtonHeigth As Int32 = RdbAllExp.Top + RdbAllExp.Height + SplitContainer.SplitterWidth
        ' The list panel takes the rest of the client area. With the 124 example and a display
        ' height of 500, the splitter distance becomes 376.
        Dim PanelListViewHeigth As Int32 = Me.DisplayRectangle.Height - PanelButtonHeigth
        ' Floor of 4 so a very short window still yields a positive splitter distance.
        If PanelListViewHeigth < 4 Then
            PanelListViewHeigth = 4
        End If
        ' Panel2MinSize is only raised, never lowered. It is set before SplitterDistance so the
        ' bottom panel keeps room for its controls.
        If SplitContainer.Panel2MinSize < PanelButtonHeigth Then
            SplitContainer.Panel2MinSize = PanelButtonHeigth
        End If
        SplitContainer.SplitterDistance = PanelListViewHeigth


        ' Each text box stops 6 pixels left of the button beside it. Example: BtnCreateExp.Left
        ' 400 and TextBoxName.Left 80 give a width of 314.
        Dim ThisWidth1 As Int32 = BtnCreateExp.Left - TextBoxName.Left - 6
        Dim ThisWidth2 As Int32 = BtnBack.Left - TextBoxExp.Left - 6

        ' The remark box shares the value box's width, so both end before BtnBack.
        TextBoxName.Width = ThisWidth1
        TextBoxExp.Width = ThisWidth2
        TextBoxRem.Width = ThisWidth2

        ' Column minima keep a column dragged to zero visible. They also bound the widths that
        ' FormClosed saves for the next Load.
        If Me.ListViewMain.Columns(0).Width < 30 Then
            Me.ListViewMain.Columns(0).Width = 30
        End If
        If Me.ListViewMain.Columns(1).Width < 60 Then
            Me.ListViewMain.Columns(1).Width = 60
        End If
        If Me.ListViewMain.Columns(2).Width < 60 Then
            Me.ListViewMain.Columns(2).Width = 60
        End If
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which saves the geometry and brings the main form back.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists every expression of the work part. AskExpsOfPart gives the tags, and AskExpTagString
    ''' turns each tag into "name=rest" text that is split into name, value and remark. All rows are
    ''' built first and then swap in with one AddRange. When the part has no expressions the list is
    ''' not cleared. Exceptions are not caught here.
    ''' </summary>
    Private Sub RdbAllExp_Click(sender As Object, e As EventArgs) Handles RdbAllExp.Click
        Dim ThisExpCount As Int32 = -1
        Dim ExpLists As NXOpen.Tag() = Nothing
        Dim ThisIndex As Int32

        ' ThisExpCount receives the number of tags and ExpLists receives the tags themselves.
        gate.ufSess.Modl.AskExpsOfPart(gate.TheWorkPart.Tag, ThisExpCount, ExpLists)

        If ThisExpCount > 0 Then
            Dim ThisExpBack(5) As String
            Dim ThisSubExpStr(3) As String
            Dim ThisTagToStr As String = ""
            ' From here on ThisExpCount is the last index, so the array and the loop cover exactly
            ' the returned tags.
            ThisExpCount = ThisExpCount - 1

            Dim del() As Char = {" "c}

            Dim ThisListviewItem(ThisExpCount) As ListViewItem

            For ThisIndex = 0 To ThisExpCount

                ThisListviewItem(ThisIndex) = New ListViewItem

                gate.ufSess.Modl.AskExpTagString(ExpLists(ThisIndex), ThisTagToStr)

                ' Split breaks at every "=". Index 0 is the name, and index 1 runs only to the
                ' next "=" if the text has more than one.
                ThisExpBack = ThisTagToStr.Split("="c)
                ThisListviewItem(ThisIndex).Text = ThisExpBack(0)

                ThisTagToStr = ThisExpBack(1)
                Dim ThisSubExp As String
                Dim ThisSubRem As String
                If ThisTagToStr.Contains("//") Then

                    ' Turning "//" into "=" lets one Split separate value and remark. Example:
                    ' "W=5//note" gives rest "5//note", then "5=note", so value "5" and remark
                    ' "note".
                    ThisTagToStr = ThisTagToStr.Replace("//", "=")

                    ThisSubExpStr = ThisTagToStr.Split("="c)
                    ThisSubExp = ThisSubExpStr(0)
                    ThisSubRem = ThisSubExpStr(1)
                    If ThisSubRem <> "" Then
                        ' Only spaces are trimmed, at both ends of the remark. The value keeps
                        ' whatever spacing it had.
                        ThisSubRem = ThisSubRem.TrimStart(del)
                    End If
                    If ThisSubRem <> "" Then
                        ThisSubRem = ThisSubRem.TrimEnd(del)
                    End If
                Else
                    ' Without "//" the whole text after the first "=" becomes the value and the
                    ' remark is blank.
                    ThisSubExp = ThisTagToStr
                    ThisSubRem = ""
                End If

                ' SubItems(0) is the Text already set, so these two become columns 1 and 2 of the
                ' row.
                ThisListviewItem(ThisIndex).SubItems.Add(ThisSubExp)
                ThisListviewItem(ThisIndex).SubItems.Add(ThisSubRem)

            Next
            Me.ListViewMain.Items.Clear()
            Me.ListViewMain.Items.AddRange(ThisListviewItem)

        End If

    End Sub

    ''' <summary>
    ''' Appends one row parsed from "name=value//remark" text. Unlike the full listings, the remark
    ''' is not trimmed here. When ReplaceRem is True, ThisRemStr replaces whatever remark was
    ''' parsed. Example: "SLA11=3//x" with True and a label gives value "3" and the label as remark.
    ''' </summary>
    Private Sub ShowExpressInListView(ThisExpStr As String, ThisRemStr As String, ReplaceRem As Boolean)
        Dim ThisExpBack(5) As String
        Dim ThisSubExpStr(3) As String

        Dim ThisSubExp As String
        Dim ThisSubRem As String

        ThisExpBack = ThisExpStr.Split("="c)
        ' Items.Add returns the new row, so rows appear in call order and the subitems below
        ' attach to it.
        Dim item As ListViewItem = Me.ListViewMain.Items.Add(ThisExpBack(0))

        ThisSubExp = ThisExpBack(1)
        ' Without "//" the value stays the whole text after the first "=".
        If ThisSubExp.Contains("//") Then

            ThisSubExp = ThisSubExp.Replace("//", "=")

            ThisSubExpStr = ThisSubExp.Split("="c)
            ThisSubExp = ThisSubExpStr(0)
            ThisSubRem = ThisSubExpStr(1)
        Else
            ThisSubRem = ""
        End If

        ' The built-in listing passes True so its fixed labels show. BtnCreateExp_Click passes
        ' False so the remark typed into the expression text stays.
        If ReplaceRem Then
            ThisSubRem = ThisRemStr
        End If

        item.SubItems.Add(ThisSubExp)
        item.SubItems.Add(ThisSubRem)

    End Sub
    ''' <summary>
    ''' Clears the list, then asks for each built-in name in a fixed order and shows it with a fixed
    ''' Chinese label as its remark. ThisExpName receives the expression text that AskExp returns.
    ''' Each group has its own Try. The first name in a group that cannot be read ends that group,
    ''' but later groups still run. Example: if SLA31 fails, SLA11 and SLA21 rows appear, the rest
    ''' of that group is skipped, and the L group still runs.
    ''' </summary>
    Private Sub RdbSystemExp_Click(sender As Object, e As EventArgs) Handles RdbSystemExp.Click
        Dim ThisExpName As String = ""

        Me.ListViewMain.Items.Clear()

        Try
            ' The label passed with each name is what the remark column shows. Any remark stored
            ' in the part is discarded because ReplaceRem is True.
            gate.ufSess.Modl.AskExp("SLA11", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA21", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA31", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA41", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA51", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA61", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA71", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA81", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA91", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA101", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区一类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA12", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA22", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA32", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA42", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA52", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA62", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA72", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA82", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA92", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区二类字倾斜角", True)

            gate.ufSess.Modl.AskExp("SLA102", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区二类字倾斜角", True)
        Catch ex As Exception

        End Try

        ' L0 is asked first here. Row order comes only from the order of these calls, not from the
        ' reserved table.
        Try
            gate.ufSess.Modl.AskExp("L0", ThisExpName)
            ShowExpressInListView(ThisExpName, "整体中心线弧长", True)

            gate.ufSess.Modl.AskExp("L1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区中心线弧长", True)

            gate.ufSess.Modl.AskExp("L10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区中心线弧长", True)
        Catch ex As Exception

        End Try

        Try
            gate.ufSess.Modl.AskExp("H0", ThisExpName)
            ShowExpressInListView(ThisExpName, "整体宽度", True)

            gate.ufSess.Modl.AskExp("H1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区宽度", True)

            gate.ufSess.Modl.AskExp("H2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区宽度", True)

            gate.ufSess.Modl.AskExp("H3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区宽度", True)

            gate.ufSess.Modl.AskExp("H4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区宽度", True)

            gate.ufSess.Modl.AskExp("H5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区宽度", True)

            gate.ufSess.Modl.AskExp("H6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区宽度", True)

            gate.ufSess.Modl.AskExp("H7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区宽度", True)

            gate.ufSess.Modl.AskExp("H8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区宽度", True)

            gate.ufSess.Modl.AskExp("H9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区宽度", True)

            gate.ufSess.Modl.AskExp("H10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区宽度", True)
        Catch ex As Exception

        End Try
        ' R0 through R10 form one group, so a failure stops only this group.
        Try
            gate.ufSess.Modl.AskExp("R0", ThisExpName)
            ShowExpressInListView(ThisExpName, "整体中心半径", True)

            gate.ufSess.Modl.AskExp("R1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区中心半径", True)

            gate.ufSess.Modl.AskExp("R2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区中心半径", True)

            gate.ufSess.Modl.AskExp("R3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区中心半径", True)

            gate.ufSess.Modl.AskExp("R4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区中心半径", True)

            gate.ufSess.Modl.AskExp("R5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区中心半径", True)

            gate.ufSess.Modl.AskExp("R6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区中心半径", True)

            gate.ufSess.Modl.AskExp("R7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区中心半径", True)

            gate.ufSess.Modl.AskExp("R8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区中心半径", True)

            gate.ufSess.Modl.AskExp("R9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区中心半径", True)

            gate.ufSess.Modl.AskExp("R10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区中心半径", True)
        Catch ex As Exception

        End Try


        ' A0 through A10 form one group; a failure ends it at the failing name.
        Try
            gate.ufSess.Modl.AskExp("A0", ThisExpName)
            ShowExpressInListView(ThisExpName, "整体中心角度", True)

            gate.ufSess.Modl.AskExp("A1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区中心角度", True)

            gate.ufSess.Modl.AskExp("A2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区中心角度", True)

            gate.ufSess.Modl.AskExp("A3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区中心角度", True)

            gate.ufSess.Modl.AskExp("A4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区中心角度", True)

            gate.ufSess.Modl.AskExp("A5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区中心角度", True)

            gate.ufSess.Modl.AskExp("A6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区中心角度", True)

            gate.ufSess.Modl.AskExp("A7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区中心角度", True)

            gate.ufSess.Modl.AskExp("A8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区中心角度", True)

            gate.ufSess.Modl.AskExp("A9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区中心角度", True)

            gate.ufSess.Modl.AskExp("A10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区中心角度", True)
        Catch ex As Exception

        End Try

        '--------------------
        Try
            ' This group has no 0 entry; it starts at PL1.
            gate.ufSess.Modl.AskExp("PL1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区中心点到角度基准的弧长", True)

            gate.ufSess.Modl.AskExp("PL10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区中心点到角度基准的弧长", True)

        Catch ex As Exception

        End Try


        ' Both kinds of C names share one Try, so a failing C11 hides all twenty rows.
        Try
            gate.ufSess.Modl.AskExp("C11", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区一类字高度", True)

            gate.ufSess.Modl.AskExp("C21", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区一类字高度", True)

            gate.ufSess.Modl.AskExp("C31", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区一类字高度", True)

            gate.ufSess.Modl.AskExp("C41", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区一类字高度", True)

            gate.ufSess.Modl.AskExp("C51", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区一类字高度", True)

            gate.ufSess.Modl.AskExp("C61", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区一类字高度", True)

            gate.ufSess.Modl.AskExp("C71", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区一类字高度", True)

            gate.ufSess.Modl.AskExp("C81", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区一类字高度", True)

            gate.ufSess.Modl.AskExp("C91", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区一类字高度", True)

            gate.ufSess.Modl.AskExp("C101", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区一类字高度", True)


            gate.ufSess.Modl.AskExp("C12", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区二类字高度", True)

            gate.ufSess.Modl.AskExp("C22", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区二类字高度", True)

            gate.ufSess.Modl.AskExp("C32", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区二类字高度", True)

            gate.ufSess.Modl.AskExp("C42", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区二类字高度", True)

            gate.ufSess.Modl.AskExp("C52", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区二类字高度", True)

            gate.ufSess.Modl.AskExp("C62", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区二类字高度", True)

            gate.ufSess.Modl.AskExp("C72", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区二类字高度", True)

            gate.ufSess.Modl.AskExp("C82", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区二类字高度", True)

            gate.ufSess.Modl.AskExp("C92", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区二类字高度", True)

            gate.ufSess.Modl.AskExp("C102", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区二类字高度", True)
        Catch ex As Exception

        End Try
        '----------
        Try
            ' D names also share one Try across both kinds, so one failure hides the rest of the
            ' twenty.
            gate.ufSess.Modl.AskExp("D11", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区一类字间距", True)

            gate.ufSess.Modl.AskExp("D21", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区一类字间距", True)

            gate.ufSess.Modl.AskExp("D31", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区一类字间距", True)

            gate.ufSess.Modl.AskExp("D41", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区一类字间距", True)

            gate.ufSess.Modl.AskExp("D51", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区一类字间距", True)

            gate.ufSess.Modl.AskExp("D61", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区一类字间距", True)

            gate.ufSess.Modl.AskExp("D71", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区一类字间距", True)

            gate.ufSess.Modl.AskExp("D81", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区一类字间距", True)

            gate.ufSess.Modl.AskExp("D91", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区一类字间距", True)

            gate.ufSess.Modl.AskExp("D101", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区一类字间距", True)

            gate.ufSess.Modl.AskExp("D12", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区二类字间距", True)

            gate.ufSess.Modl.AskExp("D22", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区二类字间距", True)

            gate.ufSess.Modl.AskExp("D32", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区二类字间距", True)

            gate.ufSess.Modl.AskExp("D42", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区二类字间距", True)

            gate.ufSess.Modl.AskExp("D52", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区二类字间距", True)

            gate.ufSess.Modl.AskExp("D62", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区二类字间距", True)

            gate.ufSess.Modl.AskExp("D72", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区二类字间距", True)

            gate.ufSess.Modl.AskExp("D82", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区二类字间距", True)

            gate.ufSess.Modl.AskExp("D92", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区二类字间距", True)

            gate.ufSess.Modl.AskExp("D102", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区二类字间距", True)
        Catch ex As Exception

        End Try
        ' LD1 through LD10 form one group, and a failure ends it early.
        Try

            gate.ufSess.Modl.AskExp("LD1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区行间距1", True)

            gate.ufSess.Modl.AskExp("LD2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区行间距1", True)

            gate.ufSess.Modl.AskExp("LD3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区行间距1", True)

            gate.ufSess.Modl.AskExp("LD4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区行间距1", True)

            gate.ufSess.Modl.AskExp("LD5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区行间距1", True)

            gate.ufSess.Modl.AskExp("LD6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区行间距1", True)

            gate.ufSess.Modl.AskExp("LD7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区行间距1", True)

            gate.ufSess.Modl.AskExp("LD8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区行间距1", True)

            gate.ufSess.Modl.AskExp("LD9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区行间距1", True)

            gate.ufSess.Modl.AskExp("LD10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区行间距1", True)
        Catch ex As Exception

        End Try

        ' ZL and ZH share one Try, so a failing ZL name also hides every ZH row.
        Try

            gate.ufSess.Modl.AskExp("ZL0", ThisExpName)
            ShowExpressInListView(ThisExpName, "整体活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区活字块中心线弧长", True)


            gate.ufSess.Modl.AskExp("ZL2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区活字块中心线弧长", True)


            gate.ufSess.Modl.AskExp("ZL8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZL10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区活字块中心线弧长", True)

            gate.ufSess.Modl.AskExp("ZH0", ThisExpName)
            ShowExpressInListView(ThisExpName, "整体活字块宽度", True)


            gate.ufSess.Modl.AskExp("ZH1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01区活字块宽度", True)


            gate.ufSess.Modl.AskExp("ZH2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02区活字块宽度", True)

            gate.ufSess.Modl.AskExp("ZH3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03区活字块宽度", True)

            gate.ufSess.Modl.AskExp("ZH4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04区活字块宽度", True)

            gate.ufSess.Modl.AskExp("ZH5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05区活字块宽度", True)

            gate.ufSess.Modl.AskExp("ZH6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06区活字块宽度", True)

            gate.ufSess.Modl.AskExp("ZH7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07区活字块宽度", True)


            gate.ufSess.Modl.AskExp("ZH8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08区活字块宽度", True)

            gate.ufSess.Modl.AskExp("ZH9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09区活字块宽度", True)

            gate.ufSess.Modl.AskExp("ZH10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10区活字块宽度", True)
        Catch ex As Exception

        End Try


        ' CD1 through CD10 form one group, and a failure ends it early.
        Try

            gate.ufSess.Modl.AskExp("CD1", ThisExpName)
            ShowExpressInListView(ThisExpName, "第01周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD2", ThisExpName)
            ShowExpressInListView(ThisExpName, "第02周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD3", ThisExpName)
            ShowExpressInListView(ThisExpName, "第03周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD4", ThisExpName)
            ShowExpressInListView(ThisExpName, "第04周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD5", ThisExpName)
            ShowExpressInListView(ThisExpName, "第05周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD6", ThisExpName)
            ShowExpressInListView(ThisExpName, "第06周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD7", ThisExpName)
            ShowExpressInListView(ThisExpName, "第07周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD8", ThisExpName)
            ShowExpressInListView(ThisExpName, "第08周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD9", ThisExpName)
            ShowExpressInListView(ThisExpName, "第09周向偏移量", True)

            gate.ufSess.Modl.AskExp("CD10", ThisExpName)
            ShowExpressInListView(ThisExpName, "第10周向偏移量", True)
        Catch ex As Exception

        End Try

        ' The two internal names share one remark and one Try.
        Try
            gate.ufSess.Modl.AskExp("ExpOnlyUseOneTimeForNormalAngle", ThisExpName)
            ShowExpressInListView(ThisExpName, "本软件内部自用变量", True)

            gate.ufSess.Modl.AskExp("TheExpress", ThisExpName)
            ShowExpressInListView(ThisExpName, "本软件内部自用变量", True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The direction flips on every click, whichever column is clicked. After one sort, clicking
    ''' another column therefore gives the opposite direction. Example: the first click ever turns
    ''' False to True, which gives reversed order and "(+)".
    ''' </summary>
    Private Sub ListViewMain_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewMain.ColumnClick
        If ColumnIndexPlus Then     '增加负号便于识别升降排列
            ColumnIndexPlus = False
        Else
            ColumnIndexPlus = True
        End If
        ThisCurrentColumn = e.Column
        CoustemListViewColumnClick(ThisCurrentColumn)
    End Sub

    ''' <summary>
    ''' Copies the rows into an array, sorts them with SortItemsByColumn, puts them back with one
    ''' AddRange, then rewrites the header markers. For column 0, rows with ImageIndex 0 or 5 are
    ''' counted and that count is taken off the sorted range. Rows built in this form keep the
    ''' default ImageIndex of -1, so for them the count is 0 and every row is sorted.
    ''' </summary>
    Private Sub CoustemListViewColumnClick(ColumnIndex As Int32)
        Dim ThisCount As Int32
        Dim ListCount As Int32

        Dim AscIndex As Int32 = 0

        ListCount = Me.ListViewMain.Items.Count

        ' An empty list gives a zero-length array and sorting does nothing. The header marker is
        ' still rewritten.
        Dim ListItems(ListCount - 1) As ListViewItem

        Me.ListViewMain.Items.CopyTo(ListItems, 0)

        If ColumnIndex = 0 Then  '顺序排列和按照序号排列的条件下，将非普通变量放置在列表之后。
            ThisCount = 0
            For ThisIndex As Int32 = 0 To ListCount - 1
                If ListItems(ThisIndex).ImageIndex = 0 Or ListItems(ThisIndex).ImageIndex = 5 Then
                    ThisCount = ThisCount + 1
                End If
            Next
            Dim QueneItems(ListCount - 1 - ThisCount) As ListViewItem
            Dim QueneIndex As Int32 = 0
            For ThisIndex As Int32 = 0 To ListCount - 1
                QueneItems(QueneIndex) = ListItems(ThisIndex)
                QueneIndex = QueneIndex + 1
            Next
            SortItemsByColumn(QueneItems, 0, ListCount - ThisCount - 1)
            Me.ListViewMain.Items.Clear()
            Me.ListViewMain.Items.AddRange(QueneItems)

        Else
            ' The last index, not the count, is passed, because SortItemsByColumn treats its third
            ' argument as the highest index.
            SortItemsByColumn(ListItems, ColumnIndex, ListCount - 1)
            Me.ListViewMain.Items.Clear()
            Me.ListViewMain.Items.AddRange(ListItems)
        End If


        '--将列的标记赋予ListView的内容获取相应的排序序号，列标题的名称后面添加正负号。见下面的语句：
        For AscIndex = 0 To 2
            ' Both markers are stripped from all three headers so only the clicked column shows
            ' one. The two-space text must match exactly what is appended below.
            Me.ListViewMain.Columns(AscIndex).Text = Me.ListViewMain.Columns(AscIndex).Text.Replace("  (+)", "")
            Me.ListViewMain.Columns(AscIndex).Text = Me.ListViewMain.Columns(AscIndex).Text.Replace("  (-)", "")
        Next
        ' "(+)" marks the reversed order that SortItemsByColumn produces when this flag is True.
        If ColumnIndexPlus Then     '增加负号便于识别升降排列
            Me.ListViewMain.Columns(ColumnIndex).Text = Me.ListViewMain.Columns(ColumnIndex).Text & "  (+)"
        Else
            Me.ListViewMain.Columns(ColumnIndex).Text = Me.ListViewMain.Columns(ColumnIndex).Text & "  (-)"
        End If
    End Sub

    ''' <summary>
    ''' ThisCount is the last index to sort. Keys are the subitem texts of ColumnIndex. A parallel
    ''' identity array of positions moves with the keys in Array.Sort, and the rows are rebuilt from
    ''' a snapshot by those positions. Keys compare as text, so "10" sorts before "9", and equal
    ''' keys may swap because the sort is not stable. Example: keys b, a, c give positions 1, 0, 2,
    ''' and reversed 2, 0, 1.
    ''' </summary>
    Private Sub SortItemsByColumn(ByRef ThisItems() As ListViewItem, ColumnIndex As Int32, ThisCount As Int32)
        Dim ThisIndex As Int32 = 0
        Dim PositonArray(ThisCount) As Int32
        Dim BackItems(ThisCount) As ListViewItem
        Dim SortStr() As String

        ' The snapshot is needed because ThisItems is overwritten in place below while rows are
        ' still read by their old index.
        ThisItems.CopyTo(BackItems, 0)

        For ThisIndex = 0 To ThisCount
            PositonArray(ThisIndex) = ThisIndex
        Next

        ReDim SortStr(ThisCount)

        For ThisIndex = 0 To ThisCount
            SortStr(ThisIndex) = ThisItems(ThisIndex).SubItems(ColumnIndex).Text
        Next

        If ColumnIndexPlus Then  '为真，则反序排列。
            ' Array.Sort with two arrays reorders PositonArray the same way as SortStr, so each
            ' position still points at its row.
            Array.Sort(SortStr, PositonArray, 0, ThisCount + 1)
            ' Only the positions are reversed. SortStr is not used again, so its order no longer
            ' matters.
            Array.Reverse(PositonArray, 0, ThisCount + 1)
        Else   '为假，正序排列
            Array.Sort(SortStr, PositonArray, 0, ThisCount + 1)
        End If

        For ThisIndex = 0 To ThisCount
            ThisItems(ThisIndex) = BackItems(PositonArray(ThisIndex))
        Next
    End Sub

    ''' <summary>
    ''' Copies the first selected row's three columns into the name, value and remark boxes for
    ''' editing. The event also fires when the selection becomes empty. SelectedItems(0) then
    ''' throws, the empty Catch absorbs it, and the boxes keep the previous row's text.
    ''' </summary>
    Private Sub ListViewMain_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles ListViewMain.SelectedIndexChanged
        Try
            If ListViewMain.SelectedItems Is Nothing Then
                LocalListViewItem = Nothing
            Else
                LocalListViewItem = ListViewMain.SelectedItems(0)
                TextBoxName.Text = ListViewMain.SelectedItems(0).SubItems(0).Text
                TextBoxExp.Text = ListViewMain.SelectedItems(0).SubItems(1).Text
                TextBoxRem.Text = ListViewMain.SelectedItems(0).SubItems(2).Text
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Scans every reserved slot for the name, case-insensitively. Both sides are lowered and
    ''' compared with CompareMethod.Text. An empty name never matches, and empty slots are skipped.
    ''' Example: "sla11" matches "SLA11" and returns True. The scan stops at the first hit.
    ''' </summary>
    Private Function FoundInLocalExistExpress(ThisExpress As String) As Boolean
        FoundInLocalExistExpress = False
        For ThisIndex As Int32 = 0 To LocalExistExpIndex
            If ThisExpress <> "" Then
                If LocalExistExpress(ThisIndex) <> "" Then
                    If StrComp(ThisExpress.ToLower, LocalExistExpress(ThisIndex).ToLower, CompareMethod.Text) = 0 Then
                        FoundInLocalExistExpress = True
                        Exit For
                    End If
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Lists only the part's expressions whose names are not reserved. Kept rows are packed at the
    ''' front of the array. The Clear runs only after the whole loop, so any exception leaves the
    ''' old list untouched and shows the message. When tags exist but none are kept, the list ends
    ''' up empty.
    ''' </summary>
    Private Sub RdbUserDefineExp_Click(sender As Object, e As EventArgs) Handles RdbUserDefineExp.Click

        Dim ThisExpCount As Int32 = -1
        Dim ExpLists As NXOpen.Tag() = Nothing
        Dim ThisIndex As Int32
        Try
            gate.ufSess.Modl.AskExpsOfPart(gate.TheWorkPart.Tag, ThisExpCount, ExpLists)

        Catch ex As Exception
            ' ToString shows the full exception text. The count is set to -1 so nothing below
            ' runs.
            MsgBox(ex.ToString)
            ThisExpCount = -1
        End Try


        If ThisExpCount > 0 Then
            Dim ThisExpBack(6) As String
            Dim ThisExpBackSingle(6) As String
            Dim ThisSubExpStr() As String
            Dim ThisTagToStr As String = ""
            Dim ThisSubExp As String
            Dim ThisSubRem As String

            ThisExpCount = ThisExpCount - 1

            Dim ThisListviewItem(ThisExpCount) As ListViewItem
            Dim del() As Char = {" "c}

            Dim ThisCountIndex As Int32 = -1

            Try
                For ThisIndex = 0 To ThisExpCount

                    ThisListviewItem(ThisIndex) = New ListViewItem

                    gate.ufSess.Modl.AskExpTagString(ExpLists(ThisIndex), ThisTagToStr)

                    ThisExpBack = ThisTagToStr.Split("="c)
                    Dim ThisName As String = ThisExpBack(0)

                    If FoundInLocalExistExpress(ThisName) = False Then

                        ' ThisCountIndex never passes ThisIndex, so the slot written here already
                        ' holds a fresh item from this or an earlier pass. Example: names L1, W,
                        ' H1, X keep W in slot 0 and X in slot 1.
                        ThisCountIndex = ThisCountIndex + 1
                        ThisListviewItem(ThisCountIndex).Text = ThisName

                        ThisTagToStr = ThisExpBack(1)

                        If ThisTagToStr.Contains("//") Then

                            ThisTagToStr = ThisTagToStr.Replace("//", "=")

                            ThisSubExpStr = ThisTagToStr.Split("="c)
                            ThisSubExp = ThisSubExpStr(0)
                            ThisSubRem = ThisSubExpStr(1)
                            If ThisSubRem <> "" Then
                                ThisSubRem = ThisSubRem.TrimStart(del)
                            End If
                            If ThisSubRem <> "" Then
                                ThisSubRem = ThisSubRem.TrimEnd(del)
                            End If
                        Else
                            ThisSubExp = ThisTagToStr
                            ThisSubRem = ""
                        End If

                        ThisListviewItem(ThisCountIndex).SubItems.Add(ThisSubExp)
                        ThisListviewItem(ThisCountIndex).SubItems.Add(ThisSubRem)
                    End If
                Next
                Me.ListViewMain.Items.Clear()
                If ThisCountIndex >= 0 Then
                    ' Drops the unused items at the tail so AddRange adds only kept rows. In the
                    ' example above the array shrinks to two.
                    ReDim Preserve ThisListviewItem(ThisCountIndex)
                    Me.ListViewMain.Items.AddRange(ThisListviewItem)
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds "name=value", or "name=value//remark" when a remark is given. A reserved name is
    ''' rejected first, then a name FindObject finds in the work part. If FindObject throws, the
    ''' empty Catch lets creation go ahead. On success the new row is appended at the end of the
    ''' list, whatever the current sort or filter.
    ''' </summary>
    Private Sub BtnCreateExp_Click(sender As Object, e As EventArgs) Handles BtnCreateExp.Click
        Dim ThisExpStr As String
        Dim ThisExpName As String = TextBoxName.Text
        If TextBoxRem.Text = "" Then
            ThisExpStr = ThisExpName & "=" & TextBoxExp.Text
        Else
            ThisExpStr = ThisExpName & "=" & TextBoxExp.Text & "//" & TextBoxRem.Text
        End If

        Try
            If Me.FoundInLocalExistExpress(ThisExpName) Then
                MsgBox("同名的内置表达式已存在！请修改表达式名称。")
            Else
                Try
                    Dim ThisExp As NXOpen.Expression
                    ThisExp = gate.TheWorkPart.Expressions.FindObject(ThisExpName)
                    If ThisExp Is Nothing Then

                    Else
                        MsgBox("表达式在当前文件中已存在！请修改表达式名称。")
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
                ' The remark travels inside the expression text after "//", which is where the
                ' listings later read it. If CreateExp fails, the outer Catch shows the message
                ' and no row is added.
                gate.ufSess.Modl.CreateExp(ThisExpStr)
                ' False keeps the remark parsed from the same text just sent to the part.
                Me.ShowExpressInListView(ThisExpStr, "", False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the named expression with the box contents and updates the matching row. Returns
    ''' True once EditExp succeeds, even when no row matches. Returns False when FindObject gives
    ''' Nothing, and also when any step throws, after showing the message. BtnEditExp_Click and
    ''' BtnApply_Click both use it.
    ''' </summary>
    Private Function EditExpression() As Boolean
        Dim ThisExpName As String = Me.TextBoxName.Text
        Dim ListViewExpItem As ListViewItem = Nothing
        Try

            EditExpression = False
            Dim ThisExp As NXOpen.Expression

            ThisExp = gate.TheWorkPart.Expressions.FindObject(ThisExpName)

            If ThisExp Is Nothing Then
                Exit Function
            Else
                ' "//" is always appended. Example: name W, value 5, empty remark gives "W=5//".
                gate.ufSess.Modl.EditExp(ThisExpName & "=" & TextBoxExp.Text & "//" & TextBoxRem.Text)

                Dim ThisCount As Int32
                For ThisCount = 0 To Me.ListViewMain.Items.Count - 1
                    ' Only the first row whose name matches, ignoring case, is updated.
                    If Me.ListViewMain.Items(ThisCount).Text.ToLower = ThisExpName.ToLower Then
                        ListViewExpItem = Me.ListViewMain.Items(ThisCount)
                        Exit For
                    End If
                Next
                ' A missing row still counts as success, since the part itself has already
                ' changed.
                If ListViewExpItem Is Nothing Then
                    EditExpression = True
                    Exit Function
                End If
                ListViewExpItem.SubItems(1).Text = TextBoxExp.Text
                ListViewExpItem.SubItems(2).Text = TextBoxRem.Text

                EditExpression = True
            End If
        Catch ex As Exception
            EditExpression = False
            MsgBox(ex.Message)
        End Try
    End Function
    Private Sub BtnEditExp_Click(sender As Object, e As EventArgs) Handles BtnEditExp.Click
        ' The result is ignored here; EditExpression already shows its own error messages.
        EditExpression()
    End Sub

    ''' <summary>
    ''' Deletes the expression named in the name box. An empty name, or one FindObject does not
    ''' find, ends quietly. Errors from FindObject or DeleteExp show their message.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Try

            Dim ThisExpName As String = Me.TextBoxName.Text
            If ThisExpName = "" Then
                Exit Sub
            End If
            Dim ThisExp As NXOpen.Expression
            ThisExp = gate.TheWorkPart.Expressions.FindObject(ThisExpName)
            If ThisExp Is Nothing Then
                Exit Sub
            End If
            ' DeleteExp runs first. Then the row with the same name, ignoring case, is removed
            ' from the list if there is one.
            gate.ufSess.Modl.DeleteExp(ThisExpName)
            ' Exit For right after Remove means the enumeration never continues over the changed
            ' collection.
            For Each ThisItem As ListViewItem In Me.ListViewMain.Items
                If ThisItem.Text.ToLower = ThisExpName.ToLower Then
                    ThisItem.Remove()
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This and the next two handlers share one body. Create, delete, edit and apply work, and the
    ''' boxes are writable, only under the user-defined listing. LabelIniView works only under the
    ''' built-in one. Switching radios raises CheckedChanged on both the old and the new button, and
    ''' each computes the same state.
    ''' </summary>
    Private Sub RdbUserDefineExp_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdbUserDefineExp.CheckedChanged
        Dim ThisState As Boolean = Me.RdbUserDefineExp.Checked
        BtnCreateExp.Enabled = ThisState
        BtnDelete.Enabled = ThisState
        BtnEditExp.Enabled = ThisState
        BtnApply.Enabled = ThisState
        LabelIniView.Enabled = RdbSystemExp.Checked

        TextBoxName.ReadOnly = Not ThisState
        TextBoxExp.ReadOnly = Not ThisState
        TextBoxRem.ReadOnly = Not ThisState
    End Sub

    ''' <summary>
    ''' Reads RdbUserDefineExp, not its own radio, so the result matches the other two handlers.
    ''' </summary>
    Private Sub RdbSystemExp_CheckedChanged(sender As Object, e As EventArgs) Handles RdbSystemExp.CheckedChanged
        Dim ThisState As Boolean = Me.RdbUserDefineExp.Checked
        BtnCreateExp.Enabled = ThisState
        BtnDelete.Enabled = ThisState
        BtnEditExp.Enabled = ThisState
        BtnApply.Enabled = ThisState
        LabelIniView.Enabled = RdbSystemExp.Checked

        TextBoxName.ReadOnly = Not ThisState
        TextBoxExp.ReadOnly = Not ThisState
        TextBoxRem.ReadOnly = Not ThisState
    End Sub

    ''' <summary>
    ''' Same state logic as the two handlers above; the built-in and all-expression listings stay
    ''' read-only.
    ''' </summary>
    Private Sub RdbAllExp_CheckedChanged(sender As Object, e As EventArgs) Handles RdbAllExp.CheckedChanged
        Dim ThisState As Boolean = Me.RdbUserDefineExp.Checked
        BtnCreateExp.Enabled = ThisState
        BtnDelete.Enabled = ThisState
        BtnEditExp.Enabled = ThisState
        BtnApply.Enabled = ThisState
        LabelIniView.Enabled = RdbSystemExp.Checked


        TextBoxName.ReadOnly = Not ThisState
        TextBoxExp.ReadOnly = Not ThisState
        TextBoxRem.ReadOnly = Not ThisState
    End Sub

    ''' <summary>
    ''' Reloads the built-in listing exactly as clicking its radio would.
    ''' </summary>
    Private Sub LabelIniView_Click(sender As Object, e As EventArgs) Handles LabelIniView.Click
        Me.RdbSystemExp_Click(sender, e)
    End Sub
    ''' <summary>
    ''' After a successful edit, main-form text is refreshed through StartTypeUpdateArcText, but
    ''' only when RtBox1 is not empty. Update runs afterwards whether or not the edit succeeded, so
    ''' the part is updated in both cases.
    ''' </summary>
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        If EditExpression() Then
            If gate.TheMainForm.RtBox1.Text <> "" Then
                gate.TheMainForm.StartTypeUpdateArcText()
            End If
        End If

        gate.ufSess.Modl.Update()
    End Sub

    Private Sub TextBoxExp_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxExp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the value box applies the edit. Nothing is passed for the event args, which
            ' BtnApply_Click does not read.
            Me.BtnApply_Click(sender, Nothing)
        End If
    End Sub

End Class
