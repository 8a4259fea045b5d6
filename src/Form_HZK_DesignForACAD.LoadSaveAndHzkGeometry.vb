' Runs the arc-text design form from start to close: on load it saves what it needs, and on close
' it writes it back and shows the main form again. On load it hides the main form and restores the
' window and font settings. It also restores the insert point from part attributes, copies the
' tire side faces from UG_Curve, and rebuilds the grid and hole-move data from a per-part
' LastHzkData text file. On close it writes all of these back and shows the main form again.
' Activation checks that the displayed part is still the one the form started from. The geometry
' helpers turn radius, width and arc length into three radial points or a strip area.
Option Compare Text

Imports System.IO

Partial Public Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs each time the form regains focus. It shuts the form down when no part is displayed,
    ''' when no parts are open, or when the displayed part differs from TheStartPartTag; in that
    ''' last case the message tells the user to restart from the current file. Any exception is
    ''' ignored, so activation never raises.
    ''' </summary>
    Private Sub Form_HZK_DesignForACAD_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                Me.Dispose()
            ElseIf ufSess.Part.AskNumParts() <= 0 Then
                TheFlagForm.Dispose()
                Me.Dispose()
            ElseIf ufSess.Part.AskDisplayPart() <> TheStartPartTag Then
                TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                TheFlagForm.Close()
                Me.Dispose()
            End If
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes the grid and hole-move data to LastHzkData_&lt;part&gt;.txt beside the displayed
    ''' part. The file starts with a LocalHzkLinkHoleMoveIndex header. Each row then has a RowIndex
    ''' line, 29 CellIndex/column/value/tooltip lines, HzkHoleMoveIndex and HzkMoveHole lines,
    ''' Index+1 pairs of arc-length and delete-flag lines, and a closing HzkMoveHoleEnd line.
    ''' GetLastHzkData parses exactly this layout.
    ''' </summary>
    Private Sub SaveLastHzkData()
        Dim MyWriter As StreamWriter = Nothing
        Dim RowIndex, CellIndex, ArcIndex As Integer
        Dim ConstPartName As String = "_"
        Dim SwapColorName As String = "\"
        Dim DgIndex As Integer = -1
        Dim LastDataFile As String
        Try
            ThePartFilePath = System.IO.Path.GetDirectoryName(TheSess.Parts.Display.FullPath)
            ' Rows 0 to RowCount-21 are saved; for example, 25 grid rows give DgIndex 4 and five
            ' saved rows. With exactly 20 rows the method returns before opening any file. With
            ' fewer than 20 the row loop never runs, so only the header line is written.
            DgIndex = DataGridView.RowCount - 21
            If DgIndex = -1 Then Exit Sub

            LastDataFile = ThePartFilePath & "\LastHzkData_" & Path.GetFileNameWithoutExtension(TheDisplayPartName) & ".txt"
            ' Everything goes to a .tmp sibling first, and that file is copied over the real one
            ' only after the last row is written.
            MyWriter = New StreamWriter(LastDataFile & ".tmp", False, System.Text.Encoding.Default)

            MyWriter.WriteLine("LocalHzkLinkHoleMoveIndex/" & LocalHzkLinkHoleMoveIndex.ToString)

            For RowIndex = 0 To DgIndex
                MyWriter.WriteLine("RowIndex/" & RowIndex.ToString)
                For CellIndex = 0 To 28
                    ConstPartName = DataGridView.Rows(RowIndex).Cells(CellIndex).ToolTipText
                    ' Empty tooltips and values are written as "_" and "\" so every CellIndex line
                    ' has four slash-separated fields; GetLastHzkData stores these placeholders
                    ' back unchanged.
                    If ConstPartName = "" Then ConstPartName = "_"
                    SwapColorName = Convert.ToString(DataGridView.Rows(RowIndex).Cells(CellIndex).Value)
                    If SwapColorName = "" Then SwapColorName = "\"
                    MyWriter.WriteLine("CellIndex/" & CellIndex.ToString & "/" & SwapColorName & "/" & ConstPartName)

                Next
                ' Every saved row needs a hole-move entry. A missing one throws, and the catch
                ' keeps the previous file.
                MyWriter.WriteLine("HzkHoleMoveIndex/" & LocalHzkLinkHoleMoveParam(RowIndex).Index.ToString)
                MyWriter.WriteLine("HzkMoveHole/" & LocalHzkLinkHoleMoveParam(RowIndex).MoveHole.ToString)
                For ArcIndex = 0 To LocalHzkLinkHoleMoveParam(RowIndex).Index
                    ' Arc lengths use the invariant culture so the decimal separator is always a
                    ' period, which Val reads back the same way on any system locale.
                    MyWriter.WriteLine(LocalHzkLinkHoleMoveParam(RowIndex).MoveArcLen(ArcIndex).ToString(System.Globalization.CultureInfo.InvariantCulture))
                    MyWriter.WriteLine(LocalHzkLinkHoleMoveParam(RowIndex).DeleteThisHole(ArcIndex).ToString)
                Next
                MyWriter.WriteLine("HzkMoveHoleEnd/")
            Next
            MyWriter.Close()
            MyWriter = Nothing
            File.Copy(LastDataFile & ".tmp", LastDataFile, True)
            File.Delete(LastDataFile & ".tmp")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Only needed when an exception struck before the normal close set the writer to
            ' Nothing.
            If Not MyWriter Is Nothing Then MyWriter.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds grid rows and LocalHzkLinkHoleMoveParam from the file SaveLastHzkData writes, and
    ''' does nothing when that file is missing. Rows are appended to whatever the grid already
    ''' holds. Any parse error silently stops reading and keeps what was loaded so far.
    ''' </summary>
    Private Sub GetLastHzkData()
        Dim MyReader As StreamReader = Nothing
        Dim RowIndex, CellIndex, ArcIndex As Integer
        Dim CreatLine As String
        Dim LocalHzvLastFilePath As String

        Dim SplitLine As String()
        ReDim SplitLine(4)
        Dim DgIndex As Integer = -1

        Try
            ThePartFilePath = System.IO.Path.GetDirectoryName(TheSess.Parts.Display.FullPath)
            LocalHzvLastFilePath = ThePartFilePath & "\LastHzkData_" & Path.GetFileNameWithoutExtension(TheDisplayPartName) & ".txt"
            If My.Computer.FileSystem.FileExists(LocalHzvLastFilePath) = False Then Exit Sub
            MyReader = New StreamReader(LocalHzvLastFilePath, System.Text.Encoding.Default)
            Do While Not MyReader.EndOfStream
                CreatLine = MyReader.ReadLine
                If CreatLine.StartsWith("LocalHzkLinkHoleMoveIndex/") = True Then
                    LocalHzkLinkHoleMoveIndex = CreatLine.Replace("LocalHzkLinkHoleMoveIndex/", "")
                    ' ReDim without Preserve discards any earlier hole-move entries and sizes the
                    ' array to the saved upper bound.
                    ReDim LocalHzkLinkHoleMoveParam(LocalHzkLinkHoleMoveIndex)
                End If
                If CreatLine.StartsWith("RowIndex/") = True Then
                    ' Each RowIndex line appends a new grid row. The saved row number is ignored,
                    ' and the CellIndex lines that follow go to the row just added.
                    RowIndex = DataGridView.Rows.Add
                End If

                If CreatLine.StartsWith("CellIndex/") = True Then
                    ' Field 1 is the column, field 2 the value and field 3 the tooltip; for
                    ' example, "CellIndex/3/12.5/_" puts "12.5" in column 3 with tooltip "_".
                    SplitLine = CreatLine.Split("/"c)
                    CellIndex = SplitLine(1)
                    DataGridView.Rows(RowIndex).Cells(CellIndex).Value = SplitLine(2)
                    DataGridView.Rows(RowIndex).Cells(CellIndex).ToolTipText = SplitLine(3)
                End If

                If CreatLine.StartsWith("HzkHoleMoveIndex/") = True Then
                    ' DgIndex counts hole-move blocks in file order, so the n-th block fills slot
                    ' n regardless of which grid row was added last.
                    DgIndex = DgIndex + 1
                    LocalHzkLinkHoleMoveParam(DgIndex).Index = CreatLine.Replace("HzkHoleMoveIndex/", "")
                    ReDim LocalHzkLinkHoleMoveParam(DgIndex).MoveArcLen(LocalHzkLinkHoleMoveParam(DgIndex).Index)
                    ReDim LocalHzkLinkHoleMoveParam(DgIndex).DeleteThisHole(LocalHzkLinkHoleMoveParam(DgIndex).Index)

                    ' The block reads ahead directly: first the HzkMoveHole line, then Index+1
                    ' pairs of arc length and delete flag. The closing HzkMoveHoleEnd line is left
                    ' to the outer loop, where it matches no prefix. Booleans are found by looking
                    ' for "true" in the lowercased line, so "HzkMoveHole/True" gives True.
                    CreatLine = MyReader.ReadLine
                    LocalHzkLinkHoleMoveParam(DgIndex).MoveHole = CreatLine.ToLower.Contains("true")
                    For ArcIndex = 0 To LocalHzkLinkHoleMoveParam(DgIndex).Index
                        CreatLine = MyReader.ReadLine
                        LocalHzkLinkHoleMoveParam(DgIndex).MoveArcLen(ArcIndex) = Val(CreatLine)
                        CreatLine = MyReader.ReadLine
                        LocalHzkLinkHoleMoveParam(DgIndex).DeleteThisHole(ArcIndex) = CreatLine.ToLower.Contains("true")

                    Next
                End If
            Loop

        Catch ex As Exception
        Finally
            If Not MyReader Is Nothing Then MyReader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Saves window geometry and font settings to TheWindowLocation and stores the insert point X
    ''' and Y as string attributes on the base display part. It then persists the grid and the Excel
    ''' setup before re-enabling and showing the main form that Load hid.
    ''' </summary>
    Private Sub Form_HZK_DesignForACAD_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim SwapAttributeInformation As NXOpen.NXObject.AttributeInformation = Nothing
        TheWindowLocation.HZK_DWG_Top = Me.Top
        TheWindowLocation.HZK_DWG_Left = Me.Left
        TheWindowLocation.HZK_DWG_Width = Me.Width
        TheWindowLocation.HZK_DWG_FontHeight = TextBoxFontHeight.Text
        TheWindowLocation.HZK_DWG_FontWidthScale = TextBoxFontScale.Text
        ' One AttributeInformation value serves both attributes; only Title and StringValue change
        ' between the two SetUserAttribute calls.
        SwapAttributeInformation.Type = NXOpen.NXObject.AttributeType.String
        SwapAttributeInformation.Array = False
        SwapAttributeInformation.Title = "AutoCADDalbezoInsertPtX"
        SwapAttributeInformation.StringValue = TextBoxInsertPtX.Text

        TheSess.Parts.BaseDisplay.SetUserAttribute(SwapAttributeInformation, NXOpen.Update.Option.Later)
        SwapAttributeInformation.Title = "AutoCADDalbezoInsertPtY"
        SwapAttributeInformation.StringValue = TextBoxInsertPtY.Text
        TheSess.Parts.BaseDisplay.SetUserAttribute(SwapAttributeInformation, NXOpen.Update.Option.Later)


        SaveLastHzkData()
        Comput.SaveLastExcelSetup(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\iniFile\ExcelOutID.exltxt")

        TheMainForm.Visible = True
        TheMainForm.Enabled = True
        TheMainForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides and disables the main form, restores window position, size and font settings, and
    ''' reads the insert point from the attributes written on close.
    ''' </summary>
    Private Sub Form_HZK_DesignForACAD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Try
            TheMainForm.Enabled = False
            TheMainForm.Visible = False
            Me.Top = TheWindowLocation.HZK_DWG_Top
            Me.Left = TheWindowLocation.HZK_DWG_Left
            Me.Width = TheWindowLocation.HZK_DWG_Width
            TextBoxFontHeight.Text = TheWindowLocation.HZK_DWG_FontHeight.ToString
            TextBoxFontScale.Text = TheWindowLocation.HZK_DWG_FontWidthScale.ToString
            TextBoxDalbezo_G_Value.Text = Comput.HzkBottomMinSinkDepth.ToString
            If TheSess.Parts.BaseDisplay.HasUserAttribute("AutoCADDalbezoInsertPtX", NXOpen.NXObject.AttributeType.String, -1) = True Then
                TextBoxInsertPtX.Text = TheSess.Parts.BaseDisplay.GetUserAttribute("AutoCADDalbezoInsertPtX", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxInsertPtY.Text = TheSess.Parts.BaseDisplay.GetUserAttribute("AutoCADDalbezoInsertPtY", NXOpen.NXObject.AttributeType.String, -1).StringValue
            End If
            LoclHzkTopArcSelected = False
            Try
                ' Val returns 0 for non-numeric text, so "abc" or "-1" both reset the height to
                ' 2.5; the scale below falls back to 1.0 in the same way.
                If Val(TextBoxFontHeight.Text) <= 0.0 Then TextBoxFontHeight.Text = "2.5"
            Catch ex As Exception
                TextBoxFontHeight.Text = "2.5"
            End Try

            Try
                If Val(TextBoxFontScale.Text) <= 0.0 Then TextBoxFontScale.Text = "1.0"
            Catch ex As Exception
                TextBoxFontScale.Text = "1.0"
            End Try

            ' Reset to -1 so that no hole-move entries exist unless GetLastHzkData later finds a
            ' header line in the saved file.
            LocalHzkLinkHoleMoveIndex = -1
            ' Called directly so the minimum width and splitter position apply to the restored
            ' size.
            Form_HZK_DesignForACAD_Resize(sender, e)

            LocalTireFaceIndex = -1
            ' Copies UG_Curve's tire side face entries into a local array; the top-arc button is
            ' enabled only when at least one face exists.
            If UG_Curve.TheTireSideFaceIndex >= 0 Then
                LocalTireFaceIndex = UG_Curve.TheTireSideFaceIndex
                ReDim LocalTireSideFace(UG_Curve.TheTireSideFaceIndex)
                For i = 0 To LocalTireFaceIndex
                    LocalTireSideFace(i) = UG_Curve.TheTireSideFace(i)
                Next
            End If
            If LocalTireFaceIndex < 0 Then
                BtnSelectTopArc.Enabled = False
            Else
                BtnSelectTopArc.Enabled = True
            End If
            ' Button images are set from the current face selections before the saved grid and
            ' Excel setup are loaded.
            SetContorlFaceColor()
            GetLastHzkData()
            Comput.ReadLastExcelSetup(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\iniFile\ExcelOutID.exltxt")

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Image 0 or 2 shows whether tire side faces are held, and image 1 or 3 whether
    ''' ModuleDALBEZO_Mill holds a bottom face object.
    ''' </summary>
    Private Sub SetContorlFaceColor()
        If LocalTireSideFace Is Nothing Then
            BtnSelectFace.ImageIndex = 0
        Else
            BtnSelectFace.ImageIndex = 2
        End If

        If ModuleDALBEZO_Mill.CM_BotFaceObj Is Nothing Then
            BtnSelectBottomFace.ImageIndex = 1
        Else
            BtnSelectBottomFace.ImageIndex = 3
        End If
    End Sub

    ''' <summary>
    ''' Tire side faces are picked in the main window; this button only shows that reminder.
    ''' </summary>
    Private Sub BtnSelectFace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectFace.Click
        MsgBox("请从主窗口选择轮胎侧曲面。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Keeps the form at least as wide as the cancel button's right edge plus the splitter and 120
    ''' pixels. It also places the splitter so the right panel keeps the cancel button's right edge
    ''' plus the splitter and 4 pixels. For example, Cancel.Left 10, Width 80 and a 4-pixel splitter
    ''' give a minimum width of 214, and a 600-pixel container gets SplitterDistance 502. An
    ''' out-of-range distance is ignored.
    ''' </summary>
    Private Sub Form_HZK_DesignForACAD_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim FormWidth As Integer = BtnCancel.Width + BtnCancel.Left + SplitContainer1.SplitterWidth + 120
        If Me.Width < FormWidth Then Me.Width = FormWidth
        Try
            SplitContainer1.SplitterDistance = SplitContainer1.Width - (BtnCancel.Width + BtnCancel.Left + SplitContainer1.SplitterWidth + 4)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills three points on the radial line at the arc's center angle, at radii R−W/2, R and R+W/2
    ''' from Hzk_cPt_Wcs and all at its Z. R (absolute), W and the angle in radians come from string
    ''' user attributes on ThisHzkTopArc. For example, center (0,0,0), R 100, W 10 and angle 0 give
    ''' (95,0,0), (100,0,0) and (105,0,0). The output arrays need at least three elements, since
    ''' they are filled, not resized.
    ''' </summary>
    Private Sub ComputHzkThreePoints(ByVal ThisHzkTopArc As NXOpen.Curve, ByVal Hzk_cPt_Wcs() As Double, ByRef inptThis() As Double, ByRef midptThis() As Double, ByRef outptThis() As Double)
        Dim myLocalPoints(0 To 2) As Double

        '计算汉字中心角对应的三个点
        Dim CenAngle As Double
        Dim CenRadius As Double
        Dim WidthHalf As Double

        myLocalPoints(0) = Hzk_cPt_Wcs(0)
        myLocalPoints(1) = Hzk_cPt_Wcs(1)
        myLocalPoints(2) = Hzk_cPt_Wcs(2)

        CenRadius = Math.Abs(Val(ThisHzkTopArc.GetUserAttribute(AttribHzkCenterRadius, NXOpen.NXObject.AttributeType.String, -1).StringValue))
        WidthHalf = 0.5 * Val(ThisHzkTopArc.GetUserAttribute(AttribHzkWidthValue, NXOpen.NXObject.AttributeType.String, -1).StringValue)

        CenAngle = Val(ThisHzkTopArc.GetUserAttribute(AttribHzkCenterAngle, NXOpen.NXObject.AttributeType.String, -1).StringValue)

        inptThis(0) = (CenRadius - WidthHalf) * Math.Cos(CenAngle) + myLocalPoints(0)
        inptThis(1) = (CenRadius - WidthHalf) * Math.Sin(CenAngle) + myLocalPoints(1)
        inptThis(2) = myLocalPoints(2)

        midptThis(0) = (CenRadius) * Math.Cos(CenAngle) + myLocalPoints(0)
        midptThis(1) = (CenRadius) * Math.Sin(CenAngle) + myLocalPoints(1)
        midptThis(2) = myLocalPoints(2)

        outptThis(0) = (CenRadius + WidthHalf) * Math.Cos(CenAngle) + myLocalPoints(0)
        outptThis(1) = (CenRadius + WidthHalf) * Math.Sin(CenAngle) + myLocalPoints(1)
        outptThis(2) = myLocalPoints(2)

    End Sub

    ''' <summary>
    ''' Returns True and sets ThisIndex to the first row whose column 0 text contains ThisHzkName as
    ''' a substring; otherwise ThisIndex keeps its incoming value. An empty grid, or a Nothing value
    ''' in the first cell, raises inside the Try and yields False.
    ''' </summary>
    Private Function FindNameInArray(ByVal ThisHzkName As String, ByRef ThisIndex As Integer) As Boolean
        Dim MyReturn As Boolean

        Dim i As Integer

        Try
            MyReturn = False
            Dim DalbezoTopArcFaceIndex As Integer = DataGridView.RowCount - 1
            If DataGridView.Rows(0).Cells(0).Value.ToString Is Nothing Then
                MyReturn = False
                Exit Function
            End If
            For i = 0 To DalbezoTopArcFaceIndex
                If CStr(DataGridView.Rows(i).Cells(0).Value).Contains(ThisHzkName) = True Then
                    MyReturn = True
                    ThisIndex = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            MyReturn = False
        End Try
        Return MyReturn
    End Function

    ''' <summary>
    ''' Area of a curved strip with center radius R, width W and center arc length L. The two sector
    ''' areas over angle L/R differ by exactly L·W, and a corner term of 0.4292… times the sum of
    ''' both squared corner radii is then subtracted. For example, R 100, W 10 and L 50 give 2756.25
    ''' − 2256.25 = 500 before the corner term, and corner radii of 1 and 2 take off about 2.15.
    ''' </summary>
    Private Function GetHzkArea_F(ByVal CenRadius As Double, ByVal Width As Double, ByVal CenArcLen As Double, ByVal ConerRadiusOutSide As Double, ByVal ConerRadiusInSide As Double) As Double
        Dim MyReturn As Double
        Dim CenAngle As Double
        Dim MaxFaceIsAngle As Double
        Dim MinFaceIsAngle As Double
        Dim MinFaceIsText As Double
        CenAngle = CenArcLen / CenRadius
        'External sector area
        MaxFaceIsAngle = 0.5 * CenAngle * (CenRadius + 0.5 * Width) * (CenRadius + 0.5 * Width)
        MinFaceIsAngle = 0.5 * CenAngle * (CenRadius - 0.5 * Width) * (CenRadius - 0.5 * Width)
        MinFaceIsText = 0.42920367320510344 * (ConerRadiusInSide * ConerRadiusInSide + ConerRadiusOutSide * ConerRadiusOutSide)
        MyReturn = MaxFaceIsAngle - MinFaceIsAngle - MinFaceIsText

        GetHzkArea_F = MyReturn
    End Function

    ''' <summary>
    ''' Same strip, but with the arc angle shortened by 2β, where β is the central angle whose chord
    ''' on radius R equals W/2. The result adds π(W/2)², the area of a circle of diameter W. For
    ''' example, R 100, W 10 and L 50 give β ≈ 0.05, α ≈ 0.4, a strip of 400 and a total of about
    ''' 478.5. Acos returns NaN once W exceeds 4R.
    ''' </summary>
    Private Function GetHzkArea_Y(ByVal cenRadius As Double, ByVal Width As Double, ByVal CenArcLen As Double) As Double
        Dim MyReturn As Double
        Dim heightLocal As Double
        Dim radiusLocal As Double
        Dim alphaLocal As Double
        Dim beta As Double
        Dim MaxFaceIsAngle As Double
        Dim MinFaceIsAngle As Double

        heightLocal = 0.25 * Width * Width
        radiusLocal = cenRadius * cenRadius
        beta = Math.Acos((2.0 * radiusLocal - heightLocal) / (2.0 * radiusLocal))
        alphaLocal = CenArcLen / cenRadius - 2.0 * beta

        MaxFaceIsAngle = 0.5 * alphaLocal * (cenRadius + 0.5 * Width) * (cenRadius + 0.5 * Width)
        MinFaceIsAngle = 0.5 * alphaLocal * (cenRadius - 0.5 * Width) * (cenRadius - 0.5 * Width)

        MyReturn = Math.PI * heightLocal + MaxFaceIsAngle - MinFaceIsAngle

        GetHzkArea_Y = MyReturn
    End Function
End Class
