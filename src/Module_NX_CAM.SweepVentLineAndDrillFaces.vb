' Wraps NX Open and UF calls that build air-vent geometry and prepare CAM drilling data.
' CreateVentLine draws a tagged line between two points after passing each through MapWCS_to_ACS,
' CreateHoleWithVentLine adds circles at the midpoint or ends of such a line according to a mode
' value, and CreateFill3DObject sweeps a four-curve section along a guide curve into a coloured
' body. Several routines append into module-level arrays through shared counters
' (TheSolidSinkTextIndex, TheAirVentHoleWithLineIndex) and only grow the array once the counter
' passes a preset bound, so those arrays must already hold at least that many slots. The rest read
' faces from a named CAM geometry group, split a toolpath by length, write drill settings and
' renamed arc names to two text files, and record where an operation sits among its program-order
' siblings.
Imports NXOpen
Imports NXOpen.Features
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports Plane = NXOpen.Plane
Imports System.IO


Partial Module Module_NX_CAM

    ''' <summary>
    ''' Builds a sweep-along-guide feature whose section is exactly the curves at indices 0 to 3 of
    ''' ThisSectionCurveTag (extra tags are ignored, fewer cause an index error) and whose guide is
    ''' one curve, then returns the first resulting body in OutSolidBodyTag coloured with
    ''' TheFillColor. If reading the bodies fails, the exception is swallowed and OutSolidBodyTag
    ''' keeps whatever value the caller passed in.
    ''' </summary>
    Public Sub CreateFill3DObject(ByVal ThisSectionCurveTag() As Tag, ByVal ThisGuideCurveTag As Tag, ByVal ThisDistTol As Double, ByVal CountSolidBody As Boolean, ByRef OutSolidBodyTag As Tag)
        Dim TheSweepBuilder As SweepAlongGuide = Nothing
        Dim TheSweepFeature As SweepAlongGuideBuilder = Nothing
        Dim TheSweepWorkBody() As Body
        Dim I As Integer

        ' Create sweep along guide feature
        TheSweepFeature = gate.TheWorkPart.Features.CreateSweepAlongGuideBuilder(TheSweepBuilder)
        ' Both offsets are zero, so the body is bounded by the section curves themselves with no
        ' added wall.
        TheSweepFeature.FirstOffset.RightHandSide = "0"
        TheSweepFeature.SecondOffset.RightHandSide = "0"
        ' Create makes a new body; the target array holds a single Nothing element, so no existing
        ' body takes part in a boolean.
        TheSweepFeature.BooleanOperation.Type = GeometricUtilities.BooleanOperation.BooleanType.Create
        ReDim TheSweepWorkBody(0)
        TheSweepFeature.BooleanOperation.SetTargetBodies(TheSweepWorkBody)
        TheSweepFeature.BooleanOperation.Type = GeometricUtilities.BooleanOperation.BooleanType.Create
        TheSweepFeature.Guide.DistanceTolerance = ThisDistTol
        ' Chaining tolerance is 95% of the distance tolerance, e.g. ThisDistTol 0.01 gives 0.0095;
        ' the same pair is applied again to builder, section and guide once the curves are added.
        TheSweepFeature.Guide.ChainingTolerance = 0.95 * ThisDistTol

        TheSweepFeature.Section.SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)
        Dim ThisSectionCurve(3) As IBaseCurve
        For I = 0 To 3
            ' Each tag is resolved to its object and cast to Curve; a tag that is not a curve
            ' makes the cast throw before any feature is committed.
            ThisSectionCurve(I) = CType(NXObjectManager.Get(ThisSectionCurveTag(I)), Curve)
        Next

        TheSweepFeature.Section.AllowSelfIntersection(True)
        Dim CurveDumbRule1 As CurveDumbRule = Nothing
        ' A dumb curve rule takes only the listed curves, without chaining to connected geometry.
        CurveDumbRule1 = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(ThisSectionCurve)

        Dim SectionRule1(0) As SelectionIntentRule
        SectionRule1(0) = CurveDumbRule1

        Dim TheNullObject As NXObject
        TheNullObject = Nothing

        Dim arrayOfCurvePoints(2) As Double
        ' The help point is the point at parameter 0.0 on the first section curve; AddToSection
        ' uses it to mark where the section starts.
        Comput.AskCurvePt(ThisSectionCurveTag(0), 0.0, arrayOfCurvePoints)
        Dim CurvePoint As Point3d
        CurvePoint.X = arrayOfCurvePoints(0)
        CurvePoint.Y = arrayOfCurvePoints(1)
        CurvePoint.Z = arrayOfCurvePoints(2)

        TheSweepFeature.Section.AddToSection(SectionRule1, TheNullObject, TheNullObject, TheNullObject, CurvePoint, Section.Mode.Create, False)

        TheSweepFeature.Guide.SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)
        Dim ThisGuideCurve() As IBaseCurve
        ReDim ThisGuideCurve(0)
        ThisGuideCurve(0) = CType(NXObjectManager.Get(ThisGuideCurveTag), Curve)
        Dim CurveDumbRule3 As CurveDumbRule
        CurveDumbRule3 = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(ThisGuideCurve)

        TheSweepFeature.Guide.AllowSelfIntersection(True)
        Dim SectionRule2(0) As SelectionIntentRule
        SectionRule2(0) = CurveDumbRule3

        Dim helpPoint2 As Point3d
        ' arrayOfCurvePoints is reused here, so the section help point values are overwritten
        ' after being copied into CurvePoint.
        Comput.AskCurvePt(ThisGuideCurveTag, 0.0, arrayOfCurvePoints)
        helpPoint2 = New Point3d(arrayOfCurvePoints(0), arrayOfCurvePoints(1), arrayOfCurvePoints(2))
        TheSweepFeature.Guide.AddToSection(SectionRule2, TheNullObject, TheNullObject, TheNullObject, helpPoint2, Section.Mode.Create, False)

        TheSweepFeature.DistanceTolerance = ThisDistTol
        TheSweepFeature.ChainingTolerance = 0.95 * ThisDistTol
        TheSweepFeature.Section.DistanceTolerance = ThisDistTol
        TheSweepFeature.Section.ChainingTolerance = 0.95 * ThisDistTol
        TheSweepFeature.Guide.DistanceTolerance = ThisDistTol
        TheSweepFeature.Guide.ChainingTolerance = 0.95 * ThisDistTol

        ' Commit sweep along guide feature
        TheSweepFeature.Commit()

        Dim ThisBodyTarget() As Body
        Dim BodyCount As Integer
        Dim TheBodyTag() As Tag

        Try
            ' The feature exists only after Commit, so its bodies can be read only from here on.
            ThisBodyTarget = CType(TheSweepFeature.GetFeature(), BodyFeature).GetBodies()
            BodyCount = ThisBodyTarget.Length - 1
            ReDim TheBodyTag(BodyCount)
            For I = 0 To BodyCount
                TheBodyTag(I) = ThisBodyTarget(I).Tag
                ' Every body from the feature is recorded, not just the one returned, so the
                ' shared counter advances by the body count.
                If CountSolidBody Then
                    TheSolidSinkTextIndex = TheSolidSinkTextIndex + 1
                    ' Growth happens only past index 65535, so TheSolidSinkTextBody must already
                    ' hold that many slots.
                    If TheSolidSinkTextIndex > 65535 Then
                        ReDim Preserve TheSolidSinkTextBody(TheSolidSinkTextIndex)
                    End If
                    TheSolidSinkTextBody(TheSolidSinkTextIndex) = ThisBodyTarget(I)
                End If
            Next I

            ' Only the first body is returned even when the sweep yields several.
            OutSolidBodyTag = TheBodyTag(0)

            gate.ufSess.Obj.SetColor(OutSolidBodyTag, TheFillColor)
        Catch Ex As Exception

        End Try

        ' Destroying the builder releases it; the committed feature and its body remain in the
        ' part.
        TheSweepFeature.Destroy()

    End Sub

    ''' <summary>
    ''' Splits the toolpath of one operation into pieces limited by ThisPathSegLen, with
    ''' TolearnceOfPercent passed as the builder's tolerance percentage; the object returned by
    ''' DivideToolPaths is kept in nXObject4 and not used further.
    ''' </summary>
    Public Sub DivToolPathByPathLen(ByVal ThisOperation As CAM.Operation, ByVal ThisPathSegLen As Double, ByVal TolearnceOfPercent As Double)
        Dim TheFirstSelectedObjects() As CAM.Operation
        ' The builder and DivideToolPaths both take CAMObject arrays, so the single operation is
        ' wrapped in a one-element array.
        ReDim TheFirstSelectedObjects(0)
        TheFirstSelectedObjects(0) = ThisOperation

        Dim ThisDivideBuilder As CAM.ToolPathDivideBuilder
        ThisDivideBuilder = gate.TheWorkPart.CAMSetup.CreateToolPathDivideBuilder(CType(TheFirstSelectedObjects, CAMObject()))
        ThisDivideBuilder.DivideType = CAM.ToolPathDivideBuilder.PathDivideType.DistanceLimit
        ThisDivideBuilder.DistanceLimit = ThisPathSegLen
        ThisDivideBuilder.TolerancePercent = TolearnceOfPercent
        ThisDivideBuilder.ClearancePlane = Nothing

        Dim nXObject4 As NXObject
        nXObject4 = gate.TheWorkPart.CAMSetup.DivideToolPaths(CType(TheFirstSelectedObjects, CAMObject()), ThisDivideBuilder)

        ThisDivideBuilder.Destroy()
    End Sub

    ''' <summary>
    ''' Adds circles of radius HoleDia/2 according to TheAirVentLineBaseData.VentLineWithHole: 1 at
    ''' the midpoint, 2 at sPt, 3 at ePt, 4 at both ends; any other value adds nothing. Unlike
    ''' CreateVentLine, the points are used as given, with no MapWCS_to_ACS call.
    ''' </summary>
    Public Sub CreateHoleWithVentLine(ByVal sPt() As Double, ByVal ePt() As Double)
        ' Select Case True runs the first branch whose comparison is true, so exactly one mode
        ' applies.
        Select Case True
            Case TheAirVentLineBaseData.VentLineWithHole = 1
                ' Midpoint is the per-axis average, e.g. sPt (0,0,0) and ePt (10,4,0) give
                ' (5,2,0).
                Dim ThisPt() As Double = {0.5 * (sPt(0) + ePt(0)), 0.5 * (sPt(1) + ePt(1)), 0.5 * (sPt(2) + ePt(2))}
                TheAirVentHoleWithLineIndex = TheAirVentHoleWithLineIndex + 1
                ' The tag array grows only once the counter passes VentHoleNumBoundary, so it must
                ' be preallocated up to that bound.
                If TheAirVentHoleWithLineIndex > VentHoleNumBoundary Then
                    ReDim Preserve TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)
                End If
                CreateArc_ug_Curve(ThisPt, 0.5 * TheAirVentHoleBaseData.HoleDia, 0, 360, TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex))
                ufSess.Obj.SetColor(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), TheVentHoleColor)
                ufSess.Obj.SetName(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), "AirVentHoleWithLine")
                ufSess.Obj.SetLayer(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), ObjLayer)

                TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                TheAttribInfo.StringValue = "TheManuVentLineWithHoleTitle"
                ' The attribute is written with Update.Option.Now, so it is applied at once rather
                ' than on a later update.
                CType(NXObjectManager.Get(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
            Case TheAirVentLineBaseData.VentLineWithHole = 2
                TheAirVentHoleWithLineIndex = TheAirVentHoleWithLineIndex + 1
                If TheAirVentHoleWithLineIndex > VentHoleNumBoundary Then
                    ReDim Preserve TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)
                End If
                CreateArc_ug_Curve(sPt, 0.5 * TheAirVentHoleBaseData.HoleDia, 0, 360, TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex))

                ufSess.Obj.SetColor(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), TheVentHoleColor)
                ufSess.Obj.SetName(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), "AirVentHoleWithLine")
                ufSess.Obj.SetLayer(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), ObjLayer)

                TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                TheAttribInfo.StringValue = "TheManuVentLineWithHoleTitle"
                CType(NXObjectManager.Get(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
            Case TheAirVentLineBaseData.VentLineWithHole = 3
                TheAirVentHoleWithLineIndex = TheAirVentHoleWithLineIndex + 1
                If TheAirVentHoleWithLineIndex > VentHoleNumBoundary Then
                    ReDim Preserve TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)
                End If
                CreateArc_ug_Curve(ePt, 0.5 * TheAirVentHoleBaseData.HoleDia, 0, 360, TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex))

                ufSess.Obj.SetColor(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), TheVentHoleColor)
                ufSess.Obj.SetName(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), "AirVentHoleWithLine")
                ufSess.Obj.SetLayer(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), ObjLayer)

                TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                TheAttribInfo.StringValue = "TheManuVentLineWithHoleTitle"
                CType(NXObjectManager.Get(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
            Case TheAirVentLineBaseData.VentLineWithHole = 4
                TheAirVentHoleWithLineIndex = TheAirVentHoleWithLineIndex + 1
                If TheAirVentHoleWithLineIndex > VentHoleNumBoundary Then
                    ReDim Preserve TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)
                End If
                CreateArc_ug_Curve(sPt, 0.5 * TheAirVentHoleBaseData.HoleDia, 0.0, 360.0, TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex))

                ufSess.Obj.SetColor(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), TheVentHoleColor)
                ufSess.Obj.SetName(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), "AirVentHoleWithLine")
                ufSess.Obj.SetLayer(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), ObjLayer)

                TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                TheAttribInfo.StringValue = "TheManuVentLineWithHoleTitle"
                CType(NXObjectManager.Get(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)

                ' The second circle advances the shared counter again, so mode 4 uses two
                ' consecutive slots.
                TheAirVentHoleWithLineIndex = TheAirVentHoleWithLineIndex + 1
                If TheAirVentHoleWithLineIndex > VentHoleNumBoundary Then
                    ReDim Preserve TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)
                End If
                CreateArc_ug_Curve(ePt, 0.5 * TheAirVentHoleBaseData.HoleDia, 0.0, 360.0, TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex))

                ufSess.Obj.SetColor(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), TheVentHoleColor)
                ufSess.Obj.SetName(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), "AirVentHoleWithLine")
                ufSess.Obj.SetLayer(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex), ObjLayer)

                TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                TheAttribInfo.StringValue = "TheManuVentLineWithHoleTitle"
                CType(NXObjectManager.Get(TheAirVentHoleWithLineTag(TheAirVentHoleWithLineIndex)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
        End Select
    End Sub

    ''' <summary>
    ''' Draws the vent line between the two points after MapWCS_to_ACS is applied to each, and
    ''' returns its tag in LineTag after setting colour, name, layer and attribute.
    ''' </summary>
    Public Sub CreateVentLine(ByVal sPt() As Double, ByVal ePt() As Double, ByRef LineTag As Tag)
        MapWCS_to_ACS(sPt)
        MapWCS_to_ACS(ePt)

        ' ThePublicLine is a shared module-level structure, so its coordinates are overwritten on
        ' every call.
        ThePublicLine.start_point(0) = sPt(0)
        ThePublicLine.start_point(1) = sPt(1)
        ThePublicLine.start_point(2) = sPt(2)
        ThePublicLine.end_point(0) = ePt(0)
        ThePublicLine.end_point(1) = ePt(1)
        ThePublicLine.end_point(2) = ePt(2)
        ufSess.Curve.CreateLine(ThePublicLine, LineTag)

        ufSess.Obj.SetColor(LineTag, TheVentLineColor)
        ufSess.Obj.SetName(LineTag, "AirVentLine")
        ufSess.Obj.SetLayer(LineTag, ObjLayer)

        TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
        TheAttribInfo.StringValue = "TheManuVentLineTitle"
        CType(NXObjectManager.Get(LineTag), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
    End Sub

    ''' <summary>
    ''' Writes two text files in TheVBtoGripPathName, overwriting any existing ones. The first holds
    ''' 17 values in a fixed line order, which a reader of the file depends on; the second lists new
    ''' arc names. ThisArcIndex is the last valid index, so ThisArcIndex 3 means four arcs and
    ''' writes "4".
    ''' </summary>
    Private Sub CreatCamDrillPointInfoFileForGrip(ByVal OperName As String, ByVal ThisArcTag() As Tag, ByVal ThisArcIndex As Integer, ByVal ThisMax_Zvalue As Double)
        Dim I As Integer
        Dim TheSaveTextFile As StreamWriter
        Dim ThisPathName As String = TheVBtoGripPathName
        Dim ThisName As String = ""
        Dim NewName As String = ""
        Dim NowStringTime As String
        NowStringTime = SetNowLongTimeString()
        ' A trailing backslash is removed so appending "\NXCAMDrillSetup.txt" does not produce a
        ' doubled separator.
        If ThisPathName.EndsWith("\") Then
            ThisPathName = ThisPathName.Remove(ThisPathName.LastIndexOf("\"))
        End If
        TheSaveTextFile = New StreamWriter(ThisPathName + "\NXCAMDrillSetup.txt", False, System.Text.Encoding.Default)
        Try
            TheSaveTextFile.WriteLine(OperName)
            TheSaveTextFile.WriteLine((ThisArcIndex + 1).ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillOperType.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.MinClearnceDist.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillRetractValue.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillStepValue.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DelayTime.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillTipDepth.ToString())
            ' The written height is DistFirstLastRapid plus the highest Z, e.g. 10 + 25.5 writes
            ' 35.5.
            TheSaveTextFile.WriteLine((NXCAMSetup.DistFirstLastRapid + ThisMax_Zvalue).ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillEnageRate.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillCutFedRate.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillRetractRate.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillToolAxisVectType.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillToolAxis_i.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillToolAxis_j.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillToolAxis_k.ToString())
            TheSaveTextFile.WriteLine(TheDrillOperParam.DrillSpindleSpeed.ToString())
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            TheSaveTextFile.Close()
        End Try

        TheSaveTextFile = New StreamWriter(ThisPathName + "\DrillPtArcName.txt", False, System.Text.Encoding.Default)
        Try
            For I = 0 To ThisArcIndex Step 1
                ThisName = ""
                Try
                    ' If reading a name fails it is treated as empty, so that arc gets no "____"
                    ' suffix.
                    ufSess.Obj.AskName(ThisArcTag(I), ThisName)
                Catch exM As Exception
                    ThisName = ""
                End Try
                ' Each arc is renamed to a shared timestamp plus its index, e.g. index 2 gives
                ' "<time>_2"; a trailing "____" in the old name is carried over to the new one.
                NewName = NowStringTime & "_" + I.ToString
                If ThisName.EndsWith("____") Then
                    NewName = NewName & "____"
                End If
                ufSess.Obj.SetName(ThisArcTag(I), NewName)
                TheSaveTextFile.WriteLine(NewName)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The terminator line is written in Finally, so the name list ends with END_OF_NAME
            ' even if the loop stops on an error.
            TheSaveTextFile.WriteLine("END_OF_NAME")
            TheSaveTextFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first item of the first geometry set in the named group, or Nothing when that
    ''' set is empty; the builder is committed and destroyed on both paths.
    ''' </summary>
    Private Sub GetFaceForGripToDrill_bak(ByVal ThisWorkpieceName As String, ByRef ThisCAMObject As NXObject)
        Dim nCGroup7 As CAM.FeatureGeometry = CType(gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisWorkpieceName), CAM.FeatureGeometry)
        Dim millGeomBuilder5 As CAM.MillGeomBuilder = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillGeomBuilder(CType(nCGroup7, CAMObject))
        millGeomBuilder5.PartGeometry.InitializeData(False)
        Dim TheSelectIM() As TaggedObject
        TheSelectIM = millGeomBuilder5.PartGeometry.GeometryList.FindItem(0).GetItems()

        If TheSelectIM.Length <= 0 Then
            ThisCAMObject = Nothing
            millGeomBuilder5.Commit()
            millGeomBuilder5.Destroy()
            Exit Sub
        Else
            ThisCAMObject = CType(TheSelectIM(0), NXObject)
        End If

        millGeomBuilder5.Commit()
        millGeomBuilder5.Destroy()
    End Sub

    ''' <summary>
    ''' Collects the tags of all items in all geometry sets of the named group into ThisFaceTag,
    ''' with ThisFaceIndex as the last filled index. It returns early, leaving ThisFaceTag untouched
    ''' and ThisFaceIndex at -1, when the group is not found or its subtype is not 10.
    ''' </summary>
    Public Sub GetFaceFromWorkPiece(ByVal ThisWorkpieceName As String, ByRef ThisFaceTag() As Tag, ByRef ThisFaceIndex As Integer)
        ThisFaceIndex = -1
        Dim nCGroup7 As CAM.NCGroup = Nothing
        Try
            nCGroup7 = CType(gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisWorkpieceName), CAM.NCGroup)
        Catch ex As Exception
            nCGroup7 = Nothing
        End Try
        If nCGroup7 Is Nothing Then Return

        Dim MainObjType As Integer
        Dim SubObjType As Integer
        gate.ufSess.Obj.AskTypeAndSubtype(nCGroup7.Tag, MainObjType, SubObjType)
        If SubObjType <> 10 Then Return

        Dim FaceGeom As CAM.FeatureGeometry = CType(gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisWorkpieceName), CAM.FeatureGeometry)
        Dim MillGeom As CAM.MillGeomBuilder = Nothing
        MillGeom = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillGeomBuilder(CType(FaceGeom, CAMObject))
        MillGeom.PartGeometry.InitializeData(False)
        ' Starts with 2001 slots and grows by one per item only beyond that.
        Dim TheCount As Integer = 2000
        ReDim ThisFaceTag(TheCount)

        Dim GeometrySetCount As Integer = MillGeom.PartGeometry.GeometryList.Length - 1

        Dim TheSelectIM() As TaggedObject = Nothing
        Try
            For I As Integer = 0 To GeometrySetCount
                TheSelectIM = MillGeom.PartGeometry.GeometryList.FindItem(I).GetItems()
                For J As Integer = 0 To TheSelectIM.Length - 1
                    ThisFaceIndex = ThisFaceIndex + 1
                    If ThisFaceIndex > TheCount Then
                        ReDim Preserve ThisFaceTag(ThisFaceIndex)
                    End If
                    ThisFaceTag(ThisFaceIndex) = TheSelectIM(J).Tag
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
        MillGeom.Commit()
        MillGeom.Destroy()
        ' Trims the array to ThisFaceIndex + 1 entries; with no items the index is -1 and the
        ' result is an empty array.
        ReDim Preserve ThisFaceTag(ThisFaceIndex)
    End Sub

    ''' <summary>
    ''' Returns the first item of the first geometry set of the named group, or Nothing if that set
    ''' is empty. A warning box appears when the group holds more than one set or the first set
    ''' holds more than one item, since only the first one is used.
    ''' </summary>
    Private Sub GetFaceForGripToDrill(ByVal ThisWorkpieceName As String, ByRef ThisCAMObject As NXObject)
        Dim FaceGeom As CAM.FeatureGeometry = CType(gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisWorkpieceName), CAM.FeatureGeometry)
        Dim MillGeom As CAM.MillGeomBuilder = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillGeomBuilder(CType(FaceGeom, CAMObject))
        MillGeom.PartGeometry.InitializeData(False)
        Dim TheGeometryList As CAM.GeometrySetList = MillGeom.PartGeometry.GeometryList
        If TheGeometryList.GetContents.Length > 1 Then
            MsgBox("加工几何体组" & ThisWorkpieceName & "中包含多个加工几何体的集合，只有第一个集合有效！" &
                   "建议重新更选择工几何体！", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "加工几何体报警")
        End If
        Dim TheGeometrySet As CAM.GeometrySet = CType(TheGeometryList.FindItem(0), CAM.GeometrySet)

        Dim TheSelectIM() As TaggedObject = Nothing
        TheSelectIM = TheGeometrySet.GetItems
        ' When GetItems gives nothing, the set's selection array is tried as a fallback.
        If TheSelectIM.Length <= 0 Then
            TheSelectIM = TheGeometrySet.Selection.GetArray
        End If
        If TheSelectIM.Length <= 0 Then
            ThisCAMObject = Nothing
            MillGeom.Commit()
            MillGeom.Destroy()
            Exit Sub
        Else
            If TheSelectIM.Length > 1 Then
                MsgBox("加工几何体组" & ThisWorkpieceName & "的第一个集合中，包含多个加工面！只有第一个面能够用于孔加工。", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "加工几何体报警")
            End If
            ThisCAMObject = CType(TheSelectIM(0), NXObject)
        End If

        MillGeom.Commit()
        MillGeom.Destroy()
    End Sub

    ''' <summary>
    ''' Finds the operation's parent in program order and a neighbour to place a replacement
    ''' against. At index 0 it returns Before the member at index 1; otherwise After the member just
    ''' before it, e.g. index 3 gives After the member at index 2. ThisReLocatePositionID stays
    ''' False when the parent has fewer than two members, the operation is not a member, or any call
    ''' throws; in those cases ThisNcPoistion is not set.
    ''' </summary>
    Public Sub GetOldOperationLocationInfo(ByVal ThisOperation As CAM.Operation, ByRef ThisReLocatePositionID As Boolean, ByRef ThisSibingTag As Tag, ByRef ThisNcPoistion As UFNcgroup.Position, ByRef ThisParentGroup As CAM.NCGroup)
        Try
            Dim TheMemberTagList() As Tag = Nothing
            Dim MemberNum As Integer = 0
            ThisSibingTag = Nothing
            ThisParentGroup = ThisOperation.GetParent(CAM.CAMSetup.View.ProgramOrder)
            ThisReLocatePositionID = False
            ufSess.Ncgroup.AskMemberList(ThisParentGroup.Tag, MemberNum, TheMemberTagList)
            If MemberNum < 2 Then
                ThisReLocatePositionID = False
                Exit Sub
            Else
                Dim OldAbsIndex As Integer
                Dim TheAnswer As Boolean = False
                ufSess.Ncgroup.IsAMember(ThisParentGroup.Tag, ThisOperation.Tag, TheAnswer, OldAbsIndex)
                If TheAnswer Then
                    ThisReLocatePositionID = True
                    If OldAbsIndex = 0 Then
                        ThisNcPoistion = UFNcgroup.Position.Before
                        ufSess.Ncgroup.AskMemberInList(ThisParentGroup.Tag, 1, ThisSibingTag)
                    Else
                        ThisNcPoistion = UFNcgroup.Position.After
                        ufSess.Ncgroup.AskMemberInList(ThisParentGroup.Tag, OldAbsIndex - 1, ThisSibingTag)
                    End If
                Else
                    ThisReLocatePositionID = False
                End If
            End If
        Catch ex As Exception
            ThisReLocatePositionID = False
        End Try
    End Sub

End Module
