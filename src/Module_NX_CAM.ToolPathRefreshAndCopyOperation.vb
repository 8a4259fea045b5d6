' Toggles CAM session preferences that control refreshing and pausing during tool path replay and
' generation, returning each previous value through a ByRef parameter so a caller can restore it
' by calling again with that value. It also makes a chain of copies of a surface-contouring
' operation in program order view, pasting each copy below the previous one and naming it from the
' original's trimmed name plus a number. Non-cutting heights are set so that the first operation
' approaches, and the last departs, at the first/last rapid distance. Transfers between
' neighbouring operations use the between-rapid distance, which is clamped to at least 0.5.
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities


Partial Module Module_NX_CAM
#Region "Refresh"
    ''' <summary>
    ''' Reads the current replay-refresh setting into LastShowId before overwriting it, so passing
    ''' LastShowId back later restores the session's previous state; the preferences object is
    ''' committed and then destroyed.
    ''' </summary>
    Public Sub RefreshToolPath(ThisShowId As Boolean, ByRef LastShowId As Boolean)
        Dim myCAMSessionPreferences1 As CAM.Preferences = Nothing

        myCAMSessionPreferences1 = TheSess.CAMSession.CreateCamPreferences()
        LastShowId = myCAMSessionPreferences1.ReplayRefreshBeforeEachPath
        myCAMSessionPreferences1.ReplayRefreshBeforeEachPath = ThisShowId

        myCAMSessionPreferences1.Commit()
        myCAMSessionPreferences1.Destroy()
    End Sub
    ''' <summary>
    ''' Uses the same save-then-set pattern as RefreshToolPath, covering both generation settings
    ''' and the replay setting in a single commit.
    ''' </summary>
    Public Sub RefreshGenerateToolPath(ThisShowId As Boolean, ThisBeforeId As Boolean, ThisPauseID As Boolean, ByRef LastShowID As Boolean, ByRef LastBeforeId As Boolean, ByRef LastPauseID As Boolean)
        Dim myCAMSessionPreferences1 As CAM.Preferences = Nothing

        myCAMSessionPreferences1 = TheSess.CAMSession.CreateCamPreferences()
        LastBeforeId = myCAMSessionPreferences1.GenerationRefreshBeforeEachPath
        LastPauseID = myCAMSessionPreferences1.GenerationPauseAfterEachPath
        myCAMSessionPreferences1.GenerationRefreshBeforeEachPath = ThisBeforeId
        myCAMSessionPreferences1.GenerationPauseAfterEachPath = ThisPauseID

        LastShowID = myCAMSessionPreferences1.ReplayRefreshBeforeEachPath
        myCAMSessionPreferences1.ReplayRefreshBeforeEachPath = ThisShowId

        myCAMSessionPreferences1.Commit()
        myCAMSessionPreferences1.Destroy()
    End Sub
#End Region
#Region "复制操作"
    Private Sub CopyAndPasteOperation(ByVal OriOperation As NXOpen.CAM.Operation, ThisIndex As Integer, ByRef OutOperation() As NXOpen.CAM.Operation)
        Dim k As Integer
        ' These are the characters trimmed from the end of the original name: only underscores
        ' when the 3_1 ID setting is on, otherwise underscores and zeros. For example, "FINISH_0"
        ' becomes "FINISH", and the copies become "FINISH_1", "FINISH_2".
        Dim Strs(1) As Char
        Strs(0) = "_"
        If NXCAMSetup.Operation_Is_3_1_ID Then
            Strs(1) = "_"
        Else
            Strs(1) = "0"
        End If
        ' Slot 0 holds the original and slots 1 to ThisIndex hold the copies, so ThisIndex is the
        ' number of copies made.
        ReDim OutOperation(ThisIndex)
        OutOperation(0) = OriOperation

        Dim OriOperationName As String = OriOperation.Name.TrimEnd(Strs)
        Dim ThisSelObject(0) As NXOpen.CAM.CAMObject
        ThisSelObject(0) = OriOperation

        Dim SelObject2() As NXOpen.CAM.CAMObject

        Dim AddSelObject(ThisIndex) As NXOpen.CAM.CAMObject
        Dim Tobebufferobject(0) As NXOpen.CAM.CAMObject
        AddSelObject(0) = OriOperation
        Tobebufferobject(0) = OriOperation

        Dim ThisDistBetweenRapid As Double
        ThisDistBetweenRapid = NXCAMSetup.DistBetwennRapid
        ' The between-operation rapid distance never goes below 0.5; a setting of 0.2 is used as
        ' 0.5.
        If ThisDistBetweenRapid < 0.5 Then ThisDistBetweenRapid = 0.5
        ' The original comes first in the chain: it approaches at the first/last distance and
        ' departs at the between distance, unless no copies follow (ThisIndex 0), in which case it
        ' also departs at the first/last distance.
        Dim surfaceContourBuilder1 As CAM.SurfaceContourBuilder = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(AddSelObject(0))
        surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.ApproachHeightBuilder.Value = NXCAMSetup.DistFirstLastRapid
        surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureHeightBuilder.Value = ThisDistBetweenRapid
        If ThisIndex = 0 Then
            surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureHeightBuilder.Value = NXCAMSetup.DistFirstLastRapid
        End If
        ' When the multi-char setting is on and the character operation index is not 0, the
        ' original also approaches at the between distance.
        If NXCAMSetup.ThisMulitiCharID AndAlso NXCAMSetup.ThisCharOperationIndex <> 0 Then
            surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.ApproachHeightBuilder.Value = ThisDistBetweenRapid
        End If
        surfaceContourBuilder1.Commit()
        surfaceContourBuilder1.ShowResults()
        surfaceContourBuilder1.Destroy()

        ThisSelObject(0) = AddSelObject(0)

        Tobebufferobject(0) = AddSelObject(0)

        TheWorkPart.CAMSetup.BufferObjects(CAMSetup.View.ProgramOrder, Tobebufferobject)

        Try
            ' Each pass copies the unchanged original in ThisSelObject and pastes it below the
            ' previous copy, keeping program order as original, copy 1, copy 2 and so on;
            ' ProgressWrapTotalIndex carries the current copy number.
            For k = 1 To ThisIndex
                '粘贴
                ProgressWrapTotalIndex = k
                SelObject2 = TheWorkPart.CAMSetup.CopyObjects(CAMSetup.View.ProgramOrder,
                                                                  ThisSelObject,
                                                                  AddSelObject(k - 1),
                                                               NXOpen.CAM.CAMSetup.Paste.Below)

                AddSelObject(k) = SelObject2(0)
                ' Middle copies sit between two operations, so both heights use the between
                ' distance; the last copy is set after the loop.
                If k >= 1 And k < ThisIndex Then
                    surfaceContourBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(AddSelObject(k))
                    surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.ApproachHeightBuilder.Value = ThisDistBetweenRapid
                    surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureHeightBuilder.Value = ThisDistBetweenRapid
                    surfaceContourBuilder1.Commit()
                    surfaceContourBuilder1.ShowResults()
                    surfaceContourBuilder1.Destroy()
                End If
                OutOperation(k) = AddSelObject(k)
                OutOperation(k).SetName(OriOperationName + "_" + k.ToString())
            Next
        Catch ex As Exception
            ' A failure stops further copies and is shown in a message box, and the final height
            ' step still runs.
            MsgBox(ex.ToString())
        End Try

        ' When ThisIndex is 0 this is the original again; its approach height committed above is
        ' kept.
        surfaceContourBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(AddSelObject(ThisIndex))
        If ThisIndex >= 1 Then
            surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.ApproachHeightBuilder.Value = ThisDistBetweenRapid
        End If
        surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureHeightBuilder.Value = NXCAMSetup.DistFirstLastRapid
        ' With the multi-char setting on, a character operation index other than 2 and at least
        ' one copy, the last copy also departs at the between distance. With ThisIndex 2 and
        ' multi-char off, the original approaches at first/last and departs at between, copy 1
        ' uses between for both, and copy 2 approaches at between and departs at first/last.
        If NXCAMSetup.ThisMulitiCharID AndAlso NXCAMSetup.ThisCharOperationIndex <> 2 And ThisIndex >= 1 Then
            surfaceContourBuilder1.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureHeightBuilder.Value = ThisDistBetweenRapid
        End If
        surfaceContourBuilder1.Commit()
        surfaceContourBuilder1.ShowResults()
        surfaceContourBuilder1.Destroy()
    End Sub

#End Region


End Module
