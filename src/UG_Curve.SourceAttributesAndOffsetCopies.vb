' Deletes NX objects under a visible undo mark, rotates curves through the UF transform API,
' stores a text file as chunked string attributes on a curve and reads it back, and builds a pair
' of offset curves on either side of a curve chain. The two attribute routines share a naming
' scheme: chunks titled AttribNameBase_0, _1, … plus an integer attribute AttribNum holding the
' last chunk index, which is -1 for empty text. TwoTimesOffsetCurve copies the input curves twice
' and hands each copy to CreatOffsetCurveSubProgram. That routine deletes the curves it is given,
' and inside its main block it reports failure through the module flag ProgramRunContinue instead
' of throwing. Option Strict Off lets NXObjectManager.Get results be assigned straight to Curve
' and Point variables.
Option Compare Text
Option Strict Off
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.Assemblies

Partial Module UG_Curve

    ''' <summary>
    ''' Cuts the caller's array down to ThisIndex + 1 elements and deletes those objects under one
    ''' visible undo mark. The array is ByRef, so the caller also sees the resize. For example,
    ''' ThisIndex 2 on a five-element array deletes only elements 0 to 2.
    ''' </summary>
    Private Sub DeleteTheWasterObject(ByRef ThisTotalObj As NXObject(), ByVal ThisIndex As Integer)
        TheSess.UpdateManager.InterpartDelay = True

        Dim Id0 As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "删除")
        ' ReDim Preserve keeps elements 0..ThisIndex. A ThisIndex past the current end pads the
        ' array with Nothing entries.
        ReDim Preserve ThisTotalObj(ThisIndex)
        TheSess.UpdateManager.AddObjectsToDeleteList(ThisTotalObj)
        TheSess.UpdateManager.DoUpdate(Id0)
    End Sub

    ''' <summary>
    ''' Builds a rotation of ThisAngle about the axis through ThisOrginiPt along ThisDirection, then
    ''' applies it to all tags in ThisCurveTag.
    ''' </summary>
    Public Sub RotationMoveCharCurve(ByRef ThisCurveTag As Tag(), ByVal ThisOrginiPt() As Double, ByVal ThisDirection() As Double, ByVal ThisAngle As Double)
        Dim NumberOfObject As Integer = ThisCurveTag.Length - 1
        Dim ThisCurve(NumberOfObject) As Curve
        Dim ThisObjectTag(NumberOfObject) As Tag

        Dim Count As Integer = NumberOfObject + 1
        ' In the UF transform call, 1 moves the original objects instead of copying them, so the
        ' input curves themselves end up rotated.
        Dim DisplacementOption As Integer = 1
        Dim TranformOption As Integer = 0

        ' TranformOption 0 keeps each object on its original layer, and this 2 switches trace
        ' curves off.
        Dim ThisOption As Integer = 2

        Dim Matrix(11) As Double '// array of size 12
        Dim newTag As Tag = NXOpen.Tag.Null
        Dim status As Integer = 1

        ufSess.Trns.CreateRotationMatrix(ThisOrginiPt, ThisDirection, ThisAngle, Matrix, status)
        ' A nonzero status means the rotation matrix was not built, so nothing is transformed and
        ' no message appears.
        If status = 0 Then
            ufSess.Trns.TransformObjects(Matrix, ThisCurveTag, Count, DisplacementOption, TranformOption, ThisOption, ThisObjectTag, newTag, status)
            ' Shows the transform status in a modal box on every successful matrix build, which
            ' pauses the caller until it is dismissed.
            MsgBox("status=" + status.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Deletes every object in the array as one update under a visible undo mark. The Body overload
    ''' below repeats the same steps for bodies.
    ''' </summary>
    Public Sub DeleteSpecifyNXObject(ByRef ThisNXObject() As NXObject)
        TheSess.UpdateManager.InterpartDelay = True
        Dim id0 As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "删除")
        TheSess.UpdateManager.AddObjectsToDeleteList(ThisNXObject)
        TheSess.UpdateManager.DoUpdate(id0)
    End Sub

    Public Sub DeleteSpecifyNXObject(ByRef ThisNXObject() As Body)
        TheSess.UpdateManager.InterpartDelay = True
        Dim id0 As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "删除")
        TheSess.UpdateManager.AddObjectsToDeleteList(ThisNXObject)
        TheSess.UpdateManager.DoUpdate(id0)
    End Sub

    ''' <summary>
    ''' Rebuilds the text stored by SendSourceFileToCurveAttribute and writes it to ThisFileName.
    ''' Returns False on any exception, including a missing attribute or an unreadable tag, and the
    ''' Finally block always closes the writer.
    ''' </summary>
    Public Function ReadCurveAttributeSaveToSourceFile(ByVal ThisCurveTag As NXOpen.Tag, ByVal ThisFileName As String, ByVal AttribNameBase As String, ByVal AttribNum As String, ByVal ThisEncoding As System.Text.Encoding) As Boolean
        Dim ThisString As String = ""
        Dim NumberOfString As Integer
        Dim IndexString As Integer
        Dim ThisNXObject As NXOpen.NXObject
        Dim writer As System.IO.StreamWriter = Nothing
        Try
            ' Append is False, so the file is truncated at once. It stays empty if the attribute
            ' reads below fail.
            writer = New System.IO.StreamWriter(ThisFileName, False, ThisEncoding)
            ThisNXObject = NXObjectManager.Get(ThisCurveTag)
            ' Index -1 reads a non-array attribute. The value is the last chunk index, not the
            ' chunk count.
            NumberOfString = ThisNXObject.GetUserAttribute(AttribNum, NXOpen.NXObject.AttributeType.Integer, -1).IntegerValue
            ' With AttribNum = 2, chunks _0, _1 and _2 are concatenated in order. A stored -1
            ' skips the loop.
            For IndexString = 0 To NumberOfString
                ThisString += ThisNXObject.GetUserAttribute(AttribNameBase + "_" + IndexString.ToString, NXObject.AttributeType.String, -1).StringValue
            Next
            ' An empty stored text (count -1) writes nothing but still returns True, leaving an
            ' empty file.
            If NumberOfString >= 0 Then
                writer.Write(ThisString)
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            If writer IsNot Nothing Then writer.Close()
        End Try
    End Function

    Public Sub SendSourceFileToCurveAttribute(ByVal ThisCurveTag As NXOpen.Tag, ByVal ThisFileName As String, ByVal AttribNameBase As String, ByVal AttribNum As String, ByVal ThisEncoding As System.Text.Encoding)
        ' DrawTextReallyNow is a module-wide switch; when it is False, no attributes are written
        ' at all.
        If DrawTextReallyNow = False Then Exit Sub
        Dim ReadFromFileString As String = ""
        Dim ReadFromFileStringLength As Integer
        Dim NumberOfString As Integer = -1
        Dim ThisNXObject As NXOpen.NXObject
        Dim ThisAttribInfo As NXObject.AttributeInformation = Nothing
        ' Each string attribute holds at most 18000 characters, so longer text is split across
        ' several numbered attributes.
        Dim LengthOfAttributeString As Integer = 18000
        ' Exceptions are swallowed silently. A failure partway can leave new chunk attributes
        ' written while the old count attribute still stands.
        Try
            ThisNXObject = NXObjectManager.Get(ThisCurveTag)
            Dim reader As New System.IO.StreamReader(ThisFileName, ThisEncoding)
            ReadFromFileString = reader.ReadToEnd()
            reader.Close()
            ReadFromFileStringLength = ReadFromFileString.Length
            ' ThisAttribInfo is reused for every chunk and for the count, so Title, Type and value
            ' are reset before each SetUserAttribute call.
            ThisAttribInfo.Array = False
            ThisAttribInfo.Type = NXObject.AttributeType.String
            ' Trace for 40000 characters: chunk 0 takes 18000, leaving 22000; chunk 1 takes 18000,
            ' leaving 4000; chunk 2 takes the last 4000 and the loop exits with NumberOfString =
            ' 2.
            While ReadFromFileString <> ""
                NumberOfString += 1
                If ReadFromFileStringLength <= LengthOfAttributeString Then
                    ThisAttribInfo.Title = AttribNameBase + "_" + NumberOfString.ToString
                    ThisAttribInfo.StringValue = ReadFromFileString
                    ' Update.Option.Later defers the model update instead of triggering one per
                    ' chunk.
                    ThisNXObject.SetUserAttribute(ThisAttribInfo, NXOpen.Update.Option.Later)
                    Exit While
                Else
                    ThisAttribInfo.Title = AttribNameBase + "_" + NumberOfString.ToString
                    ThisAttribInfo.StringValue = ReadFromFileString.Substring(0, LengthOfAttributeString)
                    ThisNXObject.SetUserAttribute(ThisAttribInfo, NXOpen.Update.Option.Later)
                    ReadFromFileString = ReadFromFileString.Substring(LengthOfAttributeString)
                    ReadFromFileStringLength = ReadFromFileString.Length
                End If
            End While
            ' The count is stored last, as an integer holding the last chunk index. An empty file
            ' never enters the loop, so it stores -1, which the reader treats as no text.
            ThisAttribInfo.Type = NXObject.AttributeType.Integer
            ThisAttribInfo.Title = AttribNum
            ThisAttribInfo.IntegerValue = NumberOfString
            ThisNXObject.SetUserAttribute(ThisAttribInfo, NXOpen.Update.Option.Later)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Produces two offset curve sets, at -ThisOffsetValue/2 and +ThisOffsetValue/2, from separate
    ''' copies of the input. The original curves are left in place. For example, ThisOffsetValue 4
    ''' gives offsets of -2 and +2, so the two results lie 4 apart.
    ''' </summary>
    Public Sub TwoTimesOffsetCurve(ByRef ThisCurveTag As Tag(), ByRef OutOffsetCurve1 As Tag(), ByRef OutOffsetCurve2 As Tag(), ByVal ThisOffsetValue As Double, ByVal ThisTolearnce As Double, ByVal OffsetExtensionValue As Double, ByVal OffsetPointValue() As Double, ByVal RoughOffset_This As Boolean)
        Dim NumberOfCurve As Integer = ThisCurveTag.Length - 1
        Dim i As Integer
        Dim ThisCurve(NumberOfCurve) As Curve
        Dim ThisCurveTagCopy(NumberOfCurve) As Tag
        Dim Count As Integer = NumberOfCurve + 1
        ' 2 makes the transform create copies, whose tags are written into ThisCurveTagCopy.
        Dim DisplacementOption As Integer = 2
        Dim TranformOption As Integer = 0

        Dim ThisOption As Integer = 2

        Dim Matrix(11) As Double '// array of size 12
        Dim newTag As Tag = NXOpen.Tag.Null
        Dim status As Integer = 0

        Dim MoveTranslation(2) As Double
        MoveTranslation(0) = 0
        MoveTranslation(1) = 0
        MoveTranslation(2) = 0
        ' A zero translation gives an identity matrix, so the copies sit exactly on the originals.
        ufSess.Trns.CreateTranslationMatrix(MoveTranslation, Matrix)
        ufSess.Trns.TransformObjects(Matrix, ThisCurveTag, Count, DisplacementOption, TranformOption, ThisOption, ThisCurveTagCopy, newTag, status)

        For i = 0 To NumberOfCurve
            ThisCurve(i) = NXObjectManager.Get(ThisCurveTagCopy(i))
        Next

        Try
            ' CreatOffsetCurveSubProgram deletes the curves passed to it, which is why a fresh
            ' copy is made for each offset.
            CreatOffsetCurveSubProgram(ThisCurve, ThisTolearnce, -0.5 * ThisOffsetValue, OutOffsetCurve1, OffsetExtensionValue, OffsetPointValue, RoughOffset_This)
        Catch ex As Exception
            ProgramRunContinue = False
        End Try

        Try
            ' The sub may clear ProgramRunContinue itself without throwing, so the flag is checked
            ' here as well as in the Catch. On failure, the leftover copies are removed and the
            ' second offset is skipped.
            If ProgramRunContinue = False Then
                DeleteCurveWhenError(ThisCurveTagCopy, ThisCurveTagCopy.Length - 1)
                Exit Sub
            End If
        Catch
        End Try

        ' Fresh arrays are allocated so the second copy operation fills new tag slots rather than
        ' reusing the first copies' tags, which were consumed by the first offset.
        ThisCurve = Nothing
        ReDim ThisCurve(NumberOfCurve)
        ThisCurveTagCopy = Nothing
        ReDim ThisCurveTagCopy(NumberOfCurve)

        ' Reuses the same identity matrix to make a second set of copies.
        ufSess.Trns.TransformObjects(Matrix, ThisCurveTag, Count, DisplacementOption, TranformOption, ThisOption, ThisCurveTagCopy, newTag, status)
        For i = 0 To NumberOfCurve
            ThisCurve(i) = NXObjectManager.Get(ThisCurveTagCopy(i))
        Next

        Try
            CreatOffsetCurveSubProgram(ThisCurve, ThisTolearnce, 0.5 * ThisOffsetValue, OutOffsetCurve2, OffsetExtensionValue, OffsetPointValue, RoughOffset_This)
        Catch ex As Exception
            ProgramRunContinue = False
        End Try

        Try
            If ProgramRunContinue = False Then
                DeleteCurveWhenError(ThisCurveTagCopy, ThisCurveTagCopy.Length - 1)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds one non-associative distance offset of the given curves and returns the tags of the
    ''' committed objects in OutOffsetCurveTag. It then deletes the input curves. If the main block
    ''' fails, it sets ProgramRunContinue to False, destroys the builder and rolls back to the undo
    ''' mark taken at entry.
    ''' </summary>
    Public Sub CreatOffsetCurveSubProgram(ByVal ThisCurve() As Curve, ByVal OffsetTolerance As Double, ByVal OffsetValue As Double, ByRef OutOffsetCurveTag() As Tag, ByVal OffsetExtensionValue As Double, ByVal OffsetPointValue() As Double, ByVal RoughOffset_This As Boolean)
        Dim CreateObjects() As NXObject = Nothing
        Dim offsetCurveBuilder1 As Features.OffsetCurveBuilder
        offsetCurveBuilder1 = TheWorkPart.Features.CreateOffsetCurveBuilder(nullNXOpen_Features_Feature)
        Dim NumberOfCurve As Integer = ThisCurve.Length - 1
        Dim i As Integer
        Dim ThisCurveNXObject(NumberOfCurve) As NXObject
        Dim NullTag As Tag
        ' The caller's tolerance is scaled by the module value OffsetTolearnceScale before it is
        ' applied to every tolerance setting below.
        Dim ThisTolerance As Double = OffsetTolearnceScale * OffsetTolerance
        ' ThisId marks the state before the offset so that the error path can update back to it.
        Dim ThisId As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "DeleteMark")

        For i = 0 To NumberOfCurve
            ThisCurveNXObject(i) = ThisCurve(i)
        Next

        offsetCurveBuilder1.InputCurvesOptions.Associative = False
        offsetCurveBuilder1.Tolerance = ThisTolerance
        ' The distance is set both as the expression text and as the numeric value so the two
        ' agree.
        offsetCurveBuilder1.OffsetDistance.RightHandSide = OffsetValue.ToString
        offsetCurveBuilder1.OffsetDistance.Value = OffsetValue
        Dim NewSpline_Degree As Integer = TheSpline_Degree
        ' The maximum fit degree is raised to at least 3. CurveFitData.Degree further down still
        ' uses TheSpline_Degree unclamped.
        If NewSpline_Degree < 3 Then
            NewSpline_Degree = 3
        End If
        offsetCurveBuilder1.CurveFitMethod.MaximumDegree = NewSpline_Degree

        offsetCurveBuilder1.RoughOffset = RoughOffset_This
        offsetCurveBuilder1.Type = NXOpen.Features.OffsetCurveBuilder.Types.Distance
        offsetCurveBuilder1.CurveFitMethod.FitOption = NXOpen.GeometricUtilities.CurveFitOptions.FitMethod.ByDegree


        ' A non-negative OffsetExtensionValue extends the offset ends, and a negative one trims by
        ' limits. The value itself is not otherwise used here.
        If OffsetExtensionValue >= 0 Then
            offsetCurveBuilder1.TrimMethod = Features.OffsetCurveBuilder.TrimOption.CurveExtension
        Else
            offsetCurveBuilder1.TrimMethod = Features.OffsetCurveBuilder.TrimOption.ByLimits
        End If

        offsetCurveBuilder1.CurvesToOffset.DistanceTolerance = ThisTolerance
        ' Each chaining tolerance is set to 95% of the matching distance tolerance, keeping it
        ' just below it.
        offsetCurveBuilder1.CurvesToOffset.ChainingTolerance = 0.95 * ThisTolerance

        offsetCurveBuilder1.CurveFitData.Tolerance = ThisTolerance
        offsetCurveBuilder1.LawControl.AlongSpineData.Spine.DistanceTolerance = ThisTolerance
        offsetCurveBuilder1.LawControl.AlongSpineData.Spine.ChainingTolerance = 0.95 * ThisTolerance
        offsetCurveBuilder1.LawControl.LawCurve.DistanceTolerance = ThisTolerance
        offsetCurveBuilder1.LawControl.LawCurve.ChainingTolerance = 0.95 * ThisTolerance
        ' The builder retains the inputs, and the method deletes them explicitly after commit.
        offsetCurveBuilder1.InputCurvesOptions.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Retain
        offsetCurveBuilder1.NumberOfCopies = 1
        offsetCurveBuilder1.CurveFitData.CurveJoinMethod = GeometricUtilities.CurveFitData.Join.No
        offsetCurveBuilder1.CurveFitData.IsAdvancedFit = True
        offsetCurveBuilder1.CurveFitData.FitMethod = GeometricUtilities.CurveFitData.Method.ByTarget
        offsetCurveBuilder1.CurveFitData.Degree = TheSpline_Degree

        Try
            Dim ThisOffsetPointValue(2) As Double
            ThisOffsetPointValue(0) = OffsetPointValue(0)
            ThisOffsetPointValue(1) = OffsetPointValue(1)
            ThisOffsetPointValue(2) = OffsetPointValue(2)
            ' The offset point is copied so the caller's array is not changed by MapWCS_to_ACS. A
            ' temporary UF point made from it becomes the smart point that fixes the offset plane
            ' and side.
            MapWCS_to_ACS(ThisOffsetPointValue)
            ufSess.Curve.CreatePoint(ThisOffsetPointValue, NullTag)
            Dim PositivePoint As Point = Nothing
            PositivePoint = NXOpen.Utilities.NXObjectManager.Get(NullTag)
            Dim nullPoint As NXOpen.Xform = Nothing
            offsetCurveBuilder1.PointOnOffsetPlane = TheWorkPart.Points.CreatePoint(PositivePoint, nullPoint, NXOpen.SmartObject.UpdateOption.AfterParentBody)

            ' The dumb-curve rule is stored in the module-level curveDumbRulePublic, so it stays
            ' reachable after this call.
            curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(ThisCurve)

            offsetCurveBuilder1.CurvesToOffset.AllowSelfIntersection(False)
            offsetCurveBuilder1.LawControl.AlongSpineData.SetFeatureSpine(offsetCurveBuilder1.CurvesToOffset)
            Dim selectionIntentRuleArray1 As NXOpen.SelectionIntentRule() = New NXOpen.SelectionIntentRule(0) {}
            selectionIntentRuleArray1(0) = curveDumbRulePublic
            Dim nullTaggedObject As NXObject = Nothing
            Dim ZeroOffsetPointValue(2) As Double
            ZeroOffsetPointValue(0) = 0
            ZeroOffsetPointValue(1) = 0
            ' The section help point keeps only the offset point's Z value, with X and Y set to 0,
            ' and passes through the same mapping.
            ZeroOffsetPointValue(2) = OffsetPointValue(2)
            MapWCS_to_ACS(ZeroOffsetPointValue)
            offsetCurveBuilder1.CurvesToOffset.AddToSection(selectionIntentRuleArray1, ThisCurve(0), nullTaggedObject, nullTaggedObject, New NXOpen.Point3d(ZeroOffsetPointValue(0), ZeroOffsetPointValue(1), ZeroOffsetPointValue(2)), NXOpen.Section.Mode.Create, False)

            offsetCurveBuilder1.CommitFeature()
            CreateObjects = offsetCurveBuilder1.GetCommittedObjects
            Try
                ' Each committed object's tag is collected and recolored. A failure here only
                ' shows a warning box, and the input curves are still deleted.
                OutOffsetCurveTag = Nothing
                Dim NumberTest As Integer = CreateObjects.Length - 1
                ReDim OutOffsetCurveTag(NumberTest)
                For i = 0 To NumberTest
                    OutOffsetCurveTag(i) = CreateObjects(i).Tag
                    SetColorOnly(OutOffsetCurveTag(i))
                Next
            Catch ex As Exception
                MsgBox("提取偏置曲线报警！  " + ex.ToString)
            End Try
            offsetCurveBuilder1.Destroy()

            Try
                TheSess.UpdateManager.InterpartDelay = True
                Dim id0 As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "删除")
                ' Deletes the input curves under a new undo mark. In TwoTimesOffsetCurve, these
                ' are the temporary copies.
                TheSess.UpdateManager.AddObjectsToDeleteList(ThisCurveNXObject)
                TheSess.UpdateManager.DoUpdate(id0)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' The error is reported through the flag, not rethrown, so the caller's Catch does not
            ' see it.
            ProgramRunContinue = False

            Try
                offsetCurveBuilder1.Destroy()
            Catch
            End Try

            Try
                TheSess.UpdateManager.InterpartDelay = True
                ' Deletes whatever was committed before the failure and updates back to the mark
                ' taken at entry.
                TheSess.UpdateManager.AddObjectsToDeleteList(CreateObjects)
                TheSess.UpdateManager.DoUpdate(ThisId)
            Catch
            End Try
        Finally
            ' The temporary UF point is deleted on both the success and the failure path, since
            ' the offset plane uses the smart point built from it.
            ufSess.Obj.DeleteObject(NullTag)
        End Try
    End Sub

End Module
