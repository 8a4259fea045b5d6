' Builds NX modelling objects and shows NX message dialogs, and packs a folder tree into one gzip
' file and restores it. Every NX helper follows the same builder pattern: create a builder on the
' module-level work part, set its fields, Commit, read the result, then Destroy.
' CreateRevoFaceAndDatumPlanByCurve derives a revolved sheet face and a datum plane from sampled
' curve points, calling CreateDatumPlanByVectAndPoint on the way, and it overwrites the shared
' ThePublicLine structure. Its outputs match the face and datum plane that UnWrapCurve takes.
' Compress and DeCompress exchange one BinaryFormatter-serialized ArrayList of SerializeFileInfo
' records, and under Option Compare Text the = and <> string tests in this file ignore case.
Option Compare Text

Imports System.Math
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.GeometricUtilities
Imports NXOpen.UF
Imports System.Collections

Partial Module gate

    ''' <summary>
    ''' Unites every body in ToolBody with TargetBody in one Boolean feature and returns that
    ''' feature through ThisBooleanFeature; ThisTolearnce goes straight to the builder's tolerance.
    ''' </summary>
    Sub CreateSolidBoolean(ByVal TargetBody As Body, ByVal ToolBody() As Body, ByVal ThisTolearnce As Double, ByRef ThisBooleanFeature As NXOpen.Features.BooleanFeature)
        Dim nullFeatures_Feature As NXOpen.Features.Feature = Nothing

        Dim booleanBuilder1 As NXOpen.Features.BooleanBuilder = Nothing
        ' Passing a null feature makes the builder create a new Boolean feature rather than edit
        ' an existing one.
        booleanBuilder1 = TheWorkPart.Features.CreateBooleanBuilderUsingCollector(nullFeatures_Feature)

        Dim scCollector0 As NXOpen.ScCollector = booleanBuilder1.ToolBodyCollector

        Dim booleans1 As NXOpen.GeometricUtilities.BooleanRegionSelect = Nothing
        booleans1 = booleanBuilder1.BooleanRegionSelect

        booleanBuilder1.Tolerance = ThisTolearnce

        booleanBuilder1.Operation = NXOpen.Features.Feature.BooleanType.Unite

        ' ----------------------------------------------
        '   Boolean #1 
        ' ----------------------------------------------
        booleanBuilder1.Targets.Add(TargetBody)

        ' The target is also handed to the region selector as a one-element array, besides being
        ' added to Targets above.
        Dim targets1(0) As NXOpen.TaggedObject
        targets1(0) = TargetBody
        booleans1.AssignTargets(targets1)


        ' ----------------------------------------------
        '   Boolean #2 
        ' ----------------------------------------------
        Dim scCollector1 As NXOpen.ScCollector = Nothing
        ' A new collector holding one body rule over the whole ToolBody array replaces the
        ' builder's own tool collector, so all tool bodies go into this single unite.
        scCollector1 = TheWorkPart.ScCollectors.CreateCollector()

        Dim bodyDumbRule1 As NXOpen.BodyDumbRule = Nothing
        bodyDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBodyDumb(ToolBody, True)

        Dim rules1(0) As NXOpen.SelectionIntentRule
        rules1(0) = bodyDumbRule1
        scCollector1.ReplaceRules(rules1, False)
        booleanBuilder1.ToolBodyCollector = scCollector1

        booleanBuilder1.Commit()

        ' The feature is read before Destroy, because the builder cannot be queried after it is
        ' destroyed.
        ThisBooleanFeature = booleanBuilder1.GetFeature()

        booleanBuilder1.Destroy()
    End Sub
    ''' <summary>
    ''' Deletes the feature whose journal identifier is JournalString, under an invisible undo mark
    ''' so the step does not show in the user's undo list.
    ''' </summary>
    Sub DeleteBooleanFeature(ByVal JournalString As String)
        Dim ThisMarkId As NXOpen.Session.UndoMarkId = 0
        ThisMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Invisible, "Delete")

        Dim objects1(0) As NXOpen.TaggedObject
        ' The lookup is by journal name, so JournalString must match the identifier NX gave the
        ' feature.
        Dim ThisBooleanFeature As NXOpen.Features.BooleanFeature = TheWorkPart.Features.FindObject(JournalString)
        objects1(0) = ThisBooleanFeature

        TheSess.UpdateManager.AddObjectsToDeleteList(objects1)

        ' Nothing is removed until DoUpdate runs the delete list against the mark set above.
        TheSess.UpdateManager.DoUpdate(ThisMarkId)
    End Sub
    ''' <summary>
    ''' Creates an associative planar text feature from InputText, laid out in a coordinate system
    ''' whose X axis is TextLineVect_X and whose plane normal comes from TextPlanNormal; the helper
    ''' plane and coordinate system are removed once the feature exists.
    ''' </summary>
    Sub CreateCurveText(ByVal InputText As String, ByVal TextHeight As Double, ByVal TextWidthScale As Double, ByVal TextFontName As String, ByVal TextLocationPoint() As Double, ByVal ThisAnchorLoaction As NXOpen.GeometricUtilities.RectangularFrameBuilder.AnchorLocationType, ByVal TextPlanNormal() As Double, ByVal TextLineVect_X() As Double)
        Dim nullFeatures_Text As NXOpen.Features.Text = Nothing

        Dim textBuilder1 As NXOpen.Features.TextBuilder = Nothing
        textBuilder1 = TheWorkPart.Features.CreateTextBuilder(nullFeatures_Text)

        ' Only the first three components of the point and normal arrays are read, so longer
        ' arrays are accepted and their extra entries are ignored.
        Dim TextLocationPoint_temp(2) As Double
        Dim TextVectZ(2) As Double
        TextLocationPoint_temp(0) = TextLocationPoint(0)
        TextLocationPoint_temp(1) = TextLocationPoint(1)
        TextLocationPoint_temp(2) = TextLocationPoint(2)
        TextVectZ(0) = TextPlanNormal(0)
        TextVectZ(1) = TextPlanNormal(1)
        TextVectZ(2) = TextPlanNormal(2)
        ' ----------------------------------------------
        '   Dialog Begin Text
        ' ----------------------------------------------

        Dim thePoint As NXOpen.Point3d = New NXOpen.Point3d(TextLocationPoint_temp(0), TextLocationPoint_temp(1), TextLocationPoint_temp(2))
        Dim theVector As NXOpen.Vector3d = New NXOpen.Vector3d(TextVectZ(0), TextVectZ(1), TextVectZ(2))
        ' The plane through the text point with the given normal becomes the section plane and is
        ' evaluated before it is assigned.
        Dim theWCSPlane As NXOpen.Plane = TheWorkPart.Planes.CreatePlane(thePoint, theVector, NXOpen.SmartObject.UpdateOption.WithinModeling)
        theWCSPlane.Evaluate()
        textBuilder1.SectionPlane = theWCSPlane


        ' The script is set to simplified Chinese here and again in SelectFont, so the font must
        ' be found under that script.
        textBuilder1.Script = NXOpen.Features.TextBuilder.ScriptOptions.Chinese_simplified
        textBuilder1.TextString = InputText

        textBuilder1.OnCurvePlacementProfile.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)

        textBuilder1.Type = NXOpen.Features.TextBuilder.Types.Planar

        textBuilder1.SelectFont(TextFontName, NXOpen.Features.TextBuilder.ScriptOptions.Chinese_simplified)

        textBuilder1.FontStyle = NXOpen.Features.TextBuilder.FontStyleOptions.Regular

        textBuilder1.CanUseKerningSpaces = True

        ' The anchor location decides which point of the text frame sits on the coordinate system
        ' origin.
        textBuilder1.PlanarFrame.AnchorLocation = ThisAnchorLoaction  '文字原点
        textBuilder1.IsAssociative = True

        textBuilder1.CanJoinCurves = False

        ' ----------------------------------------------
        '   Dialog Begin Coordinate System Orientation
        ' ----------------------------------------------
        Dim TempZyVect(2) As Double
        Dim TempZXvect(2) As Double

        ' Y is derived from the normal and the line direction, then the third axis from the line
        ' direction and that Y, so the three rows describe one frame even when TextPlanNormal is
        ' not exactly square to TextLineVect_X.
        Vect1XtoVect2(TextVectZ, TextLineVect_X, TempZyVect)
        Vect1XtoVect2(TextLineVect_X, TempZyVect, TempZXvect)

        ' Normalising comes after both derivations, so the matrix rows are unit length even when
        ' the inputs are not.
        UnitVect(TextLineVect_X)
        UnitVect(TempZyVect)
        UnitVect(TempZXvect)
        Dim theMatrix As NXOpen.Matrix3x3
        theMatrix.Xx = TextLineVect_X(0)
        theMatrix.Xy = TextLineVect_X(1)
        theMatrix.Xz = TextLineVect_X(2)
        theMatrix.Yx = TempZyVect(0)
        theMatrix.Yy = TempZyVect(1)
        theMatrix.Yz = TempZyVect(2)
        theMatrix.Zx = TempZXvect(0)
        theMatrix.Zy = TempZXvect(1)
        theMatrix.Zz = TempZXvect(2)

        Dim thePoint1 As NXOpen.Point3d = New NXOpen.Point3d(TextLocationPoint(0), TextLocationPoint(1), TextLocationPoint(2))

        ' The coordinate system origin is built again from the original TextLocationPoint array,
        ' which holds the same values as thePoint.
        Dim theCartesianCoordinateSystem As NXOpen.CartesianCoordinateSystem = TheWorkPart.CoordinateSystems.CreateCoordinateSystem(thePoint1, theMatrix, True)
        textBuilder1.PlanarFrame.CoordinateSystem = theCartesianCoordinateSystem

        ' The frame takes its orientation and origin from the coordinate system only through this
        ' update, so it must follow the assignment above.
        textBuilder1.PlanarFrame.UpdateOnCoordinateSystem()

        ' Height is an expression string, e.g. 5.5 becomes "5.5".
        textBuilder1.PlanarFrame.Height.RightHandSide = TextHeight.ToString()
        ' WScale is a percentage, e.g. TextWidthScale 0.8 gives 80.
        textBuilder1.PlanarFrame.WScale = 100 * TextWidthScale

        textBuilder1.Commit()

        textBuilder1.Destroy()
        ' The feature is committed first; then the temporary coordinate system and plane are
        ' deleted.
        ufSess.Obj.DeleteObject(theCartesianCoordinateSystem.Tag)
        theWCSPlane.DestroyPlane()
    End Sub
    ''' <summary>
    ''' Shows a dialog with one line per entry of ThisMessageStr and up to three buttons, and
    ''' returns 1, 2 or 3 for the button pressed.
    ''' </summary>
    Public Function ShowMultiNXMessage(ByVal ThisTitleStr As String, ByVal ThisMessageStr() As String, ByVal DialogType As UF.UiMessageDialogType, ByVal Btn1Str As String, ByVal Btn2Str As String, ByVal Btn3Str As String, ByVal Btn1Show As Boolean, ByVal Btn2Show As Boolean, ByVal Btn3Show As Boolean) As Integer
        Dim LineNum As Integer = ThisMessageStr.Length
        Dim buttons As UF.UFUi.MessageButtons = New UF.UFUi.MessageButtons
        Dim ResponseVar As Integer = 0

        buttons.button1 = Btn1Show
        buttons.button2 = Btn2Show
        buttons.button3 = Btn3Show

        buttons.label1 = Btn1Str
        buttons.label2 = Btn2Str
        buttons.label3 = Btn3Str
        ' Each button returns its own number, so the caller can compare the result with 1, 2 or 3.
        buttons.response1 = 1
        buttons.response2 = 2
        buttons.response3 = 3

        ' ResponseVar is preset to 1 and passed by reference; MessageDialog writes the chosen
        ' response into it.
        ResponseVar = 1
        'Title: Somthing Wrong! or Please Make Choic
        ufSess.Ui.MessageDialog(ThisTitleStr, DialogType, ThisMessageStr, LineNum, True, buttons, ResponseVar)
        Return ResponseVar
    End Function
    ''' <summary>
    ''' Shows ThisSingleMessageStr in an error dialog with one button, so the result is 1 when that
    ''' button is used.
    ''' </summary>
    Public Function ShowSingleErrorNXMessage(ByVal ThisTitleStr As String, ByVal ThisSingleMessageStr As String) As Integer
        ' CRLF is first turned into LF so both line-end styles split the same way, e.g. "a" CRLF
        ' "b" LF "c" gives three dialog lines; a lone CR stays inside its line.
        ThisSingleMessageStr = ThisSingleMessageStr.Replace(vbCrLf, ControlChars.Lf)
        Dim messages As String() = ThisSingleMessageStr.Split(ControlChars.Lf)
        Dim buttons As UF.UFUi.MessageButtons = New UF.UFUi.MessageButtons
        Dim response As Integer
        Dim numLines As Integer = messages.Length
        ' Only the first button is shown; the other labels and responses are filled in but stay
        ' hidden.
        buttons.button1 = True
        buttons.button2 = False
        buttons.button3 = False

        buttons.label1 = "确定"
        buttons.label2 = "返回"
        buttons.label3 = "取消"
        buttons.response1 = 1
        buttons.response2 = 2
        buttons.response3 = 3

        response = 1
        ufSess.Ui.MessageDialog(ThisTitleStr, UF.UiMessageDialogType.UF_UI_MESSAGE_ERROR, messages, numLines, True, buttons, response)
        ShowSingleErrorNXMessage = response
    End Function
    ''' <summary>
    ''' Same splitting and single button as the error dialog, with the warning icon.
    ''' </summary>
    Public Function ShowSingleWarningNXMessage(ByVal ThisTitleStr As String, ByVal ThisSingleMessageStr As String) As Integer
        ThisSingleMessageStr = ThisSingleMessageStr.Replace(vbCrLf, ControlChars.Lf)
        Dim messages As String() = ThisSingleMessageStr.Split(ControlChars.Lf)
        Dim buttons As UF.UFUi.MessageButtons = New UF.UFUi.MessageButtons
        Dim response As Integer
        Dim numLines As Integer = messages.Length
        buttons.button1 = True
        buttons.button2 = False
        buttons.button3 = False

        buttons.label1 = "确定"
        buttons.label2 = "返回"
        buttons.label3 = "取消"
        buttons.response1 = 1
        buttons.response2 = 2
        buttons.response3 = 3

        response = 1
        'Title: Somthing Wrong! or Please Make Choic
        ufSess.Ui.MessageDialog(ThisTitleStr, UF.UiMessageDialogType.UF_UI_MESSAGE_WARNING, messages, numLines, True, buttons, response)
        ShowSingleWarningNXMessage = response
    End Function
    ''' <summary>
    ''' Same splitting and single button as the error dialog, with the information icon.
    ''' </summary>
    Public Function ShowSingleInfoNXMessage(ByVal ThisTitleStr As String, ByVal ThisSingleMessageStr As String) As Integer
        ThisSingleMessageStr = ThisSingleMessageStr.Replace(vbCrLf, ControlChars.Lf)
        Dim messages As String() = ThisSingleMessageStr.Split(ControlChars.Lf)
        Dim buttons As UF.UFUi.MessageButtons = New UF.UFUi.MessageButtons
        Dim response As Integer
        Dim numLines As Integer = messages.Length
        buttons.button1 = True
        buttons.button2 = False
        buttons.button3 = False

        buttons.label1 = "确定"
        buttons.label2 = "返回"
        buttons.label3 = "取消"
        buttons.response1 = 1
        buttons.response2 = 2
        buttons.response3 = 3

        response = 1
        'Title: Somthing Wrong! or Please Make Choic
        ufSess.Ui.MessageDialog(ThisTitleStr, UF.UiMessageDialogType.UF_UI_MESSAGE_INFORMATION, messages, numLines, True, buttons, response)
        ShowSingleInfoNXMessage = response
    End Function
    ''' <summary>
    ''' Question dialog with two buttons: 1 for the first label and 2 for the second.
    ''' </summary>
    Public Function ShowSingleYesNoNXMessage(ByVal ThisTitleStr As String, ByVal ThisSingleMessageStr As String) As Integer
        ThisSingleMessageStr = ThisSingleMessageStr.Replace(vbCrLf, ControlChars.Lf)
        Dim messages As String() = ThisSingleMessageStr.Split(ControlChars.Lf)
        Dim buttons As UF.UFUi.MessageButtons = New UF.UFUi.MessageButtons
        Dim response As Integer
        Dim numLines As Integer = messages.Length
        buttons.button1 = True
        buttons.button2 = True
        buttons.button3 = False

        buttons.label1 = "是"
        buttons.label2 = "否"
        buttons.label3 = "取消"
        buttons.response1 = 1
        buttons.response2 = 2
        buttons.response3 = 3

        response = 1
        'Title: Somthing Wrong! or Please Make Choic
        ufSess.Ui.MessageDialog(ThisTitleStr, UF.UiMessageDialogType.UF_UI_MESSAGE_QUESTION, messages, numLines, True, buttons, response)
        ShowSingleYesNoNXMessage = response
    End Function

    ''' <summary>
    ''' Question dialog with all three buttons shown, returning 1, 2 or 3.
    ''' </summary>
    Public Function ShowSingleYesNoCancelNXMessage(ByVal ThisTitleStr As String, ByVal ThisSingleMessageStr As String) As Integer
        ThisSingleMessageStr = ThisSingleMessageStr.Replace(vbCrLf, ControlChars.Lf)
        Dim messages As String() = ThisSingleMessageStr.Split(ControlChars.Lf)
        Dim buttons As UF.UFUi.MessageButtons = New UF.UFUi.MessageButtons
        Dim response As Integer
        Dim numLines As Integer = messages.Length
        buttons.button1 = True
        buttons.button2 = True
        buttons.button3 = True

        buttons.label1 = "是"
        buttons.label2 = "否"
        buttons.label3 = "取消"
        buttons.response1 = 1
        buttons.response2 = 2
        buttons.response3 = 3

        response = 1
        'Title: Somthing Wrong! or Please Make Choic
        ufSess.Ui.MessageDialog(ThisTitleStr, UF.UiMessageDialogType.UF_UI_MESSAGE_QUESTION, messages, numLines, True, buttons, response)
        ShowSingleYesNoCancelNXMessage = response
    End Function
    ''' <summary>
    ''' Offsets every face in FaceToOffset by OffsetValue in one offset-face feature; ThisFaceIndex
    ''' is not read.
    ''' </summary>
    Private Sub OffsetSolidBodyFace(ByVal FaceToOffset() As Face, ByVal ThisFaceIndex As Integer, ByVal OffsetValue As Double)
        Dim nullFeatures_Feature As NXOpen.Features.Feature = Nothing

        Dim offsetFaceBuilder1 As NXOpen.Features.OffsetFaceBuilder = Nothing
        offsetFaceBuilder1 = TheWorkPart.Features.CreateOffsetFaceBuilder(nullFeatures_Feature)

        ' Distance is an expression string, e.g. -0.2 becomes "-0.2", so the sign of OffsetValue
        ' sets the side the faces move to.
        offsetFaceBuilder1.Distance.RightHandSide = OffsetValue.ToString


        Dim faceDumbRule1 As NXOpen.FaceDumbRule = Nothing
        ' One face rule takes the whole array, so all faces are offset together by the same
        ' distance.
        faceDumbRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(FaceToOffset)

        Dim rules2(0) As NXOpen.SelectionIntentRule
        rules2(0) = faceDumbRule1
        offsetFaceBuilder1.FaceCollector.ReplaceRules(rules2, False)

        offsetFaceBuilder1.Commit()

        offsetFaceBuilder1.Destroy()
    End Sub
    ''' <summary>
    ''' Unwraps curves ThisInputCurveTag(0) to ThisInputCurveTag(ThisCurveIndex) from the faces
    ''' tangent to ThisWrapFace onto ThisDatumPlane, returning the tags of the created objects and
    ''' the last valid index in ThisOutIndex.
    ''' </summary>
    Public Sub UnWrapCurve(ByVal ThisInputCurveTag() As Tag, ByVal ThisCurveIndex As Integer, ByVal ThisWrapFace As Face, ByVal ThisDatumPlane As DatumPlane, ByVal ThisDistTol As Double, ByVal ThisAngleDegreeTol As Double, ByRef ThisUnWrappedCurveTag() As Tag, ByRef ThisOutIndex As Integer)
        Dim nullFeatures_WrapUnwrap As NXOpen.Features.WrapUnwrap = Nothing
        Dim wrapBuilder1 As NXOpen.Features.WrapBuilder = Nothing
        wrapBuilder1 = TheWorkPart.Features.CreateWrapBuilder(nullFeatures_WrapUnwrap)

        wrapBuilder1.Type = NXOpen.Features.WrapBuilder.Types.Unwrap

        ' The cut line angle is an expression string fixed at 180 degrees.
        wrapBuilder1.CutLineAngle.RightHandSide = "180"

        wrapBuilder1.Curves.DistanceTolerance = ThisDistTol
        ' Chaining tolerance is kept just under the distance tolerance, e.g. 0.01 gives 0.0095.
        wrapBuilder1.Curves.ChainingTolerance = 0.95 * ThisDistTol
        wrapBuilder1.Curves.AngleTolerance = ThisAngleDegreeTol
        wrapBuilder1.DistanceTolerance = ThisDistTol
        wrapBuilder1.AngleTolerance = ThisAngleDegreeTol
        wrapBuilder1.Curves.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)

        Dim i As Integer
        ' ThisCurveIndex is an inclusive last index, so ThisInputCurveTag needs at least
        ' ThisCurveIndex + 1 entries; index 0 must be valid, because it is also used as the seed
        ' curve below.
        Dim AllCurve(ThisCurveIndex) As IBaseCurve

        Dim tempCurve As NXOpen.Curve
        tempCurve = NXObjectManager.Get(ThisInputCurveTag(0))

        For i = 0 To ThisCurveIndex Step 1
            AllCurve(i) = NXObjectManager.Get(ThisInputCurveTag(i))
        Next

        Dim ASmartCurve As NXOpen.CurveDumbRule = Nothing
        ASmartCurve = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(AllCurve)

        wrapBuilder1.Curves.AllowSelfIntersection(True)

        Dim rules1(0) As NXOpen.SelectionIntentRule
        rules1(0) = ASmartCurve
        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing

        Dim InMousePt(2) As Double

        ' The point at parameter 0.5 on the first curve is the help point that tells the section
        ' where the chain starts.
        AskCurvePt(ThisInputCurveTag(0), 0.5, InMousePt)
        Dim point1 As NXOpen.Point3d = New NXOpen.Point3d(InMousePt(0), InMousePt(1), InMousePt(2))
        wrapBuilder1.Curves.AddToSection(rules1, tempCurve, nullNXOpen_NXObject, nullNXOpen_NXObject, point1, NXOpen.Section.Mode.Create, False)

        Dim arrayFaces(-1) As NXOpen.Face
        Dim faceTangentRule1 As NXOpen.FaceTangentRule = Nothing
        ' The empty array means no boundary faces, so the tangent rule spreads from ThisWrapFace
        ' across every face meeting it within the angle tolerance.
        faceTangentRule1 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceTangent(ThisWrapFace, arrayFaces, ThisAngleDegreeTol)

        Dim rules2(0) As NXOpen.SelectionIntentRule
        rules2(0) = faceTangentRule1
        wrapBuilder1.Faces.ReplaceRules(rules2, False)

        wrapBuilder1.Plane.Value = ThisDatumPlane
        ' Non-associative output means the unwrapped curves do not update when the inputs change.
        wrapBuilder1.Associative = False

        wrapBuilder1.Commit()

        ' ThisOutIndex is -1 when nothing was committed and ThisUnWrappedCurveTag is then left
        ' untouched; otherwise the array is reallocated to exactly the committed objects, e.g. 3
        ' objects give ThisOutIndex 2.
        ThisOutIndex = -1
        Dim FeatDumbrule1() As NXOpen.NXObject = Nothing
        FeatDumbrule1 = wrapBuilder1.GetCommittedObjects()
        If Not FeatDumbrule1 Is Nothing Then
            ThisOutIndex = FeatDumbrule1.Length - 1
            ReDim ThisUnWrappedCurveTag(0 To ThisOutIndex)
            For i = 0 To ThisOutIndex
                ThisUnWrappedCurveTag(i) = FeatDumbrule1(i).Tag
            Next
        End If
        wrapBuilder1.Destroy()
    End Sub
    ''' <summary>
    ''' Samples each live curve at parameters 0, 0.25, 0.5, 0.75 and 1 in WCS, takes the polar angle
    ''' and XY radius ranges, and from their midpoints builds a datum plane, an axis frame and a
    ''' revolved sheet face; any output can be unset if a step fails.
    ''' </summary>
    Sub CreateRevoFaceAndDatumPlanByCurve(ByVal ThisInputCurveTag() As Tag, ByVal ThisCurveIndex As Integer, ByRef ThisRevoFace As Face, ByRef ThisDatumPlan As DatumPlane, ByRef CenterPtAcs() As Double, ByRef xVectAcs() As Double, ByRef yVectAcs() As Double)
        Dim i As Integer, CurveFitArray(2) As Double
        Dim RadiusMax As Double, RadiusMin As Double, Radius As Double, ptWcs(2) As Double, AngleMax As Double, AngleMin As Double, Angle As Double
        Dim RevoAngle As Double = PiDivBy180 * Module_NX_CAM.NXCAMSetup.InsertToolAxisAngle
        Dim RevoPlaneVect(2) As Double
        Dim AngleMin2 As Double, AngleMax2 As Double
        ' ICount marks the first live curve, whose first sample seeds the ranges; dead tags are
        ' skipped and do not reset them. If no curve is alive, every range stays at zero.
        Dim ICount As Int32 = -1
        For i = 0 To ThisCurveIndex
            If ufSess.Obj.AskStatus(ThisInputCurveTag(i)) = UFConstants.UF_OBJ_ALIVE Then
                ICount += 1
                AskCurvePt(ThisInputCurveTag(i), 0, CurveFitArray)
                MapACS_to_WCS(CurveFitArray)
                ' Angle and radius use only the WCS X and Y of each sample, so Z does not affect
                ' the ranges.
                Angle = Atan2(CurveFitArray(1), CurveFitArray(0))
                Radius = Sqrt(CurveFitArray(0) * CurveFitArray(0) + CurveFitArray(1) * CurveFitArray(1))
                If ICount = 0 Then
                    AngleMin = Angle
                    AngleMax = Angle
                    AngleMin2 = Angle0To2PI(Angle)
                    AngleMax2 = AngleMin2
                    RadiusMax = Radius
                    RadiusMin = Radius
                Else
                    If AngleMin > Angle Then AngleMin = Angle
                    If AngleMax < Angle Then AngleMax = Angle
                    If AngleMin2 > Angle0To2PI(Angle) Then AngleMin2 = Angle0To2PI(Angle)
                    If AngleMax2 < Angle0To2PI(Angle) Then AngleMax2 = Angle0To2PI(Angle)
                    If RadiusMax < Radius Then RadiusMax = Radius
                    If RadiusMin > Radius Then RadiusMin = Radius
                End If
                ' The remaining four samples only widen the ranges already seeded.
                AskCurvePt(ThisInputCurveTag(i), 0.25, CurveFitArray)
                MapACS_to_WCS(CurveFitArray)
                Angle = Atan2(CurveFitArray(1), CurveFitArray(0))
                If AngleMin > Angle Then AngleMin = Angle
                If AngleMax < Angle Then AngleMax = Angle
                If AngleMin2 > Angle0To2PI(Angle) Then AngleMin2 = Angle0To2PI(Angle)
                If AngleMax2 < Angle0To2PI(Angle) Then AngleMax2 = Angle0To2PI(Angle)
                Radius = Sqrt(CurveFitArray(0) * CurveFitArray(0) + CurveFitArray(1) * CurveFitArray(1))
                If RadiusMax < Radius Then RadiusMax = Radius
                If RadiusMin > Radius Then RadiusMin = Radius
                AskCurvePt(ThisInputCurveTag(i), 0.5, CurveFitArray)
                MapACS_to_WCS(CurveFitArray)
                Angle = Atan2(CurveFitArray(1), CurveFitArray(0))
                If AngleMin > Angle Then AngleMin = Angle
                If AngleMax < Angle Then AngleMax = Angle
                If AngleMin2 > Angle0To2PI(Angle) Then AngleMin2 = Angle0To2PI(Angle)
                If AngleMax2 < Angle0To2PI(Angle) Then AngleMax2 = Angle0To2PI(Angle)
                Radius = Sqrt(CurveFitArray(0) * CurveFitArray(0) + CurveFitArray(1) * CurveFitArray(1))
                If RadiusMax < Radius Then RadiusMax = Radius
                If RadiusMin > Radius Then RadiusMin = Radius
                AskCurvePt(ThisInputCurveTag(i), 0.75, CurveFitArray)
                MapACS_to_WCS(CurveFitArray)
                Angle = Atan2(CurveFitArray(1), CurveFitArray(0))
                If AngleMin > Angle Then AngleMin = Angle
                If AngleMax < Angle Then AngleMax = Angle
                If AngleMin2 > Angle0To2PI(Angle) Then AngleMin2 = Angle0To2PI(Angle)
                If AngleMax2 < Angle0To2PI(Angle) Then AngleMax2 = Angle0To2PI(Angle)
                Radius = Sqrt(CurveFitArray(0) * CurveFitArray(0) + CurveFitArray(1) * CurveFitArray(1))
                If RadiusMax < Radius Then RadiusMax = Radius
                If RadiusMin > Radius Then RadiusMin = Radius
                AskCurvePt(ThisInputCurveTag(i), 1, CurveFitArray)
                MapACS_to_WCS(CurveFitArray)
                Angle = Atan2(CurveFitArray(1), CurveFitArray(0))
                If AngleMin > Angle Then AngleMin = Angle
                If AngleMax < Angle Then AngleMax = Angle
                If AngleMin2 > Angle0To2PI(Angle) Then AngleMin2 = Angle0To2PI(Angle)
                If AngleMax2 < Angle0To2PI(Angle) Then AngleMax2 = Angle0To2PI(Angle)
                Radius = Sqrt(CurveFitArray(0) * CurveFitArray(0) + CurveFitArray(1) * CurveFitArray(1))
                If RadiusMax < Radius Then RadiusMax = Radius
                If RadiusMin > Radius Then RadiusMin = Radius
            End If
        Next i
        ' Atan2 jumps from π to −π at the −X axis, so the spread is also taken with the angles
        ' moved into 0 to 2π, and the narrower one is used: samples at 170 and −170 degrees give
        ' 180, not 0.
        If AngleMax2 - AngleMin2 < AngleMax - AngleMin Then
            AngleMin = AngleMin2
            AngleMax = AngleMax2
        End If
        ' Midpoints of the chosen ranges, e.g. radii 40 to 60 give Radius 50.
        Angle = 0.5 * (AngleMin + AngleMax)
        Radius = 0.5 * (RadiusMin + RadiusMax)
        ptWcs(0) = Radius * Cos(Angle)
        ptWcs(1) = Radius * Sin(Angle)
        ' The fixed Z puts the query point above the sampled curves along WCS Z before the face
        ' normal is asked for.
        ptWcs(2) = 15000
        Dim FaceNormalWcs(2) As Double, AnglePtWcs(2) As Double
        ' GetWcsFaceNormalByPoint fills FaceNormalWcs and AnglePtWcs; only the Z of AnglePtWcs is
        ' used below.
        GetWcsFaceNormalByPoint(ptWcs, FaceNormalWcs, AnglePtWcs)
        ' 求直线起点，并生成直线
        Dim lineStartPoint(2) As Double
        Dim lineVect(2) As Double

        ' lineVect keeps the normal as returned, before the normalising and rotation below change
        ' FaceNormalWcs.
        lineVect(0) = FaceNormalWcs(0)
        lineVect(1) = FaceNormalWcs(1)
        lineVect(2) = FaceNormalWcs(2)

        UnitVect(FaceNormalWcs)
        ' Turning by -Angle takes the normal into a frame where the midpoint direction lies on +X.
        Rot_z(FaceNormalWcs, -Angle)
        RevoPlaneVect(0) = Radius
        RevoPlaneVect(1) = 0
        RevoPlaneVect(2) = AnglePtWcs(2)
        ' RevoAngle is the tilt of the rotated normal in that frame's XZ plane, measured from +Z
        ' towards +X.
        RevoAngle = Atan2(FaceNormalWcs(0), FaceNormalWcs(2))
        lineStartPoint(0) = RevoPlaneVect(0)
        lineStartPoint(1) = RevoPlaneVect(1)
        lineStartPoint(2) = RevoPlaneVect(2)
        ' The start point (Radius, 0, AnglePtWcs Z) is turned back by Angle to WCS, then mapped to
        ' ACS.
        Rot_z(lineStartPoint, Angle)
        MapWCS_to_ACS(lineStartPoint)

        MapVectWCS_to_ACS(lineVect)
        ' The datum plane goes through that point with the un-normalised normal, converted to ACS.
        CreateDatumPlanByVectAndPoint(lineStartPoint, lineVect, ThisDatumPlan)

        CenterPtAcs(0) = lineStartPoint(0)
        CenterPtAcs(1) = lineStartPoint(1)
        CenterPtAcs(2) = lineStartPoint(2)

        ' 创建回转体，并取回转体上的表面
        Dim RevoCoordSys As Tag = 0
        Dim ZVect(2) As Double
        ' ZVect lies in the frame's XZ plane and is square to (sin RevoAngle, 0, cos RevoAngle):
        ' their dot product is -cos·sin + sin·cos = 0.
        ZVect(0) = -Cos(RevoAngle)
        ZVect(1) = 0
        ZVect(2) = Sin(RevoAngle)


        ' RevoHigh starts as the radius spread; above 85 degrees it is doubled, otherwise e.g.
        ' spread 20 with RevoAngle 0 gives (20 + 20 + 6) / 1 = 46.
        Dim RevoHigh As Double = RadiusMax - RadiusMin
        If Abs(Module_NX_CAM.NXCAMSetup.InsertToolAxisAngle) > 85 Then
            RevoHigh = 2.0 * RevoHigh
        Else
            RevoHigh = (RevoHigh + RevoHigh + 6.0) / Cos(RevoAngle)
        End If
        ' yVectAcs is ZVect turned by Angle, mapped to ACS and normalised; xVectAcs is then
        ' derived from lineVect and yVectAcs and normalised.
        yVectAcs(0) = ZVect(0)
        yVectAcs(1) = ZVect(1)
        yVectAcs(2) = ZVect(2)
        Rot_z(yVectAcs, Angle)
        MapVectWCS_to_ACS(yVectAcs)
        UnitVect(yVectAcs)
        Vect1XtoVect2(lineVect, yVectAcs, xVectAcs)
        UnitVect(xVectAcs)
        ' The line is centred on RevoPlaneVect and runs along ZVect for RevoHigh, half on each
        ' side, before both ends are mapped to ACS.
        ThePublicLine.start_point(0) = RevoPlaneVect(0) - 0.5 * RevoHigh * ZVect(0)
        ThePublicLine.start_point(1) = RevoPlaneVect(1) - 0.5 * RevoHigh * ZVect(1)
        ThePublicLine.start_point(2) = RevoPlaneVect(2) - 0.5 * RevoHigh * ZVect(2)
        ThePublicLine.end_point(0) = RevoPlaneVect(0) + 0.5 * RevoHigh * ZVect(0)
        ThePublicLine.end_point(1) = RevoPlaneVect(1) + 0.5 * RevoHigh * ZVect(1)
        ThePublicLine.end_point(2) = RevoPlaneVect(2) + 0.5 * RevoHigh * ZVect(2)
        MapWCS_to_ACS(ThePublicLine.start_point)
        MapWCS_to_ACS(ThePublicLine.end_point)
        ' CreateLine writes the new line's tag into RevoCoordSys, which the revolve below takes as
        ' input.
        ufSess.Curve.CreateLine(ThePublicLine, RevoCoordSys)

        ThisRevoFace = Nothing
        Dim ThisSheetBodyTag As Tag = 0
        Try
            ' The revolve is asked for -180 to 180, and the first face of the new sheet body
            ' becomes the result; any exception leaves ThisRevoFace as Nothing.
            CreateRevSheetBody(RevoCoordSys, -180, 180, ThisSheetBodyTag)
            ThisRevoFace = CType(NXObjectManager.Get(ThisSheetBodyTag), Body).GetFaces()(0)
        Catch ex As Exception
            ThisRevoFace = Nothing
        Finally
            ' The line is deleted whether or not the revolve succeeded.
            ufSess.Obj.DeleteObject(RevoCoordSys)
        End Try
    End Sub
    ' Returns an angle from Atan2 moved into 0 to 2π, e.g. −π/2 gives 3π/2.
    Private Function Angle0To2PI(ByVal ThisAngle As Double) As Double
        If ThisAngle < 0 Then Return ThisAngle + PI_2
        Return ThisAngle
    End Function
    ''' <summary>
    ''' Builds a datum plane feature through IniPoint with normal NormalVect and returns its datum
    ''' plane through ThisDatumPlan.
    ''' </summary>
    Public Sub CreateDatumPlanByVectAndPoint(ByVal IniPoint() As Double, ByVal NormalVect() As Double, ByRef ThisDatumPlan As DatumPlane)
        Dim nullFeatures_Feature As NXOpen.Features.Feature = Nothing
        Dim datumPlaneBuilder1 As NXOpen.Features.DatumPlaneBuilder = Nothing
        datumPlaneBuilder1 = TheWorkPart.Features.CreateDatumPlaneBuilder(nullFeatures_Feature)
        Dim plane1 As NXOpen.Plane
        plane1 = datumPlaneBuilder1.GetPlane()

        Dim point1 As NXOpen.Point3d = New NXOpen.Point3d(IniPoint(0), IniPoint(1), IniPoint(2))
        Dim vector1 As NXOpen.Vector3d = New NXOpen.Vector3d(NormalVect(0), NormalVect(1), NormalVect(2))
        Dim nullNXOpen_Point As NXOpen.Point = Nothing
        ' The point is needed only to evaluate the plane and is deleted straight after the first
        ' Evaluate; the direction object stays.
        nullNXOpen_Point = TheWorkPart.Points.CreatePoint(point1)
        Dim nullNXOpen_Direction As NXOpen.Direction = Nothing
        nullNXOpen_Direction = TheWorkPart.Directions.CreateDirection(point1, vector1, NXOpen.SmartObject.UpdateOption.AfterModeling)
        plane1.SetMethod(NXOpen.PlaneTypes.MethodType.PointDir)
        Dim geom1(1) As NXOpen.NXObject
        geom1(0) = nullNXOpen_Point
        geom1(1) = nullNXOpen_Direction
        plane1.SetGeometry(geom1)
        plane1.SetAlternate(NXOpen.PlaneTypes.AlternateType.One)
        plane1.Evaluate()
        TheWorkPart.Points.DeletePoint(nullNXOpen_Point)
        plane1.RemoveOffsetData()
        ' The second Evaluate recomputes the plane after its offset data is removed, before the
        ' feature is committed.
        plane1.Evaluate()
        plane1.SetUpdateOption(NXOpen.SmartObject.UpdateOption.AfterModeling)
        datumPlaneBuilder1.ResizeDuringUpdate = True
        Dim FeatureType1 As NXOpen.Features.DatumPlaneFeature = Nothing
        FeatureType1 = datumPlaneBuilder1.CommitFeature()

        ' The datum plane comes from the committed feature, so the builder is destroyed only after
        ' it is read.
        ThisDatumPlan = FeatureType1.DatumPlane  '变量传递
        ThisDatumPlan.SetReverseSection(False)
        datumPlaneBuilder1.Destroy()
    End Sub
    ''' <summary>
    ''' Value holder of window positions, sizes, column widths and two Double font settings; it has
    ''' no behaviour.
    ''' </summary>
    Public Structure WindowLocationStruct
        Dim HZK_Form_Left As Integer
        Dim HZK_Form_Top As Integer

        Dim HZK_DWG_Left As Integer
        Dim HZK_DWG_Top As Integer
        Dim HZK_DWG_Width As Integer
        Dim HZK_DWG_FontHeight As Double
        Dim HZK_DWG_FontWidthScale As Double
        Dim NC_Form_Left As Integer
        Dim NC_Form_Top As Integer

        Dim HZK_CerateMill_Left As Integer
        Dim HZK_CerateMill_Top As Integer

        Dim NC_MoreForm_Left As Integer
        Dim NC_MoreForm_Top As Integer
        Dim ClsFormLeft As Integer
        Dim ClsFormTop As Integer
        Dim ClsFormWidth As Integer
        Dim ClsFormHeight As Integer
        Dim FontFormLeft As Integer
        Dim FontFormTop As Integer
        Dim FontFormWidth As Integer
        Dim FontFormHeight As Integer
        Dim PointInfo_Left As Integer
        Dim PointInfo_Top As Integer
        Dim PointInfo_Width As Integer
        Dim PointInfo_Heigth As Integer
        Dim PostFormLeft As Integer
        Dim PostFormTop As Integer
        Dim PostFormWidth As Integer
        Dim PostFormHeight As Integer
        Dim HzkHoleMoveLeft As Integer
        Dim HzkHoleMoveTop As Integer
        Dim FontMoreSetup_Top As Integer
        Dim FontMoreSetup_Left As Integer
        Dim CreateProgNcGroup_Top As Integer
        Dim CreateProgNcGroup_Left As Integer
        Dim ExpFormTop As Integer
        Dim ExpFormLeft As Integer
        Dim ExpFormWidth As Integer
        Dim ExpFormHeigth As Integer
        Dim ExpFormColumnWidth0 As Integer
        Dim ExpFormColumnWidth1 As Integer
        Dim ExpFormColumnWidth2 As Integer
        Dim HzkExcelOutFormColmunWidth0 As Integer
        Dim HzkExcelOutFormColmunWidth1 As Integer
        Dim HzkExcelOutFormColmunWidth2 As Integer
        Dim HzkExcelOutFormColmunWidth3 As Integer
    End Structure
    ''' <summary>
    ''' Value holder pairing two strings; it has no behaviour.
    ''' </summary>
    Public Structure AllInOneCharStruct
        Dim CombinChar As String
        Dim AllInOne As String
    End Structure
End Module

''' <summary>
''' Packs every file under a folder, with paths relative to that folder, into one gzip file, and
''' restores such a file under another folder.
''' </summary>
Public Class GZip
    ' // gZip压缩，压缩文件的后缀为gZip，解压缩时有自带的类库可用，无需借助第三方类库。
    Public Sub Compress(ByVal dirPath As String, ByVal fileName As String)
        Dim myList As New ArrayList()

        ' // 为了支持子文件夹，在压缩时把文件目录也一并保存起来。
        ' // 否则解压缩时就会把所有的文件都提到根目录里去。
        myList = CollectFileInfos(dirPath, "", myList)

        ' // 这是比较关键的一步。把ArrayList序列化后变成MemoryStream，下面再进行压缩操作。
        Dim formatter As System.Runtime.Serialization.IFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        ' The serialized list is written to memory, then rewound so CreateCompressFile reads it
        ' from the start.
        Using s As System.IO.Stream = New System.IO.MemoryStream()
            formatter.Serialize(s, myList)
            s.Position = 0
            ' // 创建压缩文件info.gz，压缩文件的后缀习惯上是.gz（默认的，不是必须的）
            CreateCompressFile(s, fileName)
        End Using
    End Sub

    ''' <summary>
    ''' Walks Root depth first and appends one SerializeFileInfo per file, named by its path
    ''' relative to the starting folder; SubRoot carries the folder prefix built so far, ending in a
    ''' backslash.
    ''' </summary>
    Private Function CollectFileInfos(ByVal Root As String, ByVal SubRoot As String, ByVal GetList As ArrayList) As ArrayList
        Dim str As String = ""
        Dim strs() As String = System.IO.Directory.GetFileSystemEntries(Root)

        For Each str In strs
            ' Only files become entries, so empty folders are not stored and are not recreated on
            ' restore.
            If System.IO.Directory.Exists(str) = False Then
                Dim Bytes() As Byte = System.IO.File.ReadAllBytes(str)
                ' The relative name drops Root plus one separator, e.g. Root "C:\a" with entry
                ' "C:\a\b\c.txt" gives "c.txt" at the top and "b\c.txt" one level down. A
                ' trailing backslash on Root is not counted as part of Root.
                str = str.Remove(0, Root.TrimEnd("\"c).Length + 1)
                str = SubRoot + str
                Dim info As New GZip.SerializeFileInfo(str, Bytes)
                GetList.Add(info)
            Else
                ' For a folder, its full path becomes the next Root while its relative name plus a
                ' backslash becomes the next SubRoot, e.g. "b\" and then "b\d\".
                Dim Root_s As String = str
                str = str.Remove(0, Root.TrimEnd("\"c).Length + 1)
                str = str + "\"

                str = SubRoot + str
                GetList = CollectFileInfos(Root_s, str, GetList)
            End If
        Next

        Return GetList
    End Function

    ''' <summary>
    ''' BinaryFormatter needs this attribute, and it stores the private field values, so renaming
    ''' the class or its fields stops older archives from loading.
    ''' </summary>
    <Serializable()>
    Public Class SerializeFileInfo
        Private fileName As String
        Private fileBuffer() As Byte

        Public Sub New(ByVal name As String, ByVal buffer() As Byte)
            Me.fileName = name
            Me.fileBuffer = buffer
        End Sub

        Public ReadOnly Property FileNameX() As String
            Get
                Return Me.fileName
            End Get
        End Property

        Public ReadOnly Property FileBufferX() As Byte()
            Get
                Return Me.fileBuffer
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Limits what DeSerializeFiles can rebuild to the types an archive written by Compress
    ''' contains.
    ''' </summary>
    Private NotInheritable Class SerializeFileInfoBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As System.Type
            ' Matching is by full type name with ordinal comparison, and assemblyName is ignored.
            ' Object() is listed because an ArrayList stores its items in an Object array, and
            ' Byte() covers the file contents.
            Dim allowedTypes() As System.Type = {GetType(ArrayList), GetType(GZip.SerializeFileInfo), GetType(Object()), GetType(Byte())}
            For Each allowedType As System.Type In allowedTypes
                If String.Equals(allowedType.FullName, typeName, StringComparison.Ordinal) Then Return allowedType
            Next
            ' Any other type name ends deserialization with this exception.
            Throw New System.Runtime.Serialization.SerializationException("Unexpected type: " & typeName)
        End Function
    End Class

    ''' <summary>
    ''' Streams source into destinationName through gzip; FileMode.Create overwrites an existing
    ''' file of that name.
    ''' </summary>
    Private Shared Sub CreateCompressFile(ByVal source As System.IO.Stream, ByVal destinationName As String)
        Using fileOut As System.IO.Stream = New System.IO.FileStream(destinationName, IO.FileMode.Create, IO.FileAccess.Write)
            Using myGz As System.IO.Compression.GZipStream = New System.IO.Compression.GZipStream(fileOut, IO.Compression.CompressionMode.Compress)

                ' Copy the source stream into the compressed file
                Dim bytes(4096) As Byte
                Dim n As Integer
                ' The buffer has 4097 bytes, and the loop stops only when Read returns 0.
                n = source.Read(bytes, 0, bytes.Length)

                While (n <> 0)
                    myGz.Write(bytes, 0, n)
                    n = source.Read(bytes, 0, bytes.Length)
                End While
            End Using
        End Using
    End Sub

    ' // 解gZip压缩，还原到原来的第个文件，并且会自动还原到原来的目录之下。
    Public Sub DeCompress(ByVal fileName As String, ByVal dirPath As String)
        ' Expands the gzip file into memory, then rebuilds each stored file under dirPath,
        ' creating folders as needed.
        Using inFile As System.IO.Stream = System.IO.File.OpenRead(fileName)
            Using s As System.IO.Stream = New System.IO.MemoryStream()
                ' leaveOpen is True, so closing the gzip stream leaves inFile open; the outer
                ' Using closes it.
                Using decomStream As New System.IO.Compression.GZipStream(inFile, IO.Compression.CompressionMode.Decompress, True)
                    Dim bytes(4096) As Byte
                    Dim n As Integer
                    n = decomStream.Read(bytes, 0, bytes.Length)
                    While n <> 0
                        s.Write(bytes, 0, n)
                        n = decomStream.Read(bytes, 0, bytes.Length)
                    End While
                End Using
                s.Flush()
                ' The memory stream is rewound so deserialization starts at its first byte.
                s.Position = 0
                DeSerializeFiles(s, dirPath)
            End Using
        End Using
    End Sub

    Private Shared Sub DeSerializeFiles(ByVal s As System.IO.Stream, ByVal dirPath As String)
        ' dirPath must end in a backslash before stored names are appended, e.g. "C:\out" plus
        ' "b\c.txt" becomes "C:\out\b\c.txt".
        If Right(dirPath, 1) <> "\" Then dirPath = dirPath + "\"

        ' // 把ArrayList反序列化出来
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        ' The binder must be set before Deserialize, because it checks each type as the stream is
        ' read.
        formatter.Binder = New SerializeFileInfoBinder()
        Dim al As ArrayList = CType(formatter.Deserialize(s), ArrayList)
        ' The base path ends in a separator so "C:\out\" does not count "C:\outer\x" as inside it.
        Dim baseFullPath As String = System.IO.Path.GetFullPath(dirPath)
        If Not baseFullPath.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
            baseFullPath = baseFullPath + System.IO.Path.DirectorySeparatorChar
        End If

        ' Each element is cast to SerializeFileInfo, so a list holding any other allowed type
        ' fails here with a cast error.
        For Each sf As GZip.SerializeFileInfo In al
            ' // 把SerializeFile转化成原来的文件。
            Dim strFile As String = System.IO.Path.GetFullPath(dirPath + sf.FileNameX)
            ' GetFullPath resolves parts such as "..", so an entry whose full path is not under
            ' the base, compared without case, stops the restore with an IOException; files
            ' already written stay.
            If Not strFile.StartsWith(baseFullPath, StringComparison.OrdinalIgnoreCase) Then
                Throw New System.IO.IOException("Archive entry is outside the target directory: " & sf.FileNameX)
            End If
            ' The parent folder is created first, so nested entries can be written in any order.
            Dim dirPath1 As String = System.IO.Path.GetDirectoryName(strFile)
            If Not System.IO.Directory.Exists(dirPath1) Then
                System.IO.Directory.CreateDirectory(dirPath1)
            End If
            ' FileMode.Create replaces any existing file with the stored bytes.
            Using newf As New System.IO.FileStream(strFile, IO.FileMode.Create, IO.FileAccess.Write)
                newf.Write(sf.FileBufferX, 0, sf.FileBufferX.Length)
                newf.Close()
            End Using
        Next
    End Sub
End Class
