' Tracks a coordinate system tied to an arc used for arc text, wraps the NX interactive selection
' dialogs, and sets up work-part drafting and session state. GetNewWcsByArcText compares an arc's
' current start, mid, end and center points with copies stored as string attributes on the arc.
' When the arc has moved, it builds a temporary WCS on the arc and maps stored relative points
' back to absolute coordinates. It publishes the results through the shared Reposition* globals
' and the RepositionArcTextWcs_ID flag. SetArcTextWcs builds a WCS from the module-level
' WcsMatrixVect_x, WcsMatrixVect_y and TheArcTextWcsOri values. Each selection function locks NX
' UI access, shows a status prompt, runs a SelectionManager dialog and releases the lock in a
' Finally block, while PreSetIniPublicValue fills work-part globals such as TheWorkPart that
' SetDraftDate reads.
Option Compare Text
Option Strict Off
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.BlockStyler
Imports System.IO
Imports System.Math


Partial Module gate


    ''' <summary>
    ''' Detects whether the arc has moved since its points were stored, and if so computes a new
    ''' origin and X/Y direction vectors for repositioning the text; results go only into globals,
    ''' nothing is returned.
    ''' </summary>
    Private Sub GetNewWcsByArcText(ByVal ThisTextCenterArcTag As NXOpen.Tag)
        ' A deleted or unknown tag skips all work silently and leaves the Reposition globals and
        ' flag unchanged.
        If ufSess.Obj.AskStatus(ThisTextCenterArcTag) = UFConstants.UF_OBJ_ALIVE Then
            Dim ThisTextCenterArc As Curve
            ThisTextCenterArc = NXObjectManager.Get(ThisTextCenterArcTag)
            Try
                ' Only the sPt_x attribute is checked; the other stored attributes are assumed
                ' present, and a missing one throws into the Catch below.
                If ThisTextCenterArc.HasUserAttribute("TheTextCenterArcLast_sPt_x", NXObject.AttributeType.String, -1) = False Then Exit Sub
                Dim TheTextCenterArcLast_sPt(2) As Double
                Dim TheTextCenterArcLast_mPt(2) As Double
                Dim TheTextCenterArcLast_ePt(2) As Double
                Dim TheTextCenterArcLast_cPt(2) As Double
                ' Val parses the leading numeric part of the string with a period as decimal
                ' separator regardless of culture; text that is not numeric yields 0.
                TheTextCenterArcLast_sPt(0) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_sPt_x", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_sPt(1) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_sPt_y", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_sPt(2) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_sPt_z", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_mPt(0) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_mPt_x", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_mPt(1) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_mPt_y", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_mPt(2) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_mPt_z", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_ePt(0) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_ePt_x", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_ePt(1) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_ePt_y", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_ePt(2) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_ePt_z", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_cPt(0) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_cPt_x", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_cPt(1) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_cPt_y", NXObject.AttributeType.String, -1).StringValue)
                TheTextCenterArcLast_cPt(2) = Val(ThisTextCenterArc.GetUserAttribute("TheTextCenterArcLast_cPt_z", NXObject.AttributeType.String, -1).StringValue)
                Dim ThisWcsTag As Tag
                ' The current WCS tag is saved so the Finally further down can restore it after
                ' SetWcsByTwoVect replaces the WCS.
                ufSess.Csys.AskWcs(ThisWcsTag)
                Dim TheNewArcCurve_sPt(2) As Double
                Dim TheNewArcCurve_mPt(2) As Double
                Dim TheNewArcCurve_ePt(2) As Double
                Dim TheNewArcCurve_cPt(2) As Double
                ' Samples the arc at parameter values 0, 0.5 and 1, the same three positions whose
                ' earlier coordinates were stored in the attributes.
                AskCurvePt(ThisTextCenterArcTag, 0, TheNewArcCurve_sPt)
                AskCurvePt(ThisTextCenterArcTag, 0.5, TheNewArcCurve_mPt)
                AskCurvePt(ThisTextCenterArcTag, 1.0, TheNewArcCurve_ePt)
                ' The center is derived from the three sampled points rather than read from the
                ' curve, matching how the stored cPt is compared.
                ComputCircLeCenPointByThreePoint(TheNewArcCurve_sPt, TheNewArcCurve_mPt, TheNewArcCurve_ePt, TheNewArcCurve_cPt)
                ' 0.0254 is only an initial value; AskDistanceTolerance overwrites it with the
                ' part's modeling distance tolerance.
                Dim ThisDistTol As Double = 0.0254
                ufSess.Modl.AskDistanceTolerance(ThisDistTol)
                Dim NeedUpdate As Boolean = False
                Dim sDist As Double, mDist As Double, eDist As Double, cDist As Double
                sDist = DistOfTwoPt(TheTextCenterArcLast_sPt, TheNewArcCurve_sPt)
                mDist = DistOfTwoPt(TheTextCenterArcLast_mPt, TheNewArcCurve_mPt)
                eDist = DistOfTwoPt(TheTextCenterArcLast_ePt, TheNewArcCurve_ePt)
                cDist = DistOfTwoPt(TheTextCenterArcLast_cPt, TheNewArcCurve_cPt)

                ' Any one point moving beyond tolerance triggers an update, e.g. tolerance 0.0254,
                ' stored start (0,0,0), new start (0.03,0,0) gives sDist 0.03 > 0.0254; when all
                ' four stay within tolerance the flag is cleared so no repositioning is requested.
                If sDist > ThisDistTol OrElse mDist > ThisDistTol OrElse eDist > ThisDistTol OrElse cDist > ThisDistTol Then
                    NeedUpdate = True
                Else
                    NeedUpdate = False
                    RepositionArcTextWcs_ID = False
                End If

                If NeedUpdate = True Then
                    Dim ThisWcs_sVect(2) As Double, ThisWcs_mVect(2) As Double
                    ' First vector runs from end point to start point and the second from center
                    ' to midpoint, e.g. an arc centered at (0,0,0) from (10,0,0) through (0,10,0)
                    ' to (-10,0,0) gives (20,0,0) and (0,10,0).
                    ThisWcs_sVect(0) = TheNewArcCurve_sPt(0) - TheNewArcCurve_ePt(0)
                    ThisWcs_sVect(1) = TheNewArcCurve_sPt(1) - TheNewArcCurve_ePt(1)
                    ThisWcs_sVect(2) = TheNewArcCurve_sPt(2) - TheNewArcCurve_ePt(2)
                    ThisWcs_mVect(0) = TheNewArcCurve_mPt(0) - TheNewArcCurve_cPt(0)
                    ThisWcs_mVect(1) = TheNewArcCurve_mPt(1) - TheNewArcCurve_cPt(1)
                    ThisWcs_mVect(2) = TheNewArcCurve_mPt(2) - TheNewArcCurve_cPt(2)
                    ' Makes a temporary WCS on the arc with its origin at the computed center; the
                    ' stored relative points below are interpreted in this system.
                    Call SetWcsByTwoVect(ThisWcs_sVect, ThisWcs_mVect, TheNewArcCurve_cPt)

                    Dim TheWcsXPt(2) As Double, TheWcsYPt(2) As Double, TheWcsoPt(2) As Double
                    Try
                    ' These coordinates are relative to the arc's WCS, so they must be mapped to
                    ' absolute coordinates before the Finally restores the original WCS.
                    TheWcsXPt(0) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_xPt_0", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsXPt(1) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_xPt_1", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsXPt(2) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_xPt_2", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsYPt(0) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_yPt_0", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsYPt(1) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_yPt_1", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsYPt(2) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_yPt_2", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsoPt(0) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_cPt_0", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsoPt(1) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_cPt_1", NXObject.AttributeType.String, -1).StringValue)
                    TheWcsoPt(2) = Val(ThisTextCenterArc.GetUserAttribute("RelativeToTextCenterArc_cPt_2", NXObject.AttributeType.String, -1).StringValue)

                    ' MapWCS_to_ACS converts each point in place using whichever WCS is current,
                    ' which is why it runs inside the Try, ahead of the restore.
                    MapWCS_to_ACS(TheWcsXPt)
                    MapWCS_to_ACS(TheWcsYPt)
                    MapWCS_to_ACS(TheWcsoPt)

                    Finally
                    '恢复原来的坐标系=====================
                    ufSess.Csys.SetWcs(ThisWcsTag)
                    End Try
                    ' Direction vectors are stored relative to the mapped origin, so they carry
                    ' orientation only, not position.
                    RepositionWcsVect_Xnew(0) = TheWcsXPt(0) - TheWcsoPt(0)
                    RepositionWcsVect_Xnew(1) = TheWcsXPt(1) - TheWcsoPt(1)
                    RepositionWcsVect_Xnew(2) = TheWcsXPt(2) - TheWcsoPt(2)
                    RepositionWcsVect_Ynew(0) = TheWcsYPt(0) - TheWcsoPt(0)
                    RepositionWcsVect_Ynew(1) = TheWcsYPt(1) - TheWcsoPt(1)
                    RepositionWcsVect_Ynew(2) = TheWcsYPt(2) - TheWcsoPt(2)
                    RepositionWcsPtNew(0) = TheWcsoPt(0)
                    RepositionWcsPtNew(1) = TheWcsoPt(1)
                    RepositionWcsPtNew(2) = TheWcsoPt(2)
                    ' Set only after the vectors and origin are fully written, so a reader of the
                    ' flag sees consistent values.
                    RepositionArcTextWcs_ID = True
                End If
            Catch ex As Exception
                ' Reached after the inner Finally has already restored the original WCS when the
                ' failure happened while reading relative points.
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Returns True whenever the dialog ends with OK, even with nothing picked; ObjTagNum is then
    ''' the last index of ObjTag, or -1 when nothing was selected.
    ''' </summary>
    Function SelectUgCurveTagOnly(ByVal MessageStr As String, ByVal selectType As Integer, ByRef ObjTagNum As Integer, ByRef ObjTag() As NXOpen.Tag) As Boolean
        '=====================================================================
        '   SelectType=0 时，只选择曲线
        '   SelectType=1 时，可选择 曲线、面和实体，用于创建焊接
        '   SelectType=2 时，用于绘制符号后更新字高 
        '=====================================================================

        Dim i As Integer
        ' Title for the selection dialog, built from the prompt text.
        Dim ForErrorTip As String = MessageStr & " - 对话框"

        Dim ThisScopt As NXOpen.Selection.SelectionScope = NXOpen.Selection.SelectionScope.WorkPart
        Dim ThisCrossSec As Boolean
        ' The global CurveKeepHighLight is passed as the sixth argument of SelectTaggedObjects,
        ' and ThisKeepHighlighted, fixed at False, as the fifth.
        ThisCrossSec = CurveKeepHighLight
        Dim ThisKeepHighlighted As Boolean = False
        Dim ThisSelTaggedOjb() As NXOpen.TaggedObject = Nothing
        Dim ThisSelShouldBeOj As NXOpen.Selection.SelectionAction
        ' ClearAndEnableSpecific clears the default filter and allows only the types in the mask
        ' array.
        ThisSelShouldBeOj = NXOpen.Selection.SelectionAction.ClearAndEnableSpecific
        Dim selectionMask_array() As NXOpen.Selection.MaskTriple = Nothing
        Dim ThisResp As NXOpen.Selection.Response


        SelectUgCurveTagOnly = False
        ' -1 is the "nothing selected" marker that callers read in place of a count.
        ObjTagNum = -1
        ' A selectType other than 0, 1 or 2 leaves the mask array Nothing.
        If selectType = 0 Then
            ReDim selectionMask_array(0)
            selectionMask_array(0).Type = UFConstants.UF_group_type
            selectionMask_array(0).Subtype = 15
            selectionMask_array(0).SolidBodySubtype = 0
        End If
        If selectType = 1 Then
            ReDim selectionMask_array(3)
            selectionMask_array(0).Type = UFConstants.UF_group_type
            selectionMask_array(0).Subtype = 15
            selectionMask_array(0).SolidBodySubtype = 0
            selectionMask_array(1).Type = UFConstants.UF_line_type
            selectionMask_array(1).Subtype = 0
            selectionMask_array(1).SolidBodySubtype = 0
            selectionMask_array(2).Type = UFConstants.UF_circle_type
            selectionMask_array(2).Subtype = 2
            selectionMask_array(2).SolidBodySubtype = 0
            selectionMask_array(3).Type = UFConstants.UF_spline_type
            selectionMask_array(3).Subtype = 0
            selectionMask_array(3).SolidBodySubtype = 0
        End If
        If selectType = 2 Then
            ReDim selectionMask_array(1)
            ' selectType 2 uses the raw type numbers 70 and 71 rather than UFConstants names.
            selectionMask_array(0).Type = 70
            selectionMask_array(0).Subtype = 0
            selectionMask_array(0).SolidBodySubtype = 0
            selectionMask_array(1).Type = 71
            selectionMask_array(1).Subtype = 2
            selectionMask_array(1).SolidBodySubtype = 0
        End If


        Try
            Try
                Dim ufSessUILock As Integer
                ' Only a return value of 5 is accepted; any other value releases the lock, shows a
                ' message and returns False before the dialog opens.
                ufSessUILock = ufSess.Ui.LockUgAccess(1)
                If ufSessUILock <> 5 Then
                    ufSess.Ui.UnlockUgAccess(1)
                    SelectUgCurveTagOnly = False
                    MsgBox("控制权还没有完全转移到UG中来！前几次进入UG后，可首先激活选择对话框。 请在<确定>后继续选择...")
                    Exit Function
                End If
            Catch ex As Exception
                ' An exception from locking is only reported; the selection dialog still opens
                ' afterwards.
                MessageBox.Show("出现一般性错误！" & vbCrLf & ex.Message)
            End Try
            ufSess.Ui.SetStatus(MessageStr)
            ThisResp = TheNXOpen_UI.SelectionManager.SelectTaggedObjects(MessageStr, ForErrorTip, ThisScopt, ThisSelShouldBeOj, ThisKeepHighlighted, ThisCrossSec, selectionMask_array, ThisSelTaggedOjb)
            ufSess.Ui.SetStatus(MessageStr)
            If ThisResp = NXOpen.Selection.Response.Ok Then
                ' OK with zero objects returns True but leaves ObjTag untouched, so callers must
                ' test ObjTagNum, not just the result.
                If ThisSelTaggedOjb.Length >= 1 Then
                    SelectUgCurveTagOnly = True
                Else
                    ObjTagNum = -1
                    SelectUgCurveTagOnly = True
                    ufSess.Ui.UnlockUgAccess(1)
                    Exit Function
                End If
            Else
                SelectUgCurveTagOnly = False
                ufSess.Ui.UnlockUgAccess(1)
                Exit Function
            End If
            ' Runs only when at least one object was picked, before the new tags are copied out.
            Call UnHighLightLastCurve()
            ' E.g. three selected objects give ObjTagNum 2 and ObjTag(0) to ObjTag(2).
            ObjTagNum = ThisSelTaggedOjb.Length - 1
            ReDim ObjTag(ObjTagNum)
            For i = 0 To ObjTagNum
                ObjTag(i) = ThisSelTaggedOjb(i).Tag
            Next

        Catch ex As Exception
            ' An exception after the OK check leaves the result True while ObjTag may be only
            ' partly filled.
            MsgBox("出现意外错误，错误情况如下所示。类选择对话框将关闭，但仍处于选择状态。请继续选择要修改的圆弧文字" & vbCrLf & ex.Message & vbCrLf & "回到NX时，首先点击类选择对话框（激活它），可避免这个错误")
        Finally
            ' The Finally releases the lock on every way out, including the Exit Function paths
            ' above.
            ufSess.Ui.UnlockUgAccess(1)
        End Try

    End Function


    ''' <summary>
    ''' Same flow as SelectUgCurveTagOnly, but with a fixed curve mask, results returned as
    ''' TaggedObject instances, and no UnHighLightLastCurve call; ObjNum is the last index or -1.
    ''' </summary>
    Function SelectUgCurveObjOnly(ByVal MessageStr As String, ByRef ObjNum As Integer, ByRef TaggedObjThis() As NXOpen.TaggedObject, ByVal keepHighlighted As Boolean) As Boolean
        Dim ForErrorTip As String = MessageStr & " - 对话框"

        Dim ThisScopt As NXOpen.Selection.SelectionScope = NXOpen.Selection.SelectionScope.WorkPart
        Dim ThisCrossSec As Boolean
        ' The caller's keepHighlighted goes to the sixth SelectTaggedObjects argument; the fifth
        ' is fixed False.
        ThisCrossSec = keepHighlighted
        Dim ThisKeepHighlighted As Boolean = False
        Dim ThisSelShouldBeOj As NXOpen.Selection.SelectionAction
        ThisSelShouldBeOj = NXOpen.Selection.SelectionAction.ClearAndEnableSpecific
        ' Four filter entries: lines, circles subtype 2, splines and conics subtype 2.
        Dim selectionMask_array(3) As NXOpen.Selection.MaskTriple
        Dim ThisResp As NXOpen.Selection.Response


        SelectUgCurveObjOnly = False
        ObjNum = -1

        selectionMask_array(0).Type = UFConstants.UF_line_type
        selectionMask_array(0).Subtype = 0
        selectionMask_array(0).SolidBodySubtype = 0

        selectionMask_array(1).Type = UFConstants.UF_circle_type
        selectionMask_array(1).Subtype = 2
        selectionMask_array(1).SolidBodySubtype = 0

        selectionMask_array(2).Type = UFConstants.UF_spline_type
        selectionMask_array(2).Subtype = 0
        selectionMask_array(2).SolidBodySubtype = 0

        selectionMask_array(3).Type = UFConstants.UF_conic_type
        selectionMask_array(3).Subtype = 2
        selectionMask_array(3).SolidBodySubtype = 0


        Try
            Try
                Dim ufSessUILock As Integer
                ufSessUILock = ufSess.Ui.LockUgAccess(1)
                If ufSessUILock <> 5 Then
                    ufSess.Ui.UnlockUgAccess(1)
                    SelectUgCurveObjOnly = False
                    MsgBox("控制权还没有完全转移到UG中来！前几次进入UG后，可首先激活选择对话框。 请在<确定>后继续选择...")
                    Exit Function
                End If
            Catch ex As Exception
                MessageBox.Show("出现一般性错误！" & vbCrLf & ex.Message)
            End Try
            ufSess.Ui.SetStatus(MessageStr)
            ' The dialog fills the caller's TaggedObjThis array directly, so no copy loop is
            ' needed.
            ThisResp = TheNXOpen_UI.SelectionManager.SelectTaggedObjects(MessageStr, ForErrorTip, ThisScopt, ThisSelShouldBeOj, ThisKeepHighlighted, ThisCrossSec, selectionMask_array, TaggedObjThis)
            ufSess.Ui.SetStatus(MessageStr)
            If ThisResp = NXOpen.Selection.Response.Ok Then
                If TaggedObjThis.Length >= 1 Then
                    SelectUgCurveObjOnly = True
                Else
                    ObjNum = -1
                    SelectUgCurveObjOnly = True
                    ufSess.Ui.UnlockUgAccess(1)
                    Exit Function
                End If
            Else
                SelectUgCurveObjOnly = False
                ufSess.Ui.UnlockUgAccess(1)
                Exit Function
            End If
            ' E.g. two picked curves give ObjNum 1.
            ObjNum = TaggedObjThis.Length - 1
        Catch ex As Exception
            MsgBox("出现意外错误，错误情况如下所示。类选择对话框将关闭，但仍处于选择状态。请继续选择要修改的圆弧文字" & vbCrLf & ex.Message & vbCrLf & "回到NX时，首先点击类选择对话框（激活它），可避免这个错误")
        Finally
            ufSess.Ui.UnlockUgAccess(1)
        End Try
    End Function


    ''' <summary>
    ''' Generic multi-select with a caller-supplied mask; returns True only for OK with at least one
    ''' object, and copies the selection into SelectObjects.
    ''' </summary>
    Function SelectNXObjects(ByVal ThisTitle As String, ByVal keepHighlighted As Boolean, ByVal selectionMask_array As NXOpen.Selection.MaskTriple(), ByRef SelectObjects() As NXOpen.NXObject) As Boolean
        Dim ForErrorTip As String = ThisTitle & " - 对话框"

        Dim ThisScopt As NXOpen.Selection.SelectionScope = NXOpen.Selection.SelectionScope.WorkPart
        Dim ThisCrossSec As Boolean
        ThisCrossSec = keepHighlighted
        Dim ThisKeepHighlighted As Boolean = False
        Dim ThisSelShouldBeOj As NXOpen.Selection.SelectionAction
        ThisSelShouldBeOj = NXOpen.Selection.SelectionAction.ClearAndEnableSpecific
        Dim ThisResp As NXOpen.Selection.Response
        Dim ThisObjectsCount As Integer
        Dim i As Integer
        Dim selObjs() As NXOpen.TaggedObject = Nothing

        SelectNXObjects = False
        Try
            Try
                ' The lock's return value is ignored here, unlike the two curve selectors, so the
                ' dialog always opens.
                ufSess.Ui.LockUgAccess(1)
            Catch ex As Exception
                MessageBox.Show("出现一般性错误！" & vbCrLf & ex.Message)
            End Try
            ufSess.Ui.SetStatus(ThisTitle)

            ThisResp = TheNXOpen_UI.SelectionManager.SelectTaggedObjects(ThisTitle, ForErrorTip, ThisScopt, ThisSelShouldBeOj, ThisKeepHighlighted, ThisCrossSec, selectionMask_array, selObjs)

            ufSess.Ui.SetStatus(ThisTitle)
            ' The raw response is shared through DrawText.ResponseVal so callers can tell Back
            ' from Cancel after a False result.
            DrawText.ResponseVal = ThisResp
            If ThisResp = NXOpen.Selection.Response.Ok Then
                SelectNXObjects = True
            Else
                SelectNXObjects = False
                ufSess.Ui.UnlockUgAccess(1)
                Exit Function
            End If

            ' Zero selected objects give -1, the result becomes False, and ReDim with upper bound
            ' -1 leaves SelectObjects an empty array.
            ThisObjectsCount = selObjs.Length - 1
            If ThisObjectsCount < 0 Then
                SelectNXObjects = False
            End If

            ReDim SelectObjects(ThisObjectsCount)
            For i = 0 To ThisObjectsCount
                ' With Option Strict Off each TaggedObject is cast to NXObject at run time; a
                ' selected object that is not an NXObject throws into the Catch.
                SelectObjects(i) = selObjs(i)
            Next
        Catch ex As Exception
            MsgBox("出现意外错误，错误情况如下所示。类选择对话框将关闭，但仍处于选择状态，请继续选择目标。" & vbCrLf & ex.Message & vbCrLf & "回到NX时，首先点击类选择对话框（激活它），可避免这个错误")
        Finally
            ufSess.Ui.UnlockUgAccess(1)
        End Try

    End Function


    ''' <summary>
    ''' Single-object pick that returns the dialog response directly, or Cancel when an exception
    ''' occurs before the dialog answers.
    ''' </summary>
    Function SelectSingleObj(ByVal ThisTitle As String, ByVal ThisMessage As String, ByVal keepHighlighted As Boolean, ByVal selectionMask_array As NXOpen.Selection.MaskTriple(), ByRef SelectObject As NXOpen.TaggedObject) As NXOpen.Selection.Response
        Dim ThisScopt As NXOpen.Selection.SelectionScope = NXOpen.Selection.SelectionScope.WorkPart
        Dim ThisCrossSec As Boolean = False
        Dim CursorPoint As New NXOpen.Point3d
        Dim ThisSelShouldBeOj As NXOpen.Selection.SelectionAction
        ThisSelShouldBeOj = NXOpen.Selection.SelectionAction.ClearAndEnableSpecific
        Dim ThisResp As NXOpen.Selection.Response
        SelectSingleObj = NXOpen.Selection.Response.Cancel
        Try
            Try
                ufSess.Ui.LockUgAccess(1)
            Catch ex As Exception
                MessageBox.Show("出现一般性错误！" & vbCrLf & ex.Message)
            End Try
            ufSess.Ui.SetStatus(ThisMessage)
            ' Prompt is passed first and title second; ThisCrossSec, fixed False, is the fifth
            ' argument and keepHighlighted the sixth.
            ThisResp = TheNXOpen_UI.SelectionManager.SelectTaggedObject(ThisMessage, ThisTitle, ThisScopt, ThisSelShouldBeOj, ThisCrossSec, keepHighlighted, selectionMask_array, SelectObject, CursorPoint)

            ufSess.Ui.SetStatus(ThisMessage)
            ' Also mirrored into DrawText.ResponseVal, as SelectNXObjects does.
            DrawText.ResponseVal = ThisResp
            SelectSingleObj = ThisResp
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ufSess.Ui.UnlockUgAccess(1)
        End Try
    End Function


    ''' <summary>
    ''' Same as SelectSingleObj, but also writes the cursor position of the pick into ThisHelpPoint,
    ''' which must have at least three elements.
    ''' </summary>
    Function SelectSingleObjWithHelpPoint(ByVal ThisTitle As String, ByVal ThisMessage As String, ByVal keepHighlighted As Boolean, ByVal selectionMask_array As NXOpen.Selection.MaskTriple(), ByRef SelectObject As NXOpen.TaggedObject, ByVal ThisHelpPoint As Double()) As NXOpen.Selection.Response
        Dim ThisScopt As NXOpen.Selection.SelectionScope = NXOpen.Selection.SelectionScope.WorkPart
        Dim ThisCrossSec As Boolean = False
        Dim CursorPoint As New NXOpen.Point3d
        Dim ThisSelShouldBeOj As NXOpen.Selection.SelectionAction
        ThisSelShouldBeOj = NXOpen.Selection.SelectionAction.ClearAndEnableSpecific
        Dim ThisResp As NXOpen.Selection.Response
        SelectSingleObjWithHelpPoint = NXOpen.Selection.Response.Cancel
        Try
            Try
                ufSess.Ui.LockUgAccess(1)
            Catch ex As Exception
                MessageBox.Show("出现一般性错误！" & vbCrLf & ex.Message)
            End Try
            ufSess.Ui.SetStatus(ThisMessage)
            ThisResp = TheNXOpen_UI.SelectionManager.SelectTaggedObject(ThisMessage, ThisTitle, ThisScopt, ThisSelShouldBeOj, ThisCrossSec, keepHighlighted, selectionMask_array, SelectObject, CursorPoint)

            ufSess.Ui.SetStatus(ThisMessage)
            DrawText.ResponseVal = ThisResp
            SelectSingleObjWithHelpPoint = ThisResp
            ' The array is passed ByVal, but element writes still reach the caller's array; on an
            ' exception these lines are skipped and the caller's values stay as they were.
            ThisHelpPoint(0) = CursorPoint.X
            ThisHelpPoint(1) = CursorPoint.Y
            ThisHelpPoint(2) = CursorPoint.Z

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ufSess.Ui.UnlockUgAccess(1)
        End Try
    End Function


    ''' <summary>
    ''' Makes the WCS a temporary coordinate system at TheArcTextWcsOri oriented by the global X and
    ''' Y vectors; the previous WCS is not saved or restored here.
    ''' </summary>
    Sub SetArcTextWcs()

        Try
            Dim ThisWcsTag As Tag = 0, TheECTM_Tag As Tag = 0
            Dim TheECTM(8) As Double
            ' Mtx3.Initialize builds an orthonormal 3x3 matrix from the X and Y vectors,
            ' normalizing X, making Y perpendicular to it and deriving Z as their cross product.
            ufSess.Mtx3.Initialize(WcsMatrixVect_x, WcsMatrixVect_y, TheECTM)
            ufSess.Csys.CreateMatrix(TheECTM, TheECTM_Tag)
            ufSess.Csys.CreateTempCsys(TheArcTextWcsOri, TheECTM_Tag, ThisWcsTag)
            ufSess.Csys.SetWcs(ThisWcsTag)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a string to a deterministic number by summing one scaled sine term per character, so
    ''' equal names always give equal results.
    ''' </summary>
    Private Function GetNumByComputName(ByVal ThisName As String) As Double
        Dim loopV As Double
        Dim i As Integer
        Dim ThisCharNum As Double
        Dim ThisR As Double
        Dim ThisHZ As Double
        ' An empty name is replaced so the loop always has characters to sum.
        If ThisName = "" Then ThisName = "SampleUser"
        loopV = 0
        ThisR = 1000
        For i = 0 To ThisName.Length - 1
            ThisCharNum = AscW(ThisName(i))
            ' Character codes 0 to 2 are raised to 2, so those characters add the same nonzero
            ' term.
            If ThisCharNum <= 2 Then ThisCharNum = 2

            ' Each term lies between 0 and 10000000000, so a name of n characters yields a value
            ' between 0 and n times 10000000000.
            ThisHZ = Math.Abs(Math.Sin(2 * ThisCharNum / RadianToDegree))
            loopV = loopV + 10000000000.0 * Math.Abs(ThisHZ)
        Next
        ' The earlier 1000 is always overwritten, so the result is just the loop sum.
        ThisR = loopV
        GetNumByComputName = ThisR
    End Function

    ''' <summary>
    ''' Writes annotation lettering and arrow preferences for the work part: FangSong font, sizes
    ''' and spacing from Comput, the given text angle, and one color for text and arrows.
    ''' </summary>
    Public Sub SetDraftDate(ByVal ThisTextAngle As Double, ByVal ThisColor As Integer)
        Dim preferencesBuilder1 As NXOpen.Drafting.PreferencesBuilder = Nothing

        preferencesBuilder1 = TheWorkPart.SettingsManager.CreatePreferencesBuilder()
        Try
            preferencesBuilder1.TableSection.ApplyToAllSections = True
            Dim fontIndex1 As Integer = 0
            ' AddFont returns the font's index in the part's font table, which is what the
            ' lettering style expects.
            fontIndex1 = TheWorkPart.Fonts.AddFont("FangSong", NXOpen.FontCollection.Type.Standard)
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralTextFont = fontIndex1
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralTextSize = Comput.DraftLabelCharHeight
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralNxTextCharacterSpaceFactor = Comput.DraftLabelCharDistScale
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralStandardTextCharacterSpaceFactor = Comput.DraftLabelCharDistScale
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralTextAspectRatio = Comput.DraftLabelCharScale
            ' This 0.5 is overwritten a few lines below by Comput.DraftLabelCharLineDistScale, so
            ' the later value is the one committed.
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralTextLineSpaceFactor = 0.5 '单字行间距因子
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.ArrowheadIncludedAngle = Comput.DraftLabelArrowAngle
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.ArrowheadLength = Comput.DraftLabelArrowSize
            preferencesBuilder1.AnnotationStyle.LetteringStyle.Angle = ThisTextAngle
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralTextLineSpaceFactor = Comput.DraftLabelCharLineDistScale '行间距因数
            preferencesBuilder1.AnnotationStyle.LetteringStyle.AlignPosition = NXOpen.Annotations.AlignmentPosition.TopCenter
            ' The color number is resolved to a part color object through Colors.Find for each
            ' text and arrow property.
            preferencesBuilder1.AnnotationStyle.LetteringStyle.GeneralTextColor = TheWorkPart.Colors.Find(ThisColor)  '设置文字颜色 
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.FirstArrowheadColor = TheWorkPart.Colors.Find(ThisColor)
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.SecondArrowheadColor = TheWorkPart.Colors.Find(ThisColor)
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.FirstArrowLineColor = TheWorkPart.Colors.Find(ThisColor)
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.SecondArrowLineColor = TheWorkPart.Colors.Find(ThisColor)
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.LeaderLocation = NXOpen.Annotations.VerticalTextJustification.FirstLine
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.LeaderOrientation = NXOpen.Annotations.LeaderSide.Right
            preferencesBuilder1.AnnotationStyle.LineArrowStyle.SecondJogOrientation = NXOpen.Annotations.JogOrientation.Left
            preferencesBuilder1.Commit()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The builder is destroyed even when Commit fails; a failure in
            ' CreatePreferencesBuilder is outside the Try and goes to the caller.
            preferencesBuilder1.Destroy()
        End Try

    End Sub

    ''' <summary>
    ''' Caches the work part and values derived from it into module globals; TheWorkPart must be
    ''' assigned first because every later line reads it.
    ''' </summary>
    Public Sub PreSetIniPublicValue()
        TheWorkPart = TheSess.Parts.Work
        TheStartPartTag = TheWorkPart.Tag
        TheWorkPart.WCS.Visibility = True
        ThePartFilePath = TheWorkPart.FullPath
        TheDisplayPartName = Path.GetFileName(ThePartFilePath)
        NX_OBJ_Work_Layer = TheWorkPart.Layers.WorkLayer
        ' Default color and line font are read from the part's object preferences for general
        ' objects and lines respectively.
        NX_OBJ_DefaultColor = TheWorkPart.Preferences.ObjectPreferences.GetColor(NXOpen.Preferences.PartObject.ObjectType.General)
        NX_OBJ_DefaultFont = TheWorkPart.Preferences.ObjectPreferences.GetLineFont(NXOpen.Preferences.PartObject.ObjectType.Line)
        ' A temporary SelPref is created only to read the selection tolerance and is destroyed
        ' straight after.
        Dim selPref As NXOpen.Display.SelPref = TheWorkPart.SelPref.CreateSelPref
        TheChainTolearnce = selPref.Tolerance
        selPref.Destroy()

        ' Switches the work view to a non-perspective projection.
        TheWorkPart.ModelingViews.WorkView.ChangePerspective(False)

        SourceFileOnlyPath = Path.GetDirectoryName(ThePartFilePath)

    End Sub

End Module
