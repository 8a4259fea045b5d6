Imports System.Windows.Forms
Imports ArcText

''' <summary>
''' xUnit runs the tests of one collection one after another, never in parallel. That matters here
''' because these tests change shared module state.
''' </summary>
<Collection("ArcText globals")>
Public Class FormJobTests

    <Fact>
    Public Sub AboutShowsTheVersionAndCopyrightTheCodeHoldsAndItsCertificate()
        OpenPartAsTheHostDoes("about_test.prt")
        RunAnswering(Sub() gate.Main())
        Try
            gate.TheMainForm.AboutToolStripMenuItem.PerformClick()
            Dim About As FormAbout = Application.OpenForms.OfType(Of FormAbout)().Single()
            ' Contains is used rather than Equal, because the label holds more text than the
            ' version number alone.
            Assert.Contains(gate.TheVersionNum, About.LabelVersion.Text)
            Assert.Equal(gate.TheCopyRightStr, About.LabelCopyRight.Text)
            ' The link shows the copyright certificate from the data folder.
            Dim Certificate As Drawing.Image = Nothing
            Dim Link As LinkLabel = About.LinkLabelCopyright
            ' OnLinkClicked is protected, so it is raised through reflection with the label's
            ' first link, as a real click would.
            Dim Texts = RunAnswering(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))}),
                                     Function(f)
                                         ' The answering function handles only the certificate
                                         ' form. It captures the image, closes the form and
                                         ' returns True. Any other form returns False and is left
                                         ' to the default handling.
                                         If TypeOf f IsNot FormCopyright Then Return False
                                         Certificate = CType(f, FormCopyright).PictureBox1.Image
                                         f.Close()
                                         Return True
                                     End Function)
            Assert.Empty(Texts)
            Assert.NotNull(Certificate)
        Finally
            CloseProgram()
        End Try
    End Sub

    <Fact>
    Public Sub CharacterWidthScaleOfTheAdvancedSettingsWidensThatCharacterInTheNextDraw()
        Dim ThePart As NXOpen.Part = OpenPartAsTheHostDoes("width_test.prt")
        RunAnswering(Sub() gate.Main())
        Try
            Dim Main As FormMain = gate.TheMainForm
            Main.RtBox1_GotFocus(Nothing, Nothing)
            Main.RtBox1.Text = "A"
            Main.RdB_Line.Checked = True
            Dim Widths As New List(Of Double)
            ' Two passes: first with scale 1, then with scale 2 for the character A. Each pass
            ' opens the dialog, stores the scale and draws "A" once.
            For Each Scale As String In {"1", "2"}
                RunAnswering(Sub() GetType(FormMain).GetMethod("Label_More_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Nothing, EventArgs.Empty}),
                             Function(f)
                                 Dim More = TryCast(f, FormFont_More)
                                 If More Is Nothing Then Return False
                                 More.RdbCharWidthScale.Checked = True
                                 More.TextBox_WScaleChar1.Text = "A"
                                 More.TextBox_WScaleValue1.Text = Scale
                                 More.BtnOk.PerformClick()
                                 Return True
                             End Function)
                ' The tags present before the draw are recorded, so only the curves drawn by this
                ' pass are measured.
                Dim Before As New HashSet(Of NXOpen.Tag)(ThePart.ObjectsOf(Of NXOpen.Curve)().Select(Function(c) c.Tag))
                RunAnswering(Sub() GetType(FormMain).GetMethod("TakeOutOfBtnNX_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, Nothing))
                Dim Xs As New List(Of Double)
                ' Curves whose name contains "CENTER" are left out of the width.
                For Each c As NXOpen.Curve In ThePart.ObjectsOf(Of NXOpen.Curve)().Where(Function(x) Not Before.Contains(x.Tag) AndAlso Not x.Name.Contains("CENTER"))
                    ' Each curve is sampled at parameters 0, 0.5 and 1. The width is the spread of
                    ' the sampled X values. Both passes sample the same way, so if the first gives
                    ' 10, the second must give 20.
                    For Each t As Double In {0.0, 0.5, 1.0}
                        Dim Pt(2) As Double
                        Comput.AskCurvePt(c.Tag, t, Pt)
                        Xs.Add(Pt(0))
                    Next
                Next
                Widths.Add(Xs.Max() - Xs.Min())
            Next
            ' 字库高级设置 (L5): A twice as wide.
            Assert.Equal(2 * Widths(0), Widths(1), 6)
        Finally
            CloseProgram()
            ' The dialog stored the scale in the shared format parameters, so the entry for A is
            ' set back to 1 after the program closes.
            Comput.TheTextFormatParam(0).CharFontLibWidthScale1(AscW("A")) = 1
        End Try
    End Sub

    <Theory>
    <InlineData("TextBoxRad1")>
    <InlineData("TextBox_WScaleChar1")>
    <InlineData("TextBox_DelatChar1")>
    Public Sub AdvancedSettingsWithABoxLeftEmptyStillStoreTheSettingsAfterIt(ByVal Box As String)
        OpenPartAsTheHostDoes("more_arc_test.prt")
        RunAnswering(Sub() gate.Main())
        ' CharHoleDia is shared state, so it is kept and restored in Finally.
        Dim Kept As Double = UG_Curve.CharHoleDia
        Try
            gate.TheMainForm.RtBox1_GotFocus(Nothing, Nothing)
            ' The second time the dialog opens on what the first OK stored.
            For Pass As Integer = 1 To 2
                RunAnswering(Sub() GetType(FormMain).GetMethod("Label_More_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(gate.TheMainForm, {Nothing, EventArgs.Empty}),
                             Function(f)
                                 Dim More = TryCast(f, FormFont_More)
                                 If More Is Nothing Then Return False
                                 ' Each theory case blanks one box. The hole diameter entered
                                 ' after it must still be stored by the OK.
                                 More.Controls.Find(Box, True)(0).Text = ""
                                 More.TextBoxCharHoleDia.Text = "2.5"
                                 More.BtnOk.PerformClick()
                                 Return True
                             End Function)
            Next
            Assert.Equal(2.5, UG_Curve.CharHoleDia)
        Finally
            CloseProgram()
            UG_Curve.CharHoleDia = Kept
        End Try
    End Sub

    <Fact>
    Public Sub CharacterDistanceTypeDialogShowsItsPreviewAndSetsTheZonesMeasuringPoint()
        OpenPartAsTheHostDoes("dist_type_test.prt")
        RunAnswering(Sub() gate.Main())
        Dim Kept As Integer = Comput.TheTextFormatParam(0).CharDistLocate
        Try
            Dim Main As FormMain = gate.TheMainForm
            Main.RtBox1_GotFocus(Nothing, Nothing)
            Dim Preview As Drawing.Image = Nothing
            ' A left-button mouse-down on the label opens the distance-type dialog. The answering
            ' function picks item 2 and captures the preview image before OK.
            Dim Texts = RunAnswering(Sub() GetType(FormMain).GetMethod("LabelEditFontDist_MouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)}),
                                     Function(f)
                                         Dim DistType = TryCast(f, FormCharDistType)
                                         If DistType Is Nothing Then Return False
                                         DistType.FontJustMenuItem_2.PerformClick()
                                         Preview = DistType.PictureBoxCharDist.Image
                                         DistType.BtnOk.PerformClick()
                                         Return True
                                     End Function)
            Assert.Empty(Texts)
            Assert.NotNull(Preview)
            ' Item 2 must set both the zone's CharDistLocate and the main form label's image index
            ' to 2.
            Assert.Equal(2, Comput.TheTextFormatParam(0).CharDistLocate)
            Assert.Equal(2, Main.LabelEditFontDist.ImageIndex)
        Finally
            CloseProgram()
            Comput.TheTextFormatParam(0).CharDistLocate = Kept
        End Try
    End Sub

    <Fact>
    Public Sub ClickOnTheCharacterDistanceTypePreviewStepsOnFromTheItemPickedInItsMenu()
        OpenPartAsTheHostDoes("dist_step_test.prt")
        RunAnswering(Sub() gate.Main())
        Dim Kept As Integer = Comput.TheTextFormatParam(0).CharDistLocate
        Try
            Dim Main As FormMain = gate.TheMainForm
            Main.RtBox1_GotFocus(Nothing, Nothing)
            Dim Texts = RunAnswering(Sub() GetType(FormMain).GetMethod("LabelEditFontDist_MouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Nothing, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)}),
                                     Function(f)
                                         Dim DistType = TryCast(f, FormCharDistType)
                                         If DistType Is Nothing Then Return False
                                         DistType.FontJustMenuItem_5.PerformClick()
                                         ' A left click on the preview steps to the next type.
                                         GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(DistType.PictureBoxCharDist, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                         DistType.BtnOk.PerformClick()
                                         Return True
                                     End Function)
            Assert.Empty(Texts)
            ' Item 5, then one left click on the preview, stores 6.
            Assert.Equal(6, Comput.TheTextFormatParam(0).CharDistLocate)
        Finally
            CloseProgram()
            Comput.TheTextFormatParam(0).CharDistLocate = Kept
        End Try
    End Sub

    <Fact>
    Public Sub NxFontPickerChoiceIsUsedByMakeFontForm()
        Dim Maker = ShowForm(New MakeFontForm)
        Maker.RichTextBox1.Text = "字A"
        Dim Chosen As String = Nothing
        RunAnswering(Sub() Maker.MenuItem10.PerformClick(),
                     Function(ThisForm)
                         Dim Picker = TryCast(ThisForm, FormCustomFontLib)
                         If Picker Is Nothing Then Return False
                         ' The last font in the list is chosen. Its name must become the family of
                         ' DrawText.TheFontToChange, and the set flag must be raised.
                         Picker.ListBoxFont.SelectedIndex = Picker.ListBoxFont.Items.Count - 1
                         Chosen = CStr(Picker.ListBoxFont.SelectedItem)
                         Picker.BtnOk.PerformClick()
                         Return True
                     End Function)
        ' A non-null Chosen shows the picker actually opened and was answered.
        Assert.NotNull(Chosen)
        Assert.True(Comput.TheUGNXFontHasBeenSet)
        Assert.Equal(Chosen, DrawText.TheFontToChange.FontFamily.Name)
        Maker.Close()
    End Sub

    <Fact>
    Public Sub MoreHoleSettingsStoreTheBoltTable()
        Dim More = ShowForm(New FormSetUp_More)
        ' Row 2 of each grid is stored into index 2 of its shared array: the hole grid's column 2
        ' into HzkBottomSinkDia and the bolt grid's column 3 into HzkBottomBoltMateLen.
        More.DataGridViewHole.Rows(2).Cells(2).Value = "16.5"
        More.DataGridViewBolt.Rows(2).Cells(3).Value = "11"
        More.BtnOk.PerformClick()
        Assert.Equal(16.5, Comput.HzkBottomSinkDia(2))
        Assert.Equal(11.0, Comput.HzkBottomBoltMateLen(2))
    End Sub

    <Fact>
    Public Sub HoleMoveFormStoresMoveAndDeleteOfEachHole()
        Module_CreatCurve.HzkHoleMoveIndex = 2
        ' ReDim to upper bound 3 gives four elements, and the grid shows three rows. Row i is
        ' stored into HzkHoleMoveArcLen(i).
        ReDim Module_CreatCurve.HzkHoleMoveArcLen(3)
        Dim Mover = ShowForm(New FormMoveHzkHole)
        Assert.Equal(3, Mover.DataGridViewHole.Rows.Count)
        Mover.DataGridViewHole.Rows(1).Cells(1).Value = "4.5"
        Mover.DataGridViewHole.Rows(2).Cells(2).Value = True
        Mover.BtnOk.PerformClick()
        Assert.Equal(4.5, Module_CreatCurve.HzkHoleMoveArcLen(1).MoveArcLen)
        Assert.True(Module_CreatCurve.HzkHoleMoveArcLen(2).DeleteThisHole)
        ' After OK the shown flag is false again.
        Assert.False(Module_CreatCurve.HzkHoleMoveFormShow)
        ' Both shared values are reset so later tests start without a hole move.
        Module_CreatCurve.HzkHoleMoveIndex = -1
        Module_CreatCurve.HzkHoleMoveArcLen = Nothing
    End Sub

    <Fact>
    Public Sub ToolPathDivisionDataStoresTheLengthOfEachTool()
        Module_NX_CAM.ToolPathLenDataStruct(0).ToolName = "T1"
        Module_NX_CAM.ToolPathLenDataStruct(0).ToolPathLength = 1800
        Module_NX_CAM.ToolPathLenDataStruct(1).ToolName = "T2"
        Module_NX_CAM.ToolPathLenDataStruct(1).ToolPathLength = 1800
        Dim DivData = ShowForm(New FormToolPathDivData(1))
        Assert.Equal(2, DivData.DataGridViewTool.Rows.Count)
        ' Only row 1 is edited. Row 0 must keep its 1800 after OK.
        DivData.DataGridViewTool.Rows(1).Cells(1).Value = "650"
        DivData.BtnOk.PerformClick()
        Assert.Equal(1800.0, Module_NX_CAM.ToolPathLenDataStruct(0).ToolPathLength)
        Assert.Equal(650.0, Module_NX_CAM.ToolPathLenDataStruct(1).ToolPathLength)
    End Sub

    <Fact>
    Public Sub StopButtonRaisesTheStopFlag()
        ' The flag is set to True first, so the assertion shows that showing the form clears it.
        ' The click then raises it again, and it is reset at the end for later tests.
        UG_Curve.StopProcessNow = True
        Dim StopForm = ShowForm(New FormStopProcess)
        Assert.False(UG_Curve.StopProcessNow)
        StopForm.BtnStop.PerformClick()
        Assert.True(UG_Curve.StopProcessNow)
        StopForm.Close()
        UG_Curve.StopProcessNow = False
    End Sub
End Class
