''' <summary>
''' 调整连接孔位置: the HZK connection holes numbered by the last apply (0 .. HzkHoleMoveIndex). Each
''' hole is moved along its arc by HzkHoleMoveArcLen(i).MoveArcLen or left out with DeleteThisHole;
''' the HZK form's apply redraws the blocks with the hole numbers shown.
''' </summary>
Public Class FormMoveHzkHole

    Private Sub FormMoveHzkHole_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If TheWindowLocation.HzkHoleMoveLeft <> 0 Or TheWindowLocation.HzkHoleMoveTop <> 0 Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Left = TheWindowLocation.HzkHoleMoveLeft
            Me.Top = TheWindowLocation.HzkHoleMoveTop
        End If
        HzkHoleMoveFormShow = True
        ShowHoleData()
    End Sub

    Private Sub ShowHoleData()
        DataGridViewHole.Rows.Clear()
        If HzkHoleMoveArcLen Is Nothing Then Exit Sub
        For i As Integer = 0 To HzkHoleMoveIndex
            DataGridViewHole.Rows.Add(i.ToString, HzkHoleMoveArcLen(i).MoveArcLen.ToString, HzkHoleMoveArcLen(i).DeleteThisHole)
        Next
    End Sub

    Private Sub GetHoleData()
        If HzkHoleMoveArcLen Is Nothing Then Exit Sub
        For i As Integer = 0 To Math.Min(HzkHoleMoveIndex, DataGridViewHole.Rows.Count - 1)
            HzkHoleMoveArcLen(i).MoveArcLen = Val(DataGridViewHole.Rows(i).Cells(1).Value)
            HzkHoleMoveArcLen(i).DeleteThisHole = CBool(DataGridViewHole.Rows(i).Cells(2).Value)
        Next
    End Sub

    ''' <summary>Redraws through the HZK form's apply; OnlyHzk draws the blocks alone, as the preview does.</summary>
    Private Sub ApplyHzk(ByVal OnlyHzk As Boolean)
        DataGridViewHole.EndEdit()
        GetHoleData()
        Dim TheFormHZK As FormHZK = TryCast(Me.Owner, FormHZK)
        If TheFormHZK Is Nothing Then Exit Sub
        Dim Temp_HzkOnlyDrawHzkForHoleMove As Boolean = HzkOnlyDrawHzkForHoleMove
        HzkOnlyDrawHzkForHoleMove = OnlyHzk
        Try
            TheFormHZK.BtnApply.PerformClick()
        Finally
            HzkOnlyDrawHzkForHoleMove = Temp_HzkOnlyDrawHzkForHoleMove
        End Try
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        ApplyHzk(True)
        ShowHoleData()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        HzkHoleMoveFormShow = False
        ApplyHzk(False)
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub FormMoveHzkHole_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        HzkHoleMoveFormShow = False
        TheWindowLocation.HzkHoleMoveLeft = Me.Left
        TheWindowLocation.HzkHoleMoveTop = Me.Top
    End Sub
End Class
