' Moves, copies, scales and rotates NX objects through the UF transform calls, gets a face point
' and direction for a WCS point by running GRIP programs, projects filtered curves, and chains or
' trims curves by their end points. The transform methods take a last index and pass index + 1 as
' the object count. The GRIP-based methods pass coordinates to a GRIP program as arguments and
' read its answers back from text user attributes on the work part, so those attributes are state
' shared between the program and this code. Afterwards the methods that use a temporary point
' delete it by a fixed name. CheckCurveLoop and AutoTrimConnectCurve share one pattern: a
' reference curve is compared end to end with the remaining curves, and each curve that is done is
' removed by overwriting its slot with the last active one.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Math

Partial Module UG_Curve


    ''' <summary>
    ''' Translates objects InputCurveTag(0..ThisInputIndex) by Distance along TransDirection.
    ''' move_or_copy goes straight to TransformObjects, where 1 moves and 2 copies, as the constants
    ''' in the methods below name them.
    ''' </summary>
    Public Sub CopyObjByDirection(ByVal Distance As Double, ByVal TransDirection() As Double, ByVal move_or_copy As Integer, ByVal InputCurveTag() As Tag, ByRef ThisInputIndex As Integer, ByRef OutPutCurveTag() As Tag)
        Dim myXform(11) As Double
        Dim UF_TRNS_wcs_to_wcs As Integer = 0
        Dim UF_TRNS_NO_BASE = 0
        Dim UF_TRNS_TRANSFORM = 2
        Dim resultant As Tag = NXOpen.Tag.Null
        Dim num_copies As Integer = 0
        Dim ThisVect(2) As Double
        Dim NumPiont As Integer

        ' ThisInputIndex is the last index, not a count: an index of 3 sends 4 objects.
        NumPiont = ThisInputIndex + 1
        ' UnitVect gets the caller's own array before scaling, so any change it makes to
        ' TransDirection is seen by the caller.
        UnitVect(TransDirection)

        ' Offset = Distance × direction on each axis; for example, Distance 5 along (0, 0, 1)
        ' gives (0, 0, 5).
        ThisVect(0) = Distance * TransDirection(0)
        ThisVect(1) = Distance * TransDirection(1)
        ThisVect(2) = Distance * TransDirection(2)

        ' The 12-element array receives the translation in the matrix layout that TransformObjects
        ' takes.
        ufSess.Trns.CreateTranslationMatrix(ThisVect, myXform)

        ' Transforms all NumPiont objects in one call; this sub does not pass back the values
        ' written to resultant and num_copies.
        ufSess.Trns.TransformObjects(myXform, InputCurveTag, NumPiont, move_or_copy, UF_TRNS_wcs_to_wcs, UF_TRNS_TRANSFORM, OutPutCurveTag, resultant, num_copies)


    End Sub

    ''' <summary>
    ''' Moves objects 0..ThisInputIndex (code 1) by the offset ThisTranslation, used as given, with
    ''' no separate direction or distance.
    ''' </summary>
    Public Sub MoveObjByDelat(ByVal ThisTranslation() As Double, ByVal InputCurveTag() As Tag, ByRef ThisInputIndex As Integer, ByRef OutPutCurveTag() As Tag)
        Dim myXform(11) As Double
        Dim UF_TRNS_Move = 1
        Dim UF_TRNS_wcs_to_wcs As Integer = 0
        Dim UF_TRNS_NO_BASE = 0
        Dim UF_TRNS_TRANSFORM = 2
        Dim resultant As Tag = NXOpen.Tag.Null
        Dim num_copies As Integer = 0

        Dim NumPiont As Integer

        NumPiont = ThisInputIndex + 1


        ufSess.Trns.CreateTranslationMatrix(ThisTranslation, myXform)

        ufSess.Trns.TransformObjects(myXform, InputCurveTag, NumPiont, UF_TRNS_Move, UF_TRNS_wcs_to_wcs, UF_TRNS_TRANSFORM, OutPutCurveTag, resultant, num_copies)


    End Sub

    ''' <summary>
    ''' Scales curves 0..CurveIndex about IniPt with a separate factor for each axis, changing the
    ''' curves themselves; a factor of 1 leaves that axis as it is, so (2, 1, 1) stretches along X
    ''' only.
    ''' </summary>
    Public Sub ScaleCurve(ByVal IniPt() As Double, ByVal xScale As Double, ByVal yScale As Double, ByVal zScale As Double, ByRef InputCurveTag() As Tag, ByVal CurveIndex As Integer)
        Dim ThisMatrix(15) As Double
        Dim ThisTagNumber As Integer = CurveIndex + 1
        Dim ThisScaleFactor(2) As Double
        ThisScaleFactor(0) = xScale
        ThisScaleFactor(1) = yScale
        ThisScaleFactor(2) = zScale
        ' Mtx4.Scaling builds a 4×4 (16-element) matrix that keeps IniPt fixed, and
        ' TransformEntities then applies it.
        ufSess.Mtx4.Scaling(IniPt, ThisScaleFactor, ThisMatrix)
        ufSess.Modl.TransformEntities(ThisTagNumber, InputCurveTag, ThisMatrix)

    End Sub

    ''' <summary>
    ''' Rotates curves 0..CurveIndex by RotAngle about the axis through IniPt along RotationAxis,
    ''' again with a 16-element matrix applied to the curves themselves.
    ''' </summary>
    Public Sub RotateCurve(ByVal IniPt() As Double, ByVal RotationAxis() As Double, ByVal RotAngle As Double, ByRef InputCurveTag() As Tag, ByVal CurveIndex As Integer)
        Dim ThisMatrix(15) As Double
        Dim ThisTagNumber As Integer = CurveIndex + 1
        ufSess.Mtx4.Rotation(IniPt, RotationAxis, RotAngle, ThisMatrix)

        ufSess.Modl.TransformEntities(ThisTagNumber, InputCurveTag, ThisMatrix)

    End Sub

    ''' <summary>
    ''' Duplicates objects 0..ThisIndex at their own position, using a zero translation with copy
    ''' code 2. CopyObjectTag is resized here to exactly ThisIndex + 1 entries, so the array the
    ''' caller passed is replaced.
    ''' </summary>
    Public Sub CopyNXObject(ByVal IniNXObjectTag() As NXOpen.Tag, ByVal ThisIndex As Integer, ByRef CopyObjectTag() As NXOpen.Tag)
        Dim myXform(11) As Double
        ReDim CopyObjectTag(ThisIndex)
        Dim Number As Integer
        Dim UF_TRNS_COPY = 2
        Dim UF_TRNS_WCS_TO_WCS = 0
        Dim UF_TRNS_NO_BASE = 0
        Dim UF_TRNS_TRANSFORM = 2
        Dim resultant As Tag = NXOpen.Tag.Null
        Dim num_copies As Integer = 0
        Dim ThisVect(2) As Double
        ThisVect(0) = 0.0
        ThisVect(1) = 0.0
        ThisVect(2) = 0.0
        Number = ThisIndex + 1
        ' A zero vector gives an identity translation, so the copies sit exactly on the originals.
        ufSess.Trns.CreateTranslationMatrix(ThisVect, myXform)

        ufSess.Trns.TransformObjects(myXform, IniNXObjectTag, Number, UF_TRNS_COPY, UF_TRNS_WCS_TO_WCS, UF_TRNS_TRANSFORM, CopyObjectTag, resultant, num_copies)

    End Sub

    ''' <summary>
    ''' Makes the same zero-offset copy as CopyNXObject, but InputCount is a count, not a last
    ''' index. OutPutObjTag is not resized, so the caller must supply room for InputCount tags.
    ''' </summary>
    Public Sub CopyObjectByNoMove(ByVal ThisInputObjTag() As Tag, ByVal InputCount As Integer, ByRef OutPutObjTag() As Tag)
        Dim UF_TRNS_COPY = 2
        Dim UF_TRNS_WCS_TO_WCS = 0
        Dim UF_TRNS_TRANSFORM = 2
        Dim UF_TRNS_NO_BASE = 0

        Dim myXform(11) As Double
        Dim resultant As Tag = NXOpen.Tag.Null
        Dim num_copies As Integer = 0
        Dim ThisVect(2) As Double
        ThisVect(0) = 0.0
        ThisVect(1) = 0.0
        ThisVect(2) = 0.0
        ufSess.Trns.CreateTranslationMatrix(ThisVect, myXform)

        ufSess.Trns.TransformObjects(myXform, ThisInputObjTag, InputCount, UF_TRNS_COPY, UF_TRNS_WCS_TO_WCS, UF_TRNS_TRANSFORM, OutPutObjTag, resultant, num_copies)

    End Sub

    ''' <summary>
    ''' Gets a face point and a direction for a character centre from the facepoint GRIP program,
    ''' and returns both mapped from WCS to ACS. ResPonse turns False when the GRIP call or reading
    ''' its results throws, or it reports no point.
    ''' </summary>
    Public Sub GetCharNormalLineData(ByVal CharWcsCenPt() As Double, ByRef ResPonse As Boolean, ByRef ThisIniPt() As Double, ByRef ThisVect() As Double)
        Dim ThisIniPtWCS(2) As Double
        Dim ThisVectWCS(2) As Double
        Dim oA(2) As Object
        ' ResPonse starts True; each failure path below only sets it to False.
        ResPonse = True

        Try
            ' Coordinates go to GRIP as the argument array, rounded to 9 decimal places.
            oA(0) = Math.Round(CharWcsCenPt(0), 9)
            oA(1) = Math.Round(CharWcsCenPt(1), 9)
            oA(2) = Math.Round(CharWcsCenPt(2), 9)

            Try
                ' A GRIP failure exits at once, which also skips the temporary point deletion at
                ' the end.
                TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\facepoint.grx", oA)
            Catch ex As Exception
                ResPonse = False
                Exit Sub

            End Try

            ' Results come back as text user attributes on the work part. Val turns each text into
            ' a number and gives 0 when the text does not start with one. If reading an attribute
            ' throws, the outer Catch reports it.
            ThisIniPtWCS(0) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_ptx", NXObject.AttributeType.String, -1).StringValue)
            ThisIniPtWCS(1) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_pty", NXObject.AttributeType.String, -1).StringValue)
            ThisIniPtWCS(2) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_ptz", NXObject.AttributeType.String, -1).StringValue)
            ' The vct attributes hold a second point rather than a direction; the direction is
            ' formed below by subtraction.
            ThisVectWCS(0) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vctx", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(1) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vcty", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(2) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vctz", NXObject.AttributeType.String, -1).StringValue)
            Dim ThisPointNumber As Integer

            ' A string is assigned to an Integer here, so Visual Basic converts it implicitly;
            ' non-numeric text throws and lands in the outer Catch.
            ThisPointNumber = TheWorkPart.GetUserAttribute("melbeto_temp_grip_ptnum", NXObject.AttributeType.String, -1).StringValue

            ' A count of zero or less marks the call as failed, but the outputs are still filled
            ' from whatever the attributes held.
            If ThisPointNumber <= 0 Then
                ResPonse = False
            End If

            ThisIniPt(0) = ThisIniPtWCS(0)
            ThisIniPt(1) = ThisIniPtWCS(1)
            ThisIniPt(2) = ThisIniPtWCS(2)
            ' Direction = second point − first point; a start of (1, 2, 3) and a second point of
            ' (1, 2, 4) give (0, 0, 1), with no normalising.
            ThisVect(0) = ThisVectWCS(0) - ThisIniPtWCS(0)
            ThisVect(1) = ThisVectWCS(1) - ThisIniPtWCS(1)
            ThisVect(2) = ThisVectWCS(2) - ThisIniPtWCS(2)

            ' Both outputs are converted from WCS to ACS, the point and the vector each by its own
            ' mapping routine.
            MapWCS_to_ACS(ThisIniPt)
            MapVectWCS_to_ACS(ThisVect)

        Catch ex As Exception
            ResPonse = False
            ' Unexpected errors are shown to the user as well as reported through ResPonse.
            MsgBox(ex.ToString)
        End Try

        Try
            Dim theObjectTagABS As NXOpen.Tag = NXOpen.Tag.Null
            ' Finds the temporary point by its fixed name in the work part and deletes it if
            ' present; errors here are ignored, so they cannot change ResPonse.
            ufSess.Obj.CycleByNameAndType(TheWorkPart.Tag, "ZCWTEMPPOINT100000000000000001", UFConstants.UF_point_type, False, theObjectTagABS)
            If theObjectTagABS <> NXOpen.Tag.Null Then
                ufSess.Obj.DeleteObject(theObjectTagABS)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works like GetCharNormalLineData but runs the face_normal GRIP program against the faces of
    ''' the workpiece named ThisWorkPieceName. The point and direction stay in WCS, and
    ''' ThisFaceIndex returns the index that GetFaceFromWorkPiece reports.
    ''' </summary>
    Public Sub GetFaceNormalPointByInputPointOnWCS(ByVal CharWcsCenPt() As Double, ByRef ResPonse As Boolean, ByRef ThisPt() As Double, ByRef ThisVect() As Double, ByRef ThisFaceIndex As Integer, ByVal ThisWorkPieceName As String)
        Dim ThisIniPtWCS(2) As Double
        Dim ThisVectWCS(2) As Double
        Dim oA(2) As Object
        ResPonse = True

        Try
            oA(0) = Math.Round(CharWcsCenPt(0), 9)
            oA(1) = Math.Round(CharWcsCenPt(1), 9)
            oA(2) = Math.Round(CharWcsCenPt(2), 9)
            Dim FaceTag() As NXOpen.Tag = Nothing
            ' Set to -1 before the lookup, so the caller sees -1 if GetFaceFromWorkPiece leaves it
            ' unchanged.
            ThisFaceIndex = -1
            GetFaceFromWorkPiece(ThisWorkPieceName, FaceTag, ThisFaceIndex)
            ' The face setup must come before ExecuteGrip. The last line of this method sets it
            ' back to the tire side faces, which GetWcsFaceNormalByPoint also sets before its own
            ' GRIP call.
            SetFaceNameForGrip(FaceTag, ThisFaceIndex)
            Try
                TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\face_normal.grx", oA)
            Catch ex As Exception
                ' Exiting here skips both the temporary point deletion and the restore of the tire
                ' side faces at the end.
                ResPonse = False
                Exit Sub
            End Try

            ThisIniPtWCS(0) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_ptx", NXObject.AttributeType.String, -1).StringValue)
            ThisIniPtWCS(1) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_pty", NXObject.AttributeType.String, -1).StringValue)
            ThisIniPtWCS(2) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_ptz", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(0) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vctx", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(1) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vcty", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(2) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vctz", NXObject.AttributeType.String, -1).StringValue)

            ThisPt(0) = ThisIniPtWCS(0)
            ThisPt(1) = ThisIniPtWCS(1)
            ThisPt(2) = ThisIniPtWCS(2)

            ' Same subtraction as in GetCharNormalLineData; the result stays unnormalised and in
            ' WCS.
            ThisVect(0) = ThisVectWCS(0) - ThisIniPtWCS(0)
            ThisVect(1) = ThisVectWCS(1) - ThisIniPtWCS(1)
            ThisVect(2) = ThisVectWCS(2) - ThisIniPtWCS(2)

        Catch ex As Exception
            ResPonse = False
            MsgBox(ex.ToString)
        End Try
        Try
            Dim theObjectTagABS As NXOpen.Tag = NXOpen.Tag.Null
            ufSess.Obj.CycleByNameAndType(TheWorkPart.Tag, "ZCWTEMPPOINT100000000000000001", UFConstants.UF_point_type, False, theObjectTagABS)
            If theObjectTagABS <> NXOpen.Tag.Null Then
                ufSess.Obj.DeleteObject(theObjectTagABS)
            End If
        Catch ex As Exception

        End Try
        ' Restores the face setup to the tire side faces. This runs after success and after caught
        ' errors, but not after a GRIP failure.
        SetFaceNameForGrip(TheTireSideFaceTag, TheTireSideFaceIndex)
    End Sub

    ''' <summary>
    ''' Returns False when the GRIP call or reading its results throws. The point and direction
    ''' come back in WCS, measured against the tire side faces.
    ''' </summary>
    Public Function GetWcsFaceNormalByPoint(ByVal InputPt() As Double, ByRef ThisVect() As Double, ByRef StartPt() As Double) As Boolean
        Dim ThisIniPtWCS(2) As Double
        Dim ThisVectWCS(2) As Double
        Dim oA(2) As Object
        ' Assigning to the function name sets the return value; it stays True unless a failure
        ' path changes it.
        GetWcsFaceNormalByPoint = True

        Try
            ' Rounded to 12 decimal places here, against 9 in the two subs above, so the GRIP
            ' program gets more precise input.
            oA(0) = Math.Round(InputPt(0), 12)
            oA(1) = Math.Round(InputPt(1), 12)
            oA(2) = Math.Round(InputPt(2), 12)
            ' The tire side faces are set before each call, so the result does not depend on face
            ' setup left by an earlier call.
            SetFaceNameForGrip(TheTireSideFaceTag, TheTireSideFaceIndex)
            Try
                TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\face_normal.grx", oA)
            Catch ex As Exception
                GetWcsFaceNormalByPoint = False
                Exit Function

            End Try

            ' Same attribute read-back and subtraction as in the subs above; nothing is mapped to
            ' ACS.
            ThisIniPtWCS(0) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_ptx", NXObject.AttributeType.String, -1).StringValue)
            ThisIniPtWCS(1) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_pty", NXObject.AttributeType.String, -1).StringValue)
            ThisIniPtWCS(2) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_ptz", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(0) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vctx", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(1) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vcty", NXObject.AttributeType.String, -1).StringValue)
            ThisVectWCS(2) = Val(TheWorkPart.GetUserAttribute("melbeto_temp_grip_vctz", NXObject.AttributeType.String, -1).StringValue)


            StartPt(0) = ThisIniPtWCS(0)
            StartPt(1) = ThisIniPtWCS(1)
            StartPt(2) = ThisIniPtWCS(2)

            ThisVect(0) = ThisVectWCS(0) - ThisIniPtWCS(0)
            ThisVect(1) = ThisVectWCS(1) - ThisIniPtWCS(1)
            ThisVect(2) = ThisVectWCS(2) - ThisIniPtWCS(2)

        Catch ex As Exception
            GetWcsFaceNormalByPoint = False
            MsgBox(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Collects curves from ThisCurve(0..ThisCurveNum) that pass the filters below and projects
    ''' them in one call onto TheTireSideFace, using the chosen distance tolerance.
    ''' </summary>
    Public Sub AddProjectCurve(ByRef ThisCurve() As Tag, ByRef ThisCurveNum As Integer)
        Dim Project_Tag(ThisCurveNum) As Tag
        Dim i As Integer
        Dim CurveTypeString As String
        Dim Type As Integer
        Dim Subtype As Integer
        Dim Project_Tag_Index As Integer
        ' One of the branches below always replaces this starting value.
        Dim DistanceTolerance As Double = 0.0254

        If UseCustomTolearnce Then
            DistanceTolerance = TheLineTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(DistanceTolerance)
        End If
        ' Reset to -1 on every call, even when no curve ends up projected.
        TheProjCurveTextIndex = -1

        Project_Tag_Index = -1
        CurveTypeString = ""
        For i = 0 To ThisCurveNum
            ufSess.Obj.AskTypeAndSubtype(ThisCurve(i), Type, Subtype)
            ' Only objects of type 3, 5 or 9, with status 3 and carrying the
            ' MyCurveMainTitle_ByTelvizo1990 attribute, are projected.
            If Type = UFConstants.UF_line_type Or Type = UFConstants.UF_spline_type Or Type = UFConstants.UF_circle_type Then
                If ufSess.Obj.AskStatus(ThisCurve(i)) = UFConstants.UF_OBJ_ALIVE Then
                    If CType(NXOpen.Utilities.NXObjectManager.Get(ThisCurve(i)), NXObject).HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.String, -1) Then
                        ufSess.Obj.AskName(ThisCurve(i), CurveTypeString)
                        ' Curves whose names start as centre lines, end in _ARC, _HZK or QICAO, or
                        ' contain HOLE are left out even when they pass the checks above.
                        If Not (CurveTypeString.StartsWith("PROJTEXTCURVECENTER_LINE") Or CurveTypeString.EndsWith("_ARC") Or CurveTypeString.EndsWith("_HZK") Or CurveTypeString.Contains("HOLE") Or CurveTypeString.EndsWith("QICAO")) Then
                            ' Project_Tag_Index counts accepted curves from -1, so it ends as the
                            ' last filled index. The array has ThisCurveNum + 1 slots and cannot
                            ' overflow.
                            Project_Tag_Index = Project_Tag_Index + 1
                            Project_Tag(Project_Tag_Index) = ThisCurve(i)
                        End If
                    End If
                End If
            End If
        Next

        If Project_Tag_Index >= 0 Then
            Try
                ' Trims the array to the accepted curves: with 5 inputs of which 2 pass, the index
                ' is 1 and Project_Tag keeps 2 entries.
                ReDim Preserve Project_Tag(Project_Tag_Index)
                If Project_Tag_Index < 120 Then
                    CreateProjectCurveByModel(Project_Tag, DistanceTolerance, TheTireSideFace)
                Else
                    CreateProjectCurveByModel(Project_Tag, DistanceTolerance, TheTireSideFace)
                End If
            Catch ex As Exception
                ' Projection errors are shown but not rethrown.
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Groups CurveTag(0..CurveTagIndex) into end-to-end chains within DistTolerance and writes, in
    ''' pairs, the two end points of each chain that does not close into ThisPtValue.
    ''' ThisOutputIndex is the last row written, or -1 if every chain closes. CurveTag is passed by
    ''' value but is an array, so the caller sees its reordering.
    ''' </summary>
    Public Sub CheckCurveLoop(ByVal CurveTag() As Tag, ByVal CurveTagIndex As Integer, ByVal DistTolerance As Double, ByRef ThisPtValue(,) As Double, ByRef ThisOutputIndex As Integer)
        Dim i As Integer = CurveTagIndex
        Dim ThisCurvePtStar(2) As Double
        Dim ThisCurvePtEnd(2) As Double
        Dim ThisCurvePtOther(2) As Double
        Dim ThisCurveLen As Double
        Dim Vect_t(2), Accel(2) As Double
        Dim Torsion(2), Radius As Double
        Dim ForLoopIndex As Integer
        Dim SearchIndex As Integer = -1
        Dim FindOneLoop As Boolean = False
        ThisOutputIndex = -1

        Dim ThisCurve(0) As Tag
        ' The first chain starts from curve 0; ThisCurvePtStar and ThisCurvePtEnd are the chain's
        ' two free ends and move as curves are attached.
        ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, ThisCurvePtStar, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
        ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, ThisCurvePtEnd, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
        ' Rows run 0..2·CurveTagIndex+4. Each chain needs two rows and there are at most
        ' CurveTagIndex + 1 chains, so writes cannot overflow.
        ReDim ThisPtValue(2 * CurveTagIndex + 4, 2)


        SearchIndex = -1

        ' i is the last index of the unplaced curves: slots 1..i form the pool, and slot 0 holds
        ' the curve that started the current chain.
        Do While i >= 1
            FindOneLoop = False
            For ForLoopIndex = 1 To i
                FindOneLoop = False
                ' Each candidate is tested start first, then end, against both free ends. The
                ' first match wins, and that free end moves to the candidate's opposite end.
                ufSess.Modl.AskCurveProps(CurveTag(ForLoopIndex), 0.0, ThisCurvePtOther, Vect_t, Accel, Torsion, Radius, ThisCurveLen)


                If DistOfTwoPt(ThisCurvePtOther, ThisCurvePtStar) <= DistTolerance Then
                    SearchIndex = SearchIndex + 1
                    ufSess.Modl.AskCurveProps(CurveTag(ForLoopIndex), 1.0, ThisCurvePtStar, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                    FindOneLoop = True
                    ' Removes the matched curve by copying the last pool entry into its slot and
                    ' shrinking the pool, which reorders CurveTag.
                    CurveTag(ForLoopIndex) = CurveTag(i)
                    i = i - 1
                    Exit For

                End If

                If DistOfTwoPt(ThisCurvePtOther, ThisCurvePtEnd) <= DistTolerance Then
                    SearchIndex = SearchIndex + 1
                    ufSess.Modl.AskCurveProps(CurveTag(ForLoopIndex), 1.0, ThisCurvePtEnd, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                    FindOneLoop = True
                    CurveTag(ForLoopIndex) = CurveTag(i)
                    i = i - 1
                    Exit For

                End If

                ' ThisCurvePtOther is reused to hold the candidate's end point.
                ufSess.Modl.AskCurveProps(CurveTag(ForLoopIndex), 1.0, ThisCurvePtOther, Vect_t, Accel, Torsion, Radius, ThisCurveLen)

                If DistOfTwoPt(ThisCurvePtOther, ThisCurvePtStar) <= DistTolerance Then
                    SearchIndex = SearchIndex + 1
                    ufSess.Modl.AskCurveProps(CurveTag(ForLoopIndex), 0.0, ThisCurvePtStar, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                    FindOneLoop = True
                    CurveTag(ForLoopIndex) = CurveTag(i)
                    i = i - 1
                    Exit For

                End If

                If DistOfTwoPt(ThisCurvePtOther, ThisCurvePtEnd) <= DistTolerance Then
                    SearchIndex = SearchIndex + 1
                    ufSess.Modl.AskCurveProps(CurveTag(ForLoopIndex), 0.0, ThisCurvePtEnd, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                    FindOneLoop = True
                    CurveTag(ForLoopIndex) = CurveTag(i)
                    i = i - 1
                    Exit For

                End If

            Next

            ' No pool curve touches either free end, so the chain is complete.
            If FindOneLoop = False Then

                'a new curve loop
                If DistOfTwoPt(ThisCurvePtStar, ThisCurvePtEnd) >= DistTolerance Then
                    ThisOutputIndex = ThisOutputIndex + 1
                    ThisPtValue(ThisOutputIndex, 0) = ThisCurvePtStar(0)
                    ThisPtValue(ThisOutputIndex, 1) = ThisCurvePtStar(1)
                    ThisPtValue(ThisOutputIndex, 2) = ThisCurvePtStar(2)
                    ThisOutputIndex = ThisOutputIndex + 1
                    ThisPtValue(ThisOutputIndex, 0) = ThisCurvePtEnd(0)
                    ThisPtValue(ThisOutputIndex, 1) = ThisCurvePtEnd(1)
                    ThisPtValue(ThisOutputIndex, 2) = ThisCurvePtEnd(2)

                End If


                ' The last pool curve starts the next chain and leaves the pool.
                CurveTag(0) = CurveTag(i)
                SearchIndex = -1
                i = i - 1
                ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, ThisCurvePtStar, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, ThisCurvePtEnd, Vect_t, Accel, Torsion, Radius, ThisCurveLen)

            End If
        Loop


        ' The loop exits without recording the chain still in progress, so it is checked here. For
        ' example, with tolerance 0.01, A (0,0)-(1,0), B (1,0)-(1,1) and C (5,5)-(6,5) give rows
        ' (0,0),(1,1) for chain A+B, then (5,5),(6,5) for C, and ThisOutputIndex ends at 3.
        If DistOfTwoPt(ThisCurvePtStar, ThisCurvePtEnd) >= DistTolerance Then
            ThisOutputIndex = ThisOutputIndex + 1
            ThisPtValue(ThisOutputIndex, 0) = ThisCurvePtStar(0)
            ThisPtValue(ThisOutputIndex, 1) = ThisCurvePtStar(1)
            ThisPtValue(ThisOutputIndex, 2) = ThisCurvePtStar(2)
            ThisOutputIndex = ThisOutputIndex + 1
            ThisPtValue(ThisOutputIndex, 0) = ThisCurvePtEnd(0)
            ThisPtValue(ThisOutputIndex, 1) = ThisCurvePtEnd(1)
            ThisPtValue(ThisOutputIndex, 2) = ThisCurvePtEnd(2)

        End If

    End Sub

    ''' <summary>
    ''' Closes small gaps between curve ends by calling TrimCurveAndBound for each reference end and
    ''' candidate end whose gap is nonzero at 5 decimals but within the current limit. Each curve
    ''' serves in turn as reference curve 0 and then leaves the pool, so each pair is examined only
    ''' from the reference's side.
    ''' </summary>
    Public Sub AutoTrimConnectCurve(ByVal InputCurveTag() As Tag, ByVal CurveTagIndex As Integer, ByVal ThisDistTol As Double, ByVal ThisAngleTol As Double, ByVal MaxTrimDistTolerance As Double, ByVal AutoMaxDist As Boolean)
        Dim i As Integer = CurveTagIndex
        Dim ThisCurvePtStar(2) As Double
        Dim ThisCurvePtEnd(2) As Double
        Dim ThisCurvePtOther(2) As Double
        Dim ThisCurveLen As Double
        Dim Vect_t(2) As Double
        Dim Accel(2) As Double
        Dim Torsion(2), Radius As Double
        Dim ForLoopIndex, PtDigit As Integer
        Dim TwoPtDist As Double
        Dim FindOneTrimCurve As Boolean = False
        Dim FindOtherTrimCurve As Boolean = False
        Dim DistOfTwoEndPt As Double = 1.0
        Dim MaxDist As Double
        ' Working copy of the tags, so the reordering done here does not change the caller's
        ' InputCurveTag.
        Dim ThisCurveApplied(CurveTagIndex) As Tag
        Dim TrimCurve_Tag As Tag
        Dim TrimCurvePt(), TrimCurveOtherPt() As Double
        Dim MaxTrimDist As Double
        Dim TempCurveLen As Double
        Dim MinLenCurveIndex As Integer
        Dim MinLenCurveTag As Tag
        ' Gaps that round to zero at 5 decimal places count as already joined and are skipped.
        PtDigit = 5
        FindOneTrimCurve = False
        FindOtherTrimCurve = False

        For ForLoopIndex = 0 To CurveTagIndex
            ThisCurveApplied(ForLoopIndex) = InputCurveTag(ForLoopIndex)
        Next
        TrimCurve_Tag = Nothing
        MaxTrimDist = 1.0
        ReDim TrimCurvePt(2)
        ReDim TrimCurveOtherPt(2)

        ' With AutoMaxDist, the shortest curve by arc length is swapped into slot 0 to be the
        ' first reference.
        If AutoMaxDist = True Then
            For ForLoopIndex = 0 To i
                ufSess.Curve.AskArcLength(ThisCurveApplied(ForLoopIndex), 0, 1, ModlUnits.ModlUnitsPart, DistOfTwoEndPt)
                If ForLoopIndex = 0 Then
                    TempCurveLen = DistOfTwoEndPt
                    MinLenCurveIndex = ForLoopIndex
                ElseIf TempCurveLen > DistOfTwoEndPt Then
                    TempCurveLen = DistOfTwoEndPt
                    MinLenCurveIndex = ForLoopIndex
                End If
            Next

            ' Swap; if slot 0 is already the shortest, it swaps with itself.
            MinLenCurveTag = ThisCurveApplied(0)
            ThisCurveApplied(0) = ThisCurveApplied(MinLenCurveIndex)
            ThisCurveApplied(MinLenCurveIndex) = MinLenCurveTag

        End If


        ufSess.Modl.AskCurveProps(ThisCurveApplied(0), 0.0, ThisCurvePtStar, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
        ufSess.Modl.AskCurveProps(ThisCurveApplied(0), 1.0, ThisCurvePtEnd, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
        ' DistOfTwoEndPt now holds the reference curve's length, which the loop below reads.
        If AutoMaxDist = True Then
            ufSess.Curve.AskArcLength(ThisCurveApplied(0), 0.0, 1.0, ModlUnits.ModlUnitsPart, DistOfTwoEndPt)
            MaxTrimDist = DistOfTwoEndPt

        End If

        ' Without AutoMaxDist, the fixed MaxTrimDistTolerance limits every gap.
        MaxDist = MaxTrimDistTolerance
        Try
            Do While i >= 1

                For ForLoopIndex = 1 To i
                    ' With AutoMaxDist, the limit is 0.48 × the shorter of the reference and
                    ' candidate lengths: for lengths 10 and 4 it is 1.92, so a 1.5 gap is trimmed
                    ' and a 2.5 gap is not.
                    If AutoMaxDist = True Then
                        ufSess.Curve.AskArcLength(ThisCurveApplied(ForLoopIndex), 0, 1, ModlUnits.ModlUnitsPart, TempCurveLen)
                        MaxTrimDist = DistOfTwoEndPt
                        If MaxTrimDist > TempCurveLen Then
                            MaxTrimDist = TempCurveLen
                        End If
                        MaxDist = 0.48 * MaxTrimDist
                    End If
                    ufSess.Modl.AskCurveProps(ThisCurveApplied(ForLoopIndex), 0.0, ThisCurvePtOther, Vect_t, Accel, Torsion, Radius, ThisCurveLen)

                    ' Candidate start against reference start; a match sets FindOneTrimCurve, the
                    ' flag for the reference's start side.
                    TwoPtDist = DistOfTwoPt(ThisCurvePtOther, ThisCurvePtStar)
                    If TwoPtDist <= MaxDist And Math.Round(TwoPtDist, PtDigit) <> 0 Then
                        TrimCurvePt(0) = ThisCurvePtStar(0)
                        TrimCurvePt(1) = ThisCurvePtStar(1)
                        TrimCurvePt(2) = ThisCurvePtStar(2)
                        TrimCurve_Tag = ThisCurveApplied(ForLoopIndex)

                        TrimCurveOtherPt(0) = ThisCurvePtOther(0)
                        TrimCurveOtherPt(1) = ThisCurvePtOther(1)
                        TrimCurveOtherPt(2) = ThisCurvePtOther(2)
                        TrimCurveAndBound(TheChainTolearnce, ThisDistTol, ThisAngleTol, ThisCurveApplied(0), TrimCurvePt, TrimCurve_Tag, TrimCurveOtherPt)
                        FindOneTrimCurve = True

                    End If

                    ' Candidate start against reference end; a match sets FindOtherTrimCurve, the
                    ' flag for the reference's end side.
                    TwoPtDist = DistOfTwoPt(ThisCurvePtOther, ThisCurvePtEnd)
                    If TwoPtDist <= MaxDist And Math.Round(TwoPtDist, PtDigit) <> 0 Then
                        TrimCurvePt(0) = ThisCurvePtEnd(0)
                        TrimCurvePt(1) = ThisCurvePtEnd(1)
                        TrimCurvePt(2) = ThisCurvePtEnd(2)

                        TrimCurve_Tag = ThisCurveApplied(ForLoopIndex)
                        TrimCurveOtherPt(0) = ThisCurvePtOther(0)
                        TrimCurveOtherPt(1) = ThisCurvePtOther(1)
                        TrimCurveOtherPt(2) = ThisCurvePtOther(2)
                        TrimCurveAndBound(TheChainTolearnce, ThisDistTol, ThisAngleTol, ThisCurveApplied(0), TrimCurvePt, TrimCurve_Tag, TrimCurveOtherPt)
                        FindOtherTrimCurve = True

                    End If




                    ' The same two tests with the candidate's end point, setting the same side
                    ' flags.
                    ufSess.Modl.AskCurveProps(ThisCurveApplied(ForLoopIndex), 1.0, ThisCurvePtOther, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                    TwoPtDist = DistOfTwoPt(ThisCurvePtOther, ThisCurvePtStar)
                    If TwoPtDist <= MaxDist And Math.Round(TwoPtDist, PtDigit) <> 0 Then
                        TrimCurvePt(0) = ThisCurvePtStar(0)
                        TrimCurvePt(1) = ThisCurvePtStar(1)
                        TrimCurvePt(2) = ThisCurvePtStar(2)
                        TrimCurve_Tag = ThisCurveApplied(ForLoopIndex)
                        TrimCurveOtherPt(0) = ThisCurvePtOther(0)
                        TrimCurveOtherPt(1) = ThisCurvePtOther(1)
                        TrimCurveOtherPt(2) = ThisCurvePtOther(2)
                        TrimCurveAndBound(TheChainTolearnce, ThisDistTol, ThisAngleTol, ThisCurveApplied(0), TrimCurvePt, TrimCurve_Tag, TrimCurveOtherPt)
                        FindOneTrimCurve = True

                    End If

                    TwoPtDist = DistOfTwoPt(ThisCurvePtOther, ThisCurvePtEnd)
                    If TwoPtDist <= MaxDist And Math.Round(TwoPtDist, PtDigit) <> 0 Then
                        TrimCurvePt(0) = ThisCurvePtEnd(0)
                        TrimCurvePt(1) = ThisCurvePtEnd(1)
                        TrimCurvePt(2) = ThisCurvePtEnd(2)

                        TrimCurve_Tag = ThisCurveApplied(ForLoopIndex)
                        TrimCurveOtherPt(0) = ThisCurvePtOther(0)
                        TrimCurveOtherPt(1) = ThisCurvePtOther(1)
                        TrimCurveOtherPt(2) = ThisCurvePtOther(2)
                        TrimCurveAndBound(TheChainTolearnce, ThisDistTol, ThisAngleTol, ThisCurveApplied(0), TrimCurvePt, TrimCurve_Tag, TrimCurveOtherPt)
                        FindOtherTrimCurve = True

                    End If

                    ' Once both reference ends have been trimmed, the scan stops and the remaining
                    ' candidates are not tested against this reference.
                    If FindOneTrimCurve = True And FindOtherTrimCurve = True Then
                        Exit For
                    End If
                Next


                ' The reference is done: the last pool curve overwrites it and the pool shrinks by
                ' one.
                ThisCurveApplied(0) = ThisCurveApplied(i)
                i = i - 1
                FindOneTrimCurve = False
                FindOtherTrimCurve = False

                ' The shortest remaining curve becomes the next reference, as before the loop.
                If AutoMaxDist = True Then
                    For ForLoopIndex = 0 To i
                        ufSess.Curve.AskArcLength(ThisCurveApplied(ForLoopIndex), 0, 1, ModlUnits.ModlUnitsPart, DistOfTwoEndPt)
                        If ForLoopIndex = 0 Then
                            TempCurveLen = DistOfTwoEndPt
                            MinLenCurveIndex = ForLoopIndex
                        ElseIf TempCurveLen > DistOfTwoEndPt Then
                            TempCurveLen = DistOfTwoEndPt
                            MinLenCurveIndex = ForLoopIndex
                        End If
                    Next

                    MinLenCurveTag = ThisCurveApplied(0)
                    ThisCurveApplied(0) = ThisCurveApplied(MinLenCurveIndex)
                    ThisCurveApplied(MinLenCurveIndex) = MinLenCurveTag

                End If
                ' End points are read fresh for each new reference, after the trims made while
                ' earlier references were processed.
                ufSess.Modl.AskCurveProps(ThisCurveApplied(0), 0.0, ThisCurvePtStar, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                ufSess.Modl.AskCurveProps(ThisCurveApplied(0), 1.0, ThisCurvePtEnd, Vect_t, Accel, Torsion, Radius, ThisCurveLen)
                If AutoMaxDist = True Then
                    ufSess.Curve.AskArcLength(ThisCurveApplied(0), 0.0, 1.0, ModlUnits.ModlUnitsPart, DistOfTwoEndPt)
                    MaxTrimDist = DistOfTwoEndPt

                End If
            Loop
        Catch ex As Exception
            ' Any exception ends the whole pass. No trims are undone here, and the error text is
            ' shown with a prefix.
            MsgBox("自动修剪时，出现如下错误：" + vbCrLf + vbCrLf + ex.ToString)
        End Try
    End Sub

End Module
