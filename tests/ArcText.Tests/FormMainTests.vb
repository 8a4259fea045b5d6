Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF
Imports System.Drawing

' The main window's own jobs: the workspace files, the ten input zones, the panel's value boxes and the
' session settings, through the handlers and procedures the program runs.
<Collection("ArcText globals")>
Public Class FormMainTests

    ''' <summary>
    ''' Builds a fresh main window over a new work part, with the session globals set as the program
    ''' expects. Each call gets its own settings folder, so files one test saves never meet
    ''' another's.
    ''' </summary>
    Private Shared Function NewMainForm() As FormMain
        gate.TheSess = Session.GetSession()
        gate.ufSess = UFSession.GetUFSession()
        gate.TheWorkPart = gate.TheSess.Parts.NewPart(Path.Combine(Path.GetTempPath(), "fmain_test.prt"))
        Try
            ' Any NXException from creating the expression is ignored, so the form is still built
            ' when the expression cannot be made.
            gate.ufSess.Modl.CreateExp(gate.TheExpString & "=0")
        Catch ex As NXException
        End Try
        ' The program works only in the part it was started from.
        gate.TheStartPartTag = gate.ufSess.Part.AskDisplayPart()
        gate.ufSess.Csys.AskWcs(gate.TheCurrentWcs)
        ' Sizes the program's shared curve-tag array before any code writes curves into it. Slots
        ' 0 to 1000 can be used, and the group test below writes slot 0.
        ReDim UG_Curve.ugCurve(1000)
        Module_NX_CAM.CAM_Ini()
        Comput.TxtOriPath = ""
        ' The Guid in "N" form is 32 hex digits with no hyphens, so the folder name is unique to
        ' this form and usable in a path.
        Module_NX_CAM.IniFilePath = Path.Combine(Path.GetTempPath(), "fmain_ini_" & Guid.NewGuid.ToString("N"))
        ' The code names the folder in both spellings.
        Directory.CreateDirectory(Path.Combine(Module_NX_CAM.IniFilePath, "iniFile"))
        Directory.CreateDirectory(Path.Combine(Module_NX_CAM.IniFilePath, "inifile"))
        Return ShowForm(New FormMain)
    End Function

    ''' <summary>
    ''' Calls a handler or procedure of the form by name, public or not. If no method has that name,
    ''' GetMethod returns Nothing and Invoke throws. An exception inside the called method reaches
    ''' the test wrapped in a TargetInvocationException.
    ''' </summary>
    Private Shared Sub Run(ByVal f As FormMain, ByVal name As String, ParamArray args() As Object)
        f.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, args)
    End Sub

    ''' <summary>
    ''' Searches nested containers too, because panel boxes sit inside split panels and group boxes.
    ''' A name that is not found leaves an empty array, and indexing it throws.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Focus(ByVal f As FormMain, ByVal zone As Integer)
        ' Builds the handler name from the zone number, so zone 7 calls RtBox7_GotFocus. The same
        ' handler serves every zone from 1 to 10, with no sender.
        Run(f, "RtBox" & zone.ToString & "_GotFocus", Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub WorkspaceSavedAndReopenedGivesBackTextFontsAndParameters()
        Dim f As FormMain = NewMainForm()
        Try
            ' Zone N keeps its values in TheTextFormatParam(N - 1). Panel edits made while a zone
            ' has focus are stored into that zone when another zone takes focus.
            Focus(f, 1)
            f.RtBox1.Text = "ABC"
            f.RtBox1.Select(1, 1)
            f.RtBox1.SelectionColor = Comput.RTBox1MainColor2
            Ctl(Of TextBox)(f, "TextBoxH1").Text = "12.5"
            Ctl(Of TextBox)(f, "TextBoxD2").Text = "0.8"
            Focus(f, 2)
            f.RtBox2.Text = "Zone2"
            Ctl(Of TextBox)(f, "TextBoxH1").Text = "7"
            Focus(f, 6)
            f.RtBox6.Text = "xyz"
            Ctl(Of TextBox)(f, "TextBoxW1").Text = "0.9"
            Ctl(Of TextBox)(f, "TextBoxRadius").Text = "150"
            Ctl(Of TextBox)(f, "TextBox_X").Text = "12"
            ' Taking focus back to zone 1 stores the zone 6 panel edits before the save. Without
            ' this step, the width, radius and X values would not reach the file.
            Focus(f, 1)
            Dim file As String = Path.Combine(Module_NX_CAM.IniFilePath, "ws.rtf")
            Run(f, "SubSaveSourceFile", file)
            ' A successful save clears the flag that would otherwise ask about unsaved changes on
            ' exit.
            Assert.False(Comput.ShowExitTip)

            ' Everything is changed before the workspace is opened again.
            f.RtBox1.Text = "" : f.RtBox2.Text = "" : f.RtBox6.Text = ""
            ' Each value is changed to something different from what was saved. The asserts below
            ' can then only pass if ReadSourceFile brought the saved values back.
            Comput.TheTextFormatParam(1).TheCharHeight(0) = "99"
            Comput.TheTextFormatParam(5).TextRadius = "1"
            Ctl(Of TextBox)(f, "TextBox_X").Text = "0"
            Comput.RTBox1MainColor2 = Color.Green
            Run(f, "ReadSourceFile", file)

            Assert.Equal("ABC", f.RtBox1.Text)
            Assert.Equal("Zone2", f.RtBox2.Text)
            Assert.Equal("xyz", f.RtBox6.Text)
            ' (Mono's rich text reader drops character colours, so the class of each character is not
            ' checked here; the zone's class colours come from the format file.)
            Assert.Equal(Color.Red.ToArgb, Comput.RTBox1MainColor2.ToArgb)
            Assert.Equal("12.5", Comput.TheTextFormatParam(0).TheCharHeight(0))
            Assert.Equal("0.8", Comput.TheTextFormatParam(0).TheCharDist(1))
            Assert.Equal("7", Comput.TheTextFormatParam(1).TheCharHeight(0))
            ' FontFacHor(0) holds what TextBoxW1 showed for zone 6, and TextRadius holds what
            ' TextBoxRadius showed.
            Assert.Equal("0.9", Comput.TheTextFormatParam(5).FontFacHor(0))
            Assert.Equal("150", Comput.TheTextFormatParam(5).TextRadius)
            Assert.Equal("12", Ctl(Of TextBox)(f, "TextBox_X").Text)
            ' Zone 1 has focus again and the panel shows its values.
            Assert.Equal(1, Comput.CurrentBox)
            Assert.Equal("12.5", Ctl(Of TextBox)(f, "TextBoxH1").Text)
            Assert.Equal(f.RtBox1.Font.Name, Comput.RTBBox1MainFont1.Name)
        Finally
            Comput.ShowExitTip = False
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ZoneRemarkStaysWithItsZoneAcrossFocusChangesAndTheSavedWorkspace()
        Dim f As FormMain = NewMainForm()
        Try
            Focus(f, 2)
            f.RtBox2.Text = "Zone2"
            ' RunAnswering gets a callback for each dialog that opens. Returning True means the
            ' callback has answered the dialog, and False leaves any other window to
            ' RunAnswering's own handling.
            RunAnswering(Sub() Run(f, "LabelPartRem_Click", f.LabelPartRem, EventArgs.Empty),
                         Function(d)
                             If Not TypeOf d Is FormOtherModify Then Return False
                             Ctl(Of TextBox)(d, "TextBoxRemStr").Text = "NOTE2"
                             Ctl(Of Button)(d, "BtnOk").PerformClick()
                             Return True
                         End Function)
            ' The panel is read back into the zone when another zone takes focus.
            Focus(f, 1)
            Focus(f, 2)
            ' StartsWith is used because the stored remark may carry more after the typed text.
            ' Index 1 is zone 2.
            Assert.StartsWith("NOTE2", Comput.TheTextFormatParam(1).OtherModify)
            Dim file As String = Path.Combine(Module_NX_CAM.IniFilePath, "rem.rtf")
            Run(f, "SubSaveSourceFile", file)
            ' The remark is cleared before reading, so only the saved file can put "NOTE2" back.
            Comput.TheTextFormatParam(1).OtherModify = ""
            Run(f, "ReadSourceFile", file)
            Assert.StartsWith("NOTE2", Comput.TheTextFormatParam(1).OtherModify)
        Finally
            Comput.ShowExitTip = False
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ZoneRemarkWithABlankLineKeepsItsLinesApartInTheSavedWorkspace()
        Dim f As FormMain = NewMainForm()
        Try
            Focus(f, 2)
            f.RtBox2.Text = "Zone2"
            ' "A1", an empty line, then "B2": the empty line is what the file format has to
            ' survive.
            Comput.TheTextFormatParam(1).OtherModify = "A1" & vbCrLf & vbCrLf & "B2"
            Dim file As String = Path.Combine(Module_NX_CAM.IniFilePath, "rem2.rtf")
            Run(f, "SubSaveSourceFile", file)
            Comput.TheTextFormatParam(1).OtherModify = ""
            Run(f, "ReadSourceFile", file)
            ' After the round trip the blank line is gone, but A1 and B2 stay on separate lines
            ' rather than running together.
            Assert.StartsWith("A1" & vbCrLf & "B2", Comput.TheTextFormatParam(1).OtherModify)
        Finally
            Comput.ShowExitTip = False
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ZonesFourToTenTakeFocusAndKeepTheirOwnValuesLikeZonesOneToThree()
        Dim f As FormMain = NewMainForm()
        Try
            Focus(f, 1)
            Ctl(Of TextBox)(f, "TextBoxH1").Text = "11"
            ' Zone 7 takes focus the same way zones 1 to 3 do. It becomes the current box and rich
            ' box, and both the zone label and the group box title switch to zone 7.
            Focus(f, 7)
            Assert.Equal(7, Comput.CurrentBox)
            Assert.Same(f.RtBox7, Comput.TheCurrentRichBox)
            Assert.Equal("一类字库7", Ctl(Of Label)(f, "Label7").Text)
            Assert.Equal("第七区字体高度预压缩设置", Ctl(Of GroupBox)(f, "GroupBox_TextAngle").Text)
            Assert.Equal("11", Comput.TheTextFormatParam(0).TheCharHeight(0))
            Assert.Equal("10", Ctl(Of TextBox)(f, "TextBoxH1").Text)
            Ctl(Of TextBox)(f, "TextBoxH1").Text = "13"
            ' Visiting zones 10 and 3 and then coming back shows "13" again. Zone 7's panel value
            ' is stored when the zone is left and restored when it is entered, independent of the
            ' zones visited in between.
            Focus(f, 10)
            Focus(f, 3)
            Focus(f, 7)
            Assert.Equal("13", Ctl(Of TextBox)(f, "TextBoxH1").Text)
            ' The flag is cleared first, so the assert proves that editing zone 7's text set it.
            Comput.ShowExitTip = False
            f.RtBox7.Text = "七"
            Assert.True(Comput.ShowExitTip)
        Finally
            Comput.ShowExitTip = False
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub EnterInAValueBoxStoresAGoodValueAndGivesAWrongOneTheUpdatesMessage()
        Dim f As FormMain = NewMainForm()
        Try
            ' Zone 4 stores into TheTextFormatParam(3).
            Focus(f, 4)
            Dim h As TextBox = Ctl(Of TextBox)(f, "TextBoxH1")
            ' "2*" is an incomplete expression, so pressing Enter gives the expression error. The
            ' zone keeps its earlier "10".
            h.Text = "2*"
            ' RunAnswering returns the texts of the messages shown during the call, which is how
            ' the test checks which message appeared.
            Dim texts As List(Of String) = RunAnswering(Sub() Run(f, "ValueBox_KeyDown", h, New KeyEventArgs(Keys.Enter)))
            Assert.Contains(texts, Function(t) t.Contains("表达式出现错误"))
            Assert.Equal("10", Comput.TheTextFormatParam(3).TheCharHeight(0))

            ' A good value is stored in the zone, then drawn: on this unregistered copy the draw is
            ' refused with the program's licence message.
            h.Text = "8.5"
            texts = RunAnswering(Sub() Run(f, "ValueBox_KeyDown", h, New KeyEventArgs(Keys.Enter)))
            Assert.Equal("8.5", Comput.TheTextFormatParam(3).TheCharHeight(0))
            Assert.DoesNotContain(texts, Function(t) t.Contains("表达式出现错误"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PanelLabelsMoveTheWcsToAPickedPointAndOpenTheBlockSettingsOfTheirZone()
        Dim f As FormMain = NewMainForm()
        Try
            ' 设置WCS: the WCS moves to the picked point and the text centre becomes its origin.
            Ctl(Of TextBox)(f, "TextBox_X").Text = "12"
            ' The next point pick made by the program takes this queued point.
            StandInDialogs.QueuePoint(10, 20, 5)
            RunAnswering(Sub() Run(f, "LabelSetupWCS_Click", f.LabelSetupWCS, EventArgs.Empty))
            Dim w, m As Tag, o(2) As Double
            gate.ufSess.Csys.AskWcs(w)
            gate.ufSess.Csys.AskCsysInfo(w, m, o)
            Assert.Equal({10.0, 20.0, 5.0}, o)
            Assert.Equal("0", Ctl(Of TextBox)(f, "TextBox_X").Text)
            ' 排布半径 through a picked point: its distance from the centre, now the WCS origin.
            StandInDialogs.QueuePoint(40, 60, 5)
            RunAnswering(Sub() Run(f, "Label40_Click", f.Label40, EventArgs.Empty))
            ' The picked point (40, 60, 5) lies 30 along X and 40 along Y from the new origin (10,
            ' 20, 5). The distance is sqrt(900 + 1600) = 50.
            Assert.Equal("50", Ctl(Of TextBox)(f, "TextBoxRadius").Text)
            ' 设置 beside zone 3's 活字块 box: the block design on zone 3's data.
            Run(f, "Label_HZK_1_Click", f.Label_HZK_3, EventArgs.Empty)
            Assert.Single(Application.OpenForms.OfType(Of FormHZK)())
            Assert.Equal(3, Comput.HZK_Data_Index)
        Finally
            ' Block design windows are closed so that none stays open into a later test, where it
            ' would count among the open forms.
            For Each h In Application.OpenForms.OfType(Of FormHZK)().ToArray()
                h.Close()
            Next
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BlockShiftPickedAcrossTheNegativeXAxisIsTheSmallGap()
        Dim f As FormMain = NewMainForm()
        Dim before As FormMain = gate.TheMainForm
        ' The design form works through gate.TheMainForm, so the global points at this form for
        ' the test and is restored in Finally.
        gate.TheMainForm = f
        Try
            Ctl(Of TextBox)(f, "TextBoxRadius").Text = "50"
            Run(f, "Label_HZK_1_Click", f.Label_HZK_1, EventArgs.Empty)
            Dim design As FormHZK = Application.OpenForms.OfType(Of FormHZK)().Single()
            ' The box is zeroed first, so the asserted value can only come from the pick.
            design.TextBoxArcArrayLen.Text = "0"
            ' The radius the arc length is measured on is the block's centre radius plus its
            ' radius delta, with the delta read as an expression that falls back to 0.
            Dim r As Double = Comput.HZK_Data_Now.CenterRadius + Comput.GetValueFromExpression(Comput.HZK_Data_Now.RadiusDelat, 0)
            ' 弧长偏移 by a reference and a target point just above and just below the negative X axis.
            StandInDialogs.QueuePoint(-50, 1, 0)
            StandInDialogs.QueuePoint(-50, -1, 0)
            ' The cancel after the two points ends the picking.
            StandInDialogs.QueueCancel()
            RunAnswering(Sub() design.GetType().GetMethod("Label24_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(design, {Nothing, EventArgs.Empty}))
            ' Only the small gap, 2 * atan(1/50) ≈ 0.03999 rad times r, matches to 4 decimal
            ' places.
            Assert.Equal(2 * Math.Atan(1 / 50.0) * r, Val(design.TextBoxArcArrayLen.Text), 4)
        Finally
            For Each h In Application.OpenForms.OfType(Of FormHZK)().ToArray()
                h.Close()
            Next
            gate.TheMainForm = before
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BlockSlotLoadedBackBringsItsOwnRadius()
        ' The two globals are saved and restored in Finally, so later tests see their earlier
        ' values.
        Dim kept() As Double = {Comput.Radius_3, Comput.Radius_HZK_Now}
        Try
            ' Zone 3's block slot holds radius 120; the current set still has 80 from the last block.
            Comput.HZK_Data_Index = 3
            Comput.Radius_3 = 120
            Comput.Radius_HZK_Now = 80
            ' Loading slot 3 back must overwrite the current radius: 80 becomes 120, and the slot
            ' itself keeps 120.
            Module_CreatCurve.Transform_Local_To_Now()
            Assert.Equal(120.0, Comput.Radius_HZK_Now)
            Assert.Equal(120.0, Comput.Radius_3)
        Finally
            Comput.Radius_3 = kept(0) : Comput.Radius_HZK_Now = kept(1)
        End Try
    End Sub

    <Fact>
    Public Sub ResizedWindowsPanesFollowIt()
        Dim f As FormMain = NewMainForm()
        Try
            f.WindowState = FormWindowState.Normal
            f.Size = New Size(1200, 900)
            ' DoEvents lets the pending layout run, so the split containers have their new sizes
            ' when they are measured.
            Application.DoEvents()
            Dim Total = Ctl(Of SplitContainer)(f, "SplitTotal"), Up = Ctl(Of SplitContainer)(f, "Split_UP")
            Assert.True(Total.Width > 1100, Total.Width.ToString)
            ' Each nested pane fills its parent. The upper splitter is as big as the outer
            ' splitter's first panel, and Panel1 is as big as the upper splitter's second panel.
            Assert.Equal(Total.Panel1.Size, Up.Size)
            Assert.Equal(Up.Panel2.Size, Ctl(Of Panel)(f, "Panel1").Size)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingWritesTheWindowAndSourceFileTheNextStartReads()
        Dim f As FormMain = NewMainForm()
        Comput.SourceFilePathName = Path.Combine(Module_NX_CAM.IniFilePath, "last.rtf")
        Assert.False(f.IsDisposed)
        f.WindowState = FormWindowState.Normal
        f.Width = 777
        Comput.ShowExitTip = False
        Dim texts As List(Of String) = RunAnswering(Sub() f.Close())
        Assert.Empty(texts)
        ' Zeroing the width first means 777 can only come from the file that closing wrote.
        gate.MainFormWidth = 0
        RunAnswering(Sub() GetType(gate).GetMethod("ReadIniFile", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing))
        Assert.Equal(777, gate.MainFormWidth)
        Dim letArray() As String = File.ReadAllLines(Path.Combine(Module_NX_CAM.IniFilePath, "inifile", "LetArray.ini"), System.Text.Encoding.Default)
        Assert.Equal(Comput.SourceFilePathName, letArray(Array.IndexOf(letArray, "SourceFilePath") + 1))
    End Sub

    <Fact>
    Public Sub TextGroupSourceIsReadBackForTheBatchExport()
        Dim f As FormMain = NewMainForm()
        Try
            ' The temporary source file is written under the test's own folder.
            Module_NX_CAM.TheSystemTempPath = Module_NX_CAM.IniFilePath
            Focus(f, 1)
            f.RtBox1.Text = "Group"
            ' The drawing stores the source on the text's first curve and groups the curves.
            Dim lineData As New UFCurve.Line With {.start_point = {0.0, 0.0, 0.0}, .end_point = {10.0, 0.0, 0.0}}
            Dim line As Tag
            gate.ufSess.Curve.CreateLine(lineData, line)
            ' Slot 0 of the curve array is taken as the text's first curve, where the saved source
            ' is stored.
            UG_Curve.ugCurve(0) = line
            Comput.DrawTextReallyNow = True
            Run(f, "SaveTempSourceFile", Path.Combine(Module_NX_CAM.IniFilePath, "temp"))
            Dim g As Tag
            gate.ufSess.Group.CreateGroup({line}, 1, g)
            Dim grp As Group = CType(Utilities.NXObjectManager.Get(g), Group)
            grp.SetName("20261215101010GROUP")
            ' This attribute marks the group as one of the program's text groups.
            grp.SetUserAttribute(New NXObject.AttributeInformation With {.Title = "ArcTextGroupByTelvizo1990EvlaniaBelrefen", .Type = NXObject.AttributeType.String, .StringValue = "This Is group of ArcText"}, Update.Option.Now)

            f.RtBox1.Text = ""
            ' The last two arguments are ByRef. Reflection writes their new values back into the
            ' args array, which is why args(4) and args(5) are read after the call.
            Dim args() As Object = {True, True, False, grp, 0, True}
            Run(f, "GetArcTextInformationAndOpenIt", args)
            Assert.False(CBool(args(5)))
            Assert.Equal(1, CInt(args(4)))
            Assert.Equal("Group", f.RtBox1.Text)
            ' The source file name is the group's name with ".rtf" appended.
            Assert.Equal("20261215101010GROUP.rtf", Comput.SourceFileName)
            Dim exported As String = Path.Combine(Module_NX_CAM.IniFilePath, Comput.SourceFileName)
            Run(f, "SubSaveSourceFile", exported)
            Assert.True(File.Exists(exported))
            ' Saving writes a .txt file beside the .rtf.
            Assert.True(File.Exists(Path.ChangeExtension(exported, ".txt")))
            ' Opened to be redrawn (linked), the block keeps its own time stamp for its new curves and group.
            args = {True, True, True, grp, 0, True}
            Run(f, "GetArcTextInformationAndOpenIt", args)
            ' The 14-digit time stamp at the start of the group name becomes the session's start
            ' time stamp, so the redrawn curves and group keep the block's own stamp.
            Assert.Equal("20261215101010", gate.TheStartTimeIniStr)

            ' A group that holds no stored source is reported as such.
            Dim emptyGroup As Tag
            gate.ufSess.Group.CreateGroup(New Tag() {}, 0, emptyGroup)
            args = {True, True, False, Utilities.NXObjectManager.Get(emptyGroup), 0, False}
            Run(f, "GetArcTextInformationAndOpenIt", args)
            Assert.True(CBool(args(5)))
        Finally
            Comput.ShowExitTip = False
            f.Dispose()
        End Try
    End Sub

End Class
