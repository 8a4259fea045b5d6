' Works out the radius a circular text part sits at and saves or restores the list of tire side
' faces linked to a text group. GetNowTextPartRadius reads and writes module-level state:
' CurrentBox, TheTextFormatParam, the PartHigthN heights, the Radius_N slots and RotateRadius. The
' face pair works through NX user attributes on a Group. The save routine writes a highest face
' index plus one handle string per face, and the get routine reads the same attribute names back
' and turns the handles into tags.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Drafting
Imports NXOpenUI

Partial Module Module_CreatCurve

    ''' <summary>
    ''' Applies only when the current box (2 to 10) has relative radius switched on in the previous
    ''' TheTextFormatParam entry. The radius is the reference part radius plus DelatRadius, moved by
    ''' half the reference part height and half this part's height. The result goes to both Radius_N
    ''' for that box and the ByRef argument.
    ''' </summary>
    Public Sub GetNowTextPartRadius(ByRef ThisNowTextPartRadius As Double)

        ' TheTextFormatParam is offset by one from the box number, so box 2 reads element 1 and
        ' box 10 reads element 9. GetRefPartRadiusAndHeight2 is given the box number itself.
        If CurrentBox = 2 AndAlso TheTextFormatParam(1).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(2, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(1).DelatRadius
            ' A negative DelatRadLocation lowers the radius by half the reference height and a
            ' positive one raises it; zero leaves it alone.
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            ' DelatThisRadLocation works the other way, using this box's own height. Example:
            ' reference radius 100, DelatRadius 5, reference height 8, DelatRadLocation 1,
            ' PartHigth2 6, DelatThisRadLocation -1 gives 100+5+4+3 = 112.
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth2
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth2
            End If
            ' Keeps the computed radius in the slot for box 2 so it can be read later without
            ' working it out again.
            Radius_2 = RotateRadius
        End If

        ' Box 3 repeats the box 2 steps but uses PartHigth3 and stores into Radius_3; each later
        ' block follows the same pattern with its own height and slot.
        If CurrentBox = 3 AndAlso TheTextFormatParam(2).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(3, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(2).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth3
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth3
            End If
            Radius_3 = RotateRadius
        End If

        If CurrentBox = 4 AndAlso TheTextFormatParam(3).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(4, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(3).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth4
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth4
            End If
            Radius_4 = RotateRadius
        End If

        ' At most one of these blocks runs per call, since each one tests a different CurrentBox
        ' value.
        If CurrentBox = 5 AndAlso TheTextFormatParam(4).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(5, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(4).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth5
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth5
            End If
            Radius_5 = RotateRadius
        End If

        If CurrentBox = 6 AndAlso TheTextFormatParam(5).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(6, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(5).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth6
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth6
            End If
            Radius_6 = RotateRadius
        End If

        ' To change the offset rules, every block from box 2 to box 10 must be edited the same
        ' way, or the boxes will place text differently.
        If CurrentBox = 7 AndAlso TheTextFormatParam(6).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(7, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(6).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth7
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth7
            End If
            Radius_7 = RotateRadius
        End If

        If CurrentBox = 8 AndAlso TheTextFormatParam(7).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(8, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(7).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth8
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth8
            End If
            Radius_8 = RotateRadius
        End If

        If CurrentBox = 9 AndAlso TheTextFormatParam(8).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(9, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(8).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth9
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth9
            End If
            Radius_9 = RotateRadius
        End If

        If CurrentBox = 10 AndAlso TheTextFormatParam(9).UseRelativeRadius Then
            GetRefPartRadiusAndHeight2(10, RefPartRadius, RefPartHeight)
            RotateRadius = RefPartRadius + TheTextFormatParam(9).DelatRadius
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
                RotateRadius = RotateRadius - 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
                RotateRadius = RotateRadius + 0.5 * RefPartHeight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                RotateRadius = RotateRadius + 0.5 * PartHigth10
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                RotateRadius = RotateRadius - 0.5 * PartHigth10
            End If
            Radius_10 = RotateRadius
        End If
        ' When no block ran (box 1, a box above 10, or relative radius off), this returns whatever
        ' RotateRadius already held from earlier work.
        ThisNowTextPartRadius = RotateRadius

    End Sub

    ''' <summary>
    ''' A plain 3D coordinate triple passed by value.
    ''' </summary>
    Structure PointCoordStructure
        Public x As Double
        Public y As Double
        Public z As Double
    End Structure

    ''' <summary>
    ''' Pairs a move distance along an arc with a flag marking the entry for removal.
    ''' </summary>
    Structure HzkMoveDataStruct
        Public MoveArcLen As Double
        Public DeleteThisHole As Boolean
    End Structure

    ''' <summary>
    ''' Groups arrays of curve tags with their names, display properties, and colours and names both
    ''' at the start and when selected, alongside one Index value.
    ''' </summary>
    Structure CurveLineStruct
        Public Index As Integer
        Public CurveTag() As Tag
        Public Name() As String
        Public DisplayProps() As UF.UFObj.DispProps
        Public IniColor() As Integer
        Public SelectedColor() As Integer
        Public SelectedName() As String
    End Structure

    ''' <summary>
    ''' ThisFaceIndex is the highest used index, not a count, so ThisFaceTag must have at least
    ''' ThisFaceIndex+1 entries. GetNowTireFaceAttribStringToGroup reads the data back using the
    ''' same attribute titles.
    ''' </summary>
    Public Sub SaveNowTireFaceAttribStringToGroup(ByVal ThisTextGroup As NXOpen.Group, ByVal ThisFaceTag() As NXOpen.Tag, ByVal ThisFaceIndex As Integer)

        ' A negative index writes nothing, so attributes from an earlier save stay on the group.
        If ThisFaceIndex >= 0 Then
            ' TheAttribInfo is a shared module-level structure. Title and StringValue are set
            ' again before each SetUserAttribute so no value carries over from the last write.
            TheAttribInfo.Title = "TheNowTireSideFaceIndex"
            TheAttribInfo.StringValue = ThisFaceIndex.ToString()
            ThisTextGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

            Dim FaceHandleStr As String = ""
            ' The loop runs to ThisFaceIndex inclusive, so index 2 writes handles 0, 1 and 2.
            For ii As Integer = 0 To ThisFaceIndex
                ufSess.Tag.AskHandleFromTag(ThisFaceTag(ii), FaceHandleStr)
                ' Every occurrence of the display part name in the handle is replaced by the fixed
                ' name VelmeVikTemp.prt before it is stored.
                FaceHandleStr = FaceHandleStr.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
                TheAttribInfo.Title = "TheNowFaceHandle_" + ii.ToString()
                TheAttribInfo.StringValue = FaceHandleStr
                ThisTextGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            Next
        End If

    End Sub

    ''' <summary>
    ''' If the group has no index attribute, both ByRef arguments are left as the caller passed
    ''' them.
    ''' </summary>
    Public Sub GetNowTireFaceAttribStringToGroup(ByVal ThisTextGroup As NXOpen.Group, ByRef ThisFaceTag() As NXOpen.Tag, ByRef ThisFaceIndex As Integer)

        If ThisTextGroup.HasUserAttribute("TheNowTireSideFaceIndex", NXObject.AttributeType.String, -1) = True Then
            ThisFaceIndex = -1
            ' The stored text goes through CInt, so a value that is not numeric raises an
            ' exception here.
            ThisFaceIndex = CInt(ThisTextGroup.GetUserAttribute("TheNowTireSideFaceIndex", NXObject.AttributeType.String, -1).StringValue)
            If ThisFaceIndex >= 0 Then
                ' Sizes the array to the stored count; surviving faces are packed at the front as
                ' they are found.
                ReDim ThisFaceTag(ThisFaceIndex)
                Dim TempFaceIndex As Integer = -1
                Dim TempFaceTag As Tag = 0
                For ii As Integer = 0 To ThisFaceIndex
                    TempFaceTag = 0
                    TempFaceTag = GetTagFromHandleStr(ThisTextGroup.GetUserAttribute("TheNowFaceHandle_" & ii.ToString(), NXObject.AttributeType.String, -1).StringValue)
                    ' Only tags that resolve to live objects are kept, so faces deleted since the
                    ' save are dropped and the list shrinks.
                    If ufSess.Obj.AskStatus(TempFaceTag) = UFConstants.UF_OBJ_ALIVE Then
                        TempFaceIndex += 1
                        ThisFaceTag(TempFaceIndex) = TempFaceTag
                    End If
                Next

                ' Example: stored index 2 with the middle face deleted leaves [face0, face2] and
                ' index 1. If no face survives, the index is -1 and the array keeps its full size
                ' with unfilled entries.
                ThisFaceIndex = -1
                If TempFaceIndex >= 0 Then
                    ReDim Preserve ThisFaceTag(TempFaceIndex)
                    ThisFaceIndex = TempFaceIndex
                End If

            End If

        End If

    End Sub

End Module
