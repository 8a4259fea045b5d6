' Builds NX solid bodies along open curves that lie over a tire side face. The side face is
' offset, the curve is projected onto the offset surface to get one or more mid curves, and a
' trapezoid or arc-topped cross-section is built for each mid curve and swept along it.
' Class-level buffers link the steps: TheDeleteObj/TheDeleteIndex hold the previous result, which
' is removed before a rebuild, and TheSolidDeleteObject/TheSolidDeleteIndex collect temporary
' offset bodies, which are deleted once the sweeps finish. Load copies the stored parameters into
' the controls and hides the main form, and FormClosed writes the controls back and shows the main
' form again. Each build saves the WCS and restores it afterwards, then strips feature parameters
' from the new bodies.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Partial Public Class FormManuFill3DCreate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever the form regains focus. It closes this form and the flag form when no part is
    ''' displayed, when no parts are open, or when the displayed part is not the one whose tag was
    ''' recorded at start. Any exception is ignored.
    ''' </summary>
    Private Sub FormManuFill3DCreate_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                Close()
            Else
                If ufSess.Part.AskNumParts <= 0 Then
                    TheFlagForm.Dispose()
                    Close()
                Else
                    If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                        ' The error text names the file the tool was started from and tells the
                        ' user to restart it from the current file.
                        TheNXOpen_UI.NXMessageBox.Show("报警信息", NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                        TheFlagForm.Close()
                        Close()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the solid for the single curve held in LocalForSolidFillCurveTag. It does nothing
    ''' while LocalForSolidFillCurveIndex is negative.
    ''' </summary>
    Private Sub UpdateOnlyOpenCurveSolid()
        If LocalForSolidFillCurveIndex >= 0 Then
            ' Val returns 0 for blank or non-numeric text and reads only leading digits, so
            ' "12abc" gives 12.
            TheManuSolidFillHeight = Val(TextBoxFillSolidHeight.Text)
            TheManuSolidFillTopWidth = Val(TextBoxSolidFillWidth.Text)
            TheManuSolidFillDoubleAngle = Val(TextBoxSolidFillTaper.Text)
            TheManuSolidFillTopDia = Val(TextBoxSolidFillDia.Text)

            ' Select Case True takes the first checked radio button. If neither is checked, the
            ' section shape keeps its previous value.
            Select Case True
                Case Rdb_Trapezoid_Shape.Checked
                    TheManuSolidFillSectionShape = 0
                Case Rdb_U_Shape.Checked
                    TheManuSolidFillSectionShape = 1
            End Select

            ' These literals are always replaced, either by the custom tolerances or by the part's
            ' modeling tolerances.
            Dim ThisLineTolearnce As Double = 0.0254
            Dim ThisAngleTolearnce As Double = 0.5
            If UseCustomTolearnce Then
                ThisLineTolearnce = TheLineTolearnce
                ThisAngleTolearnce = TheAngleTolearnce
            Else
                ufSess.Modl.AskDistanceTolerance(ThisLineTolearnce)
                ufSess.Modl.AskAngleTolerance(ThisAngleTolearnce)
            End If

            Dim orgCsys As Tag = Nothing
            ' The current WCS is saved here and restored in Finally, and its display stays off
            ' while geometry is built.
            ufSess.Csys.AskWcs(orgCsys)
            ufSess.Csys.SetWcsDisplay(0)

            Dim TheMidCurveTag() As Tag = Nothing
            Dim SectionCurveTag(3) As Tag
            Dim SectionIndex As Integer = -1
            Dim TheSolidTextBodyIndex As Integer = -1
            Dim NewFillTag As Tag = Nothing
            Dim TheSolidTextBody() As Tag = Nothing
            Dim LineIndex As Integer = -1
            Dim ExtendValue As Double = Val(TextBoxExtendValue.Text)

            Try
                ' Removes the bodies from the previous run before building new ones. ReDim
                ' Preserve trims the 65536-slot buffer to the filled entries, and the update rolls
                ' back to the undo mark set in Load. Errors are ignored so the rebuild still
                ' proceeds.
                If TheDeleteIndex >= 0 Then
                    ReDim Preserve TheDeleteObj(TheDeleteIndex)
                    TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                    TheSess.UpdateManager.DoUpdate(LocalUndoMarkId_SolidText)
                End If
            Catch ex As Exception

            End Try
            ' Both buffers start at 65536 slots, and an index of -1 means empty.
            ReDim TheDeleteObj(65535)
            TheDeleteIndex = -1
            ReDim TheSolidDeleteObject(65535)
            TheSolidDeleteIndex = -1
            Dim TheOutSurface() As Face = Nothing

            ' The projection direction is WCS +Z, and MapVectWCS_to_ACS rewrites the array in
            ' place before use.
            Dim ProjVec(2) As Double
            ProjVec(0) = 0.0
            ProjVec(1) = 0.0
            ProjVec(2) = 1.0
            Call MapVectWCS_to_ACS(ProjVec)
            Try
                ' Offsets the tire side face by the fill height. The sink checkbox flips the
                ' offset side, and the resulting faces become the projection target.
                CreateSingleCurveSurFaceOffset(UG_Curve.TheTireSideFace, TheManuSolidFillHeight, ThisLineTolearnce, CheckBoxSolidSinkText.Checked, TheOutSurface)

                ' Projection of the curve onto the offset faces yields zero or more mid curves,
                ' and each gets its own section and sweep.
                CreateSolidFillProjectCurve(LocalForSolidFillCurveTag, ThisLineTolearnce, ThisAngleTolearnce, TheOutSurface, ProjVec, TheMidCurveTag, True, ExtendValue)

                If TheMidCurveTag IsNot Nothing Then
                    ' TheSolidTextBody is sized to the number of mid curves, but
                    ' TheSolidTextBodyIndex counts only sweeps that returned a body.
                    SectionIndex = TheMidCurveTag.Length - 1
                    If SectionIndex >= 0 Then
                        ReDim TheSolidTextBody(SectionIndex)
                        For istr = 0 To SectionIndex
                            If TheManuSolidFillSectionShape = 0 Then
                                ' The section depth adds TheSolidFillBoolean3DStock to the fill
                                ' height, so a height of 2 with a stock of 0.1 gives 2.1.
                                ' SectionCurveTag is shared and overwritten on every pass.
                                CreateFillCurveSectionStringByTireFace(TheMidCurveTag(istr), ProjVec, TheManuSolidFillTopWidth, TheManuSolidFillDoubleAngle, TheManuSolidFillHeight + TheSolidFillBoolean3DStock, 0.0, SectionCurveTag, LineIndex, False)
                            Else
                                CreateFillCurveTopArcSectionString(TheMidCurveTag(istr), ProjVec, TheManuSolidFillDoubleAngle, TheManuSolidFillHeight + TheSolidFillBoolean3DStock, SectionCurveTag, LineIndex, False, TheManuSolidFillTopDia)
                            End If
                            ' CountSolidBody is False here, so TheSolidSinkTextBody is left
                            ' untouched.
                            Create3DObjectOnlyForSingleCurve(SectionCurveTag, TheMidCurveTag(istr), ThisLineTolearnce, False, NewFillTag)
                            ' The sweep routine sets its output to Nothing before reading bodies,
                            ' so a failed body read skips this entry.
                            If NewFillTag <> Nothing Then
                                TheSolidTextBodyIndex = TheSolidTextBodyIndex + 1
                                TheSolidTextBody(TheSolidTextBodyIndex) = NewFillTag
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                ' Any exception stops the remaining mid curves and shows the full exception text.
                ' Finally still runs.
                MsgBox(ex.ToString)
            Finally
                ufSess.Csys.SetWcs(orgCsys)
                ufSess.Csys.SetWcsDisplay(1)
                Try
                    If TheSolidTextBodyIndex >= 0 Then
                        ' Trims the array to the bodies actually created and removes their feature
                        ' parameters before the temporary offset bodies are deleted below.
                        ReDim Preserve TheSolidTextBody(TheSolidTextBodyIndex)
                        ufSess.Modl.DeleteBodyParms(TheSolidTextBody)
                    End If
                Catch ex As Exception
                End Try
                Try
                    If TheSolidDeleteIndex >= 0 Then ReDim Preserve TheSolidDeleteObject(TheSolidDeleteIndex)
                    ' The deletion runs under its own invisible undo mark labelled "delete", and
                    ' its errors are ignored.
                    Dim solidDeleteMarkId3 As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                    TheSess.UpdateManager.AddObjectsToDeleteList(TheSolidDeleteObject)
                    TheSess.UpdateManager.DoUpdate(solidDeleteMarkId3)
                Catch ex As Exception

                End Try
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Creates an offset-surface feature from ThisIniFace at ThisOffsetValue and returns the
    ''' feature's faces in OutFace. Its bodies are queued in TheSolidDeleteObject, so the caller
    ''' must have reset that buffer and must delete them later. ReserveDirection sets ItemFlipFlag
    ''' and so chooses the offset side.
    ''' </summary>
    Public Sub CreateSingleCurveSurFaceOffset(ThisIniFace As Face(), ThisOffsetValue As Double, ThisDistTol As Double, ByVal ReserveDirection As Boolean, ByRef OutFace As Face())
        Dim offsetSurfaceBuilder1 As Features.OffsetSurfaceBuilder
        offsetSurfaceBuilder1 = TheWorkPart.Features.CreateOffsetSurfaceBuilder(UG_Curve.nullNXOpen_Features_Feature)
        offsetSurfaceBuilder1.OutputOption = Features.OffsetSurfaceBuilder.OutputOptionType.CopyDefining
        offsetSurfaceBuilder1.MaximumExcludedObjects = 10
        offsetSurfaceBuilder1.RemoveProblemVerticesOption = True
        offsetSurfaceBuilder1.ApproxOption = True
        offsetSurfaceBuilder1.SetOrientationMethod(Features.OffsetSurfaceBuilder.OrientationMethodType.Extrinsic)
        offsetSurfaceBuilder1.Radius.RightHandSide = "5.0"

        Dim scCollector1 As ScCollector = Nothing
        ' The face set starts with the offset text and an empty collector; the real face collector
        ' is attached further down.
        Dim faceSetOffset1 As GeometricUtilities.FaceSetOffset = TheWorkPart.FaceSetOffsets.CreateFaceSet(ThisOffsetValue.ToString, scCollector1, False, 0)

        offsetSurfaceBuilder1.FaceSets.Append(faceSetOffset1)

        Dim scCollector2 As ScCollector
        scCollector2 = TheWorkPart.ScCollectors.CreateCollector()

        Dim faceDumbRule1 As FaceDumbRule
        ' A dumb face rule selects exactly the faces passed in, with no face chaining.
        faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisIniFace)

        Dim rules1(0) As SelectionIntentRule
        rules1(0) = faceDumbRule1

        scCollector2.ReplaceRules(rules1, False)

        faceSetOffset1.FaceCollector = scCollector2

        faceSetOffset1.Offset.RightHandSide = ThisOffsetValue.ToString()

        faceSetOffset1.ItemFlipFlag = ReserveDirection

        offsetSurfaceBuilder1.Tolerance = ThisDistTol

        offsetSurfaceBuilder1.StepOption = True

        offsetSurfaceBuilder1.PartialOption = True
        Try
        ' Commit and body handling sit inside Try/Finally so the builder is destroyed even when
        ' Commit throws. The exception still reaches the caller.
        offsetSurfaceBuilder1.Commit()
        Dim BgFeatureBody1 As Features.OffsetSurface = offsetSurfaceBuilder1.GetFeature()

        OutFace = BgFeatureBody1.GetFaces()
        Dim ForDeleteBody() As Body = Nothing
        ForDeleteBody = BgFeatureBody1.GetBodies()

        ' Each feature body is recorded by tag, appended to TheSolidDeleteObject and blanked. The
        ' buffer grows one slot at a time only after its 65536 preallocated slots are used.
        Dim ForDeleteTag(ForDeleteBody.Length - 1) As Tag
        For ijk = 0 To ForDeleteBody.Length - 1
            ForDeleteTag(ijk) = ForDeleteBody(ijk).Tag
            TheSolidDeleteIndex = TheSolidDeleteIndex + 1
            If TheSolidDeleteIndex > 65535 Then
                ReDim Preserve TheSolidDeleteObject(TheSolidDeleteIndex)
            End If
            TheSolidDeleteObject(TheSolidDeleteIndex) = ForDeleteBody(ijk)
            ufSess.Obj.SetBlankStatus(ForDeleteTag(ijk), UFConstants.UF_OBJ_BLANKED)
        Next
        ' Feature parameters are stripped from the offset bodies. OutFace still refers to faces on
        ' those bodies, which the caller uses for projection.
        ufSess.Modl.DeleteObjectParms(ForDeleteTag)

        Finally
            offsetSurfaceBuilder1.Destroy()
        End Try
    End Sub
    ''' <summary>
    ''' Sweeps a section of exactly four curves, ThisSectionCurveTag(0) to (3), along one guide
    ''' curve to create a new body. The first resulting body is returned in OutSolidBodyTag. All
    ''' tolerances use ThisDistTol, and chaining tolerance is 0.95 of it, so 0.0254 gives 0.02413.
    ''' </summary>
    Private Sub Create3DObjectOnlyForSingleCurve(ThisSectionCurveTag() As Tag, ThisGuideCurveTag As Tag, ThisDistTol As Double, ByVal CountSolidBody As Boolean, ByRef OutSolidBodyTag As Tag)
        Dim nullNXOpen_Features_SweepAlongGuide As NXOpen.Features.SweepAlongGuide = Nothing

        Dim sweepAlongGuideBuilder1 As NXOpen.Features.SweepAlongGuideBuilder = Nothing
        sweepAlongGuideBuilder1 = TheWorkPart.Features.CreateSweepAlongGuideBuilder(nullNXOpen_Features_SweepAlongGuide)

        sweepAlongGuideBuilder1.FirstOffset.RightHandSide = "0"
        sweepAlongGuideBuilder1.SecondOffset.RightHandSide = "0"
        sweepAlongGuideBuilder1.BooleanOperation.Type = GeometricUtilities.BooleanOperation.BooleanType.Create

        Dim views1(0) As Body
        views1(0) = Nothing
        ' BooleanType Create makes a standalone body, so the single Nothing target is only a
        ' placeholder list.
        sweepAlongGuideBuilder1.BooleanOperation.SetTargetBodies(views1)

        sweepAlongGuideBuilder1.BooleanOperation.Type = GeometricUtilities.BooleanOperation.BooleanType.Create
        sweepAlongGuideBuilder1.Guide.DistanceTolerance = ThisDistTol
        sweepAlongGuideBuilder1.Guide.ChainingTolerance = 0.95 * ThisDistTol

        sweepAlongGuideBuilder1.Section.SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)
        Dim SectionCurves(3) As IBaseCurve
        ' Every one of the four tags must resolve to a curve through NXObjectManager.Get for the
        ' section rule to be built.
        For ijk = 0 To 3
            SectionCurves(ijk) = NXObjectManager.Get(ThisSectionCurveTag(ijk))
        Next
        sweepAlongGuideBuilder1.Section.AllowSelfIntersection(True)
        Dim baseCurveDumbRule1 As CurveDumbRule = Nothing
        baseCurveDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(SectionCurves)
        Dim rules2(0) As SelectionIntentRule
        rules2(0) = baseCurveDumbRule1
        Dim helpPoint1 As Point = Nothing
        Dim OutPt(2) As Double
        ' The section's start-point hint is the point AskCurvePt returns at parameter 0 on the
        ' first section curve. The guide uses the same approach below.
        AskCurvePt(ThisSectionCurveTag(0), 0, OutPt)
        Dim point1 As Point3d = New Point3d(OutPt(0), OutPt(1), OutPt(2))
        sweepAlongGuideBuilder1.Section.AddToSection(rules2, helpPoint1, Nothing,
                                                     Nothing, point1, Section.Mode.Create, False)


        sweepAlongGuideBuilder1.Guide.SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)

        Dim GuideCurves(0) As IBaseCurve
        GuideCurves(0) = NXObjectManager.Get(ThisGuideCurveTag)

        Dim baseGuideCurveDumbRule1 As CurveDumbRule = Nothing
        baseGuideCurveDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(GuideCurves)
        sweepAlongGuideBuilder1.Guide.AllowSelfIntersection(True)

        Dim rules3(0) As SelectionIntentRule
        rules3(0) = baseGuideCurveDumbRule1
        AskCurvePt(ThisGuideCurveTag, 0, OutPt)
        Dim point3 As Point3d = New Point3d(OutPt(0), OutPt(1), OutPt(2))
        sweepAlongGuideBuilder1.Guide.AddToSection(rules3, helpPoint1, Nothing,
                                                   Nothing, point3, Section.Mode.Create, False)
        ' Distance and chaining tolerances are applied to the builder, the section and the guide
        ' alike before Commit. Errors from Commit propagate to the caller.
        sweepAlongGuideBuilder1.DistanceTolerance = ThisDistTol
        sweepAlongGuideBuilder1.ChainingTolerance = 0.95 * ThisDistTol
        sweepAlongGuideBuilder1.Section.DistanceTolerance = ThisDistTol
        sweepAlongGuideBuilder1.Section.ChainingTolerance = 0.95 * ThisDistTol
        sweepAlongGuideBuilder1.Guide.DistanceTolerance = ThisDistTol
        sweepAlongGuideBuilder1.Guide.ChainingTolerance = 0.95 * ThisDistTol
        sweepAlongGuideBuilder1.Commit()


        OutSolidBodyTag = Nothing
        Try
            Dim bodies1 As Body() = CType(sweepAlongGuideBuilder1.GetFeature(), Features.SweepAlongGuide).GetBodies()

            Dim FeatureBodyTag(bodies1.Length - 1) As Tag
            For ijk = 0 To bodies1.Length - 1
                FeatureBodyTag(ijk) = bodies1(ijk).Tag
                CollectDeleteObj(FeatureBodyTag(ijk))
                ' When CountSolidBody is True, each body is also appended to TheSolidSinkTextBody,
                ' which grows one slot at a time once past index 65535.
                If CountSolidBody = True Then
                    TheSolidSinkTextIndex = TheSolidSinkTextIndex + 1
                    If TheSolidSinkTextIndex > 65535 Then
                        ReDim Preserve TheSolidSinkTextBody(TheSolidSinkTextIndex)
                    End If
                    TheSolidSinkTextBody(TheSolidSinkTextIndex) = bodies1(ijk)
                End If
            Next
            ' Only the first body is returned and coloured, though every body was passed to
            ' CollectDeleteObj. If reading the bodies throws, OutSolidBodyTag is left as Nothing.
            OutSolidBodyTag = FeatureBodyTag(0)
            ' TheFillColor is the palette index resolved from FillColorRgb in Load.
            ufSess.Obj.SetColor(OutSolidBodyTag, TheFillColor)

        Catch ex As Exception

        End Try

        sweepAlongGuideBuilder1.Destroy()
    End Sub
    ''' <summary>
    ''' Closing the form runs FormClosed, which restores the main form and saves the parameters.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disables and hides the main form while this one is open, and fills the controls from the
    ''' stored parameters. It also sets the undo mark that UpdateOnlyOpenCurveSolid rolls back to,
    ''' and copies the initial tire side faces.
    ''' </summary>
    Private Sub FormManuFill3DCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        Me.BringToFront()
        TextBoxFillSolidHeight.Text = TheManuSolidFillHeight.ToString()
        TextBoxSolidFillWidth.Text = TheManuSolidFillTopWidth.ToString()
        TextBoxSolidFillTaper.Text = TheManuSolidFillDoubleAngle.ToString()

        TextBoxCloseSolidHeigth.Text = TheManuCloseSolidHeight.ToString()
        TextBoxCloseSolidTaper.Text = TheManuCloseSolidDoubleAngle.ToString()
        TextBoxToolRadius.Text = TheManuCloseSolidToolRadius.ToString()
        CheckBoxUseToolRad.Checked = TheManuCloseSolidRadius_ID
        CheckBoxTextRadius.Checked = TheManuCloseSolidTextRadius_ID
        TextBoxTextRadius.Text = TheManuCloseSolidTextRadiusValue.ToString

        CheckBoxDrawTextToolAxis.Checked = DrawToolAxisLine

        LocalUndoMarkId_SolidText = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Invisible, "DeleteLastSolidText")
        ' Each stored RGB value is mapped to the nearest palette colour index, and later colouring
        ' calls use these indices.
        ufSess.Disp.AskClosestColor(0, TextColorRgb, 1, TheTextColor)
        ufSess.Disp.AskClosestColor(0, CenLineColorRgb, 1, TheCenterLineColor)
        ufSess.Disp.AskClosestColor(0, FillColorRgb, 1, TheFillColor)
        ufSess.Disp.AskClosestColor(0, BoundaryColorRgb, 1, TheBoundaryColor)
        ufSess.Disp.AskClosestColor(0, Text3DColorRgb, 1, The3DFaceTextColor)
        ufSess.Disp.AskClosestColor(0, SinkHoleColorRgb, 1, TheSinkHoleColor)
        ufSess.Disp.AskClosestColor(0, HoleColorRgb, 1, TheHoleColor)
        ufSess.Disp.AskClosestColor(0, MHoleColorRgb, 1, TheMHoleColor)
        ufSess.Disp.AskClosestColor(0, VentLineColorRgb, 1, TheVentLineColor)
        ufSess.Disp.AskClosestColor(0, VentHoleColorRgb, 1, TheVentHoleColor)
        ' An index of -1 with image 9 means no tire face is selected. With an initial index of 2,
        ' for example, three face tags are copied and image 10 is shown.
        LocalNowTireFaceIndex = -1
        LabelSelectTireFace.ImageIndex = 9
        If UG_Curve.TheIniTireSideFaceIndex >= 0 Then
            LocalNowTireFaceIndex = UG_Curve.TheIniTireSideFaceIndex
            LabelSelectTireFace.ImageIndex = 10
            ReDim LocalNowTireFaceTag(LocalNowTireFaceIndex)
            For tfsi = 0 To LocalNowTireFaceIndex
                LocalNowTireFaceTag(tfsi) = UG_Curve.TheIniTireSideFaceTag(tfsi)
            Next
        End If
    End Sub

    Private Sub FormManuFill3DCreate_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TheMainForm.Enabled = True
        TheMainForm.Visible = True
        TheMainForm.BringToFront()
        ' Values are read back with Val, so non-numeric text is stored as 0.
        TheManuSolidFillHeight = Val(TextBoxFillSolidHeight.Text)
        TheManuSolidFillTopWidth = Val(TextBoxSolidFillWidth.Text)
        TheManuSolidFillDoubleAngle = Val(TextBoxSolidFillTaper.Text)

        TheManuCloseSolidHeight = Val(TextBoxCloseSolidHeigth.Text)
        TheManuCloseSolidDoubleAngle = Val(TextBoxCloseSolidTaper.Text)
        TheManuCloseSolidToolRadius = Val(TextBoxToolRadius.Text)
        TheManuCloseSolidRadius_ID = CheckBoxUseToolRad.Checked
        TheManuCloseSolidTextRadius_ID = CheckBoxTextRadius.Checked
        TheManuCloseSolidTextRadiusValue = Val(TextBoxTextRadius.Text)
        ' The cleanup turns off highlighting and deletes backplot groups before control returns to
        ' the main form.
        Dim TheCleanup As PartCleanup = TheSess.NewPartCleanup
        TheCleanup.TurnOffHighlighting = True
        TheCleanup.GroupsToDelete = PartCleanup.DeleteGroups.Backplot

        TheCleanup.DoCleanup()
        TheCleanup.Dispose()
    End Sub
    ''' <summary>
    ''' Builds swept solids along the given open curves. It uses CreateSurFaceOffset and
    ''' CreateFill3DObject, and registers every resulting body through CollectDeleteObj. Only
    ''' TheSolidDeleteObject is reset; TheDeleteObj is left as it is.
    ''' </summary>
    Private Sub CreateOpenCurveSolidText(ThisInputOpenCurveTag() As Tag, ThisIndex As Integer, ProjVect() As Double, ThisLineTolearnce As Double, ThisAngleTolearnce As Double)
        Dim orgCsys As Tag = Nothing
        ufSess.Csys.AskWcs(orgCsys)
        ufSess.Csys.SetWcsDisplay(0)

        Dim TheMidCurveTag() As Tag = Nothing
        Dim SectionCurveTag(3) As Tag
        Dim SectionIndex As Integer = -1

        Dim NewFillTag As Tag = Nothing
        Dim TheSolidTextBody() As Tag = Nothing
        Dim TheSolidTextBodyIndex As Integer = -1
        ' The two offsets depend on the sink and groove options. Sink on: projection is -Z, groove
        ' gives -height and 0, and no groove keeps height and the close-solid height. Sink off:
        ' groove gives -height and the close-solid height, and no groove gives height and 0. For
        ' example, height 2, close height 1, sink off and no groove gives 2 and 0.
        Dim theOffsetDistance As Double = TheManuSolidFillHeight
        Dim theOffsetDistance2 As Double = TheManuCloseSolidHeight
        Dim LineIndex As Integer = -1
        Dim ExtendValue As Double = Val(TextBoxExtendValue.Text)
        ReDim TheSolidDeleteObject(65535)
        TheSolidDeleteIndex = -1
        Dim TheOutSurface() As Face = Nothing

        Dim ProjVec(2) As Double
        ProjVec(0) = 0.0
        ProjVec(1) = 0.0
        ProjVec(2) = 1.0

        If (CheckBoxSolidSinkText.Checked = True) Then
            ProjVec(0) = 0.0
            ProjVec(1) = 0.0
            ProjVec(2) = -1.0
            If (Rdb_SingleLineToGrove.Checked = True) Then
                theOffsetDistance = -TheManuSolidFillHeight
                theOffsetDistance2 = 0.0
            End If
        Else
            If (Rdb_SingleLineToGrove.Checked = True) Then
                theOffsetDistance = -TheManuSolidFillHeight
                theOffsetDistance2 = TheManuCloseSolidHeight
            Else
                theOffsetDistance2 = 0.0
            End If
        End If
        Call MapVectWCS_to_ACS(ProjVec)
        Try


            CreateSurFaceOffset(UG_Curve.TheTireSideFace, theOffsetDistance, ThisLineTolearnce, TheOutSurface)

            CreateSolidFillProjectCurve(ThisInputOpenCurveTag, ThisLineTolearnce, ThisAngleTolearnce, TheOutSurface, ProjVec, TheMidCurveTag, True, ExtendValue)

            If TheMidCurveTag IsNot Nothing Then
                SectionIndex = TheMidCurveTag.Length - 1
                If SectionIndex >= 0 Then
                    ReDim TheSolidTextBody(SectionIndex)
                    For istr = 0 To SectionIndex
                        If TheManuSolidFillSectionShape = 0 Then
                            ' theOffsetDistance2 is passed where UpdateOnlyOpenCurveSolid passes
                            ' 0.0; the arc-topped section call does not take it.
                            CreateFillCurveSectionStringByTireFace(TheMidCurveTag(istr), ProjVec, TheManuSolidFillTopWidth, TheManuSolidFillDoubleAngle, TheManuSolidFillHeight + TheSolidFillBoolean3DStock, theOffsetDistance2, SectionCurveTag, LineIndex, False)
                        Else
                            CreateFillCurveTopArcSectionString(TheMidCurveTag(istr), ProjVec, TheManuSolidFillDoubleAngle, TheManuSolidFillHeight + TheSolidFillBoolean3DStock, SectionCurveTag, LineIndex, False, TheManuSolidFillTopDia)
                        End If
                        CreateFill3DObject(SectionCurveTag, TheMidCurveTag(istr), ThisLineTolearnce, False, NewFillTag)
                        If NewFillTag <> Nothing Then
                            TheSolidTextBodyIndex = TheSolidTextBodyIndex + 1
                            TheSolidTextBody(TheSolidTextBodyIndex) = NewFillTag
                            ' The body is also registered through CollectDeleteObj, as the sweep
                            ' routine does for the bodies it creates.
                            CollectDeleteObj(NewFillTag)
                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ufSess.Csys.SetWcs(orgCsys)
            ufSess.Csys.SetWcsDisplay(1)
            Try
                If TheSolidTextBodyIndex >= 0 Then
                    ReDim Preserve TheSolidTextBody(TheSolidTextBodyIndex)
                    ufSess.Modl.DeleteBodyParms(TheSolidTextBody)
                End If
            Catch ex As Exception
            End Try
            Try
                If TheSolidDeleteIndex >= 0 Then ReDim Preserve TheSolidDeleteObject(TheSolidDeleteIndex)
                Dim solidDeleteMarkId3 As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                TheSess.UpdateManager.AddObjectsToDeleteList(TheSolidDeleteObject)
                TheSess.UpdateManager.DoUpdate(solidDeleteMarkId3)
            Catch ex As Exception

            End Try
        End Try

        ' The form is shown, enabled and brought to front after every build, whether it succeeded
        ' or not.
        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()
    End Sub
End Class
