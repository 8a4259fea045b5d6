''' <summary>
''' Finds the session's out-of-date features through the UF modeling API and deletes them in one
''' update tied to a visible undo mark.
''' </summary>
Module AssistantModule

    Sub DeleteOutDataFeature()
        Dim Feat_num As Integer = -1
        Dim Feature_outDate() As NXOpen.Tag = Nothing
        Dim Feat() As NXOpen.NXObject = Nothing
        Dim dnum As Integer
        Try
            gate.ufSess.Modl.AskOutOfDateFeatures(Feat_num, Feature_outDate)
        Catch ex As Exception
        End Try
        ' Turns the count into the last index, so 3 features give 2; if the query threw, -1
        ' becomes -2 and nothing is deleted.
        Feat_num -= 1
        If Feat_num >= 0 Then
            ReDim Feat(Feat_num)
            For dnum = 0 To Feat_num
                Feat(dnum) = CType(NXOpen.Utilities.NXObjectManager.Get(Feature_outDate(dnum)), NXOpen.NXObject)
            Next
            Try
                ' DoUpdate carries out the queued deletions against this mark.
                Dim mark0 As NXOpen.Session.UndoMarkId = gate.TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "DeleteThisMark")
                gate.TheSess.UpdateManager.AddObjectsToDeleteList(Feat)
                gate.TheSess.UpdateManager.DoUpdate(mark0)
            Catch ex As Exception
            End Try
        End If

    End Sub

End Module
