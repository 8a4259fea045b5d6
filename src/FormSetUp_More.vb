''' <summary>
''' 活字块连接孔 - 更多: the bolt table of the HZK connection holes (M4 … M16): hole and counter-sink
''' diameters (GroupBox2) and the bolt's thread hole, head height and mating length (GroupBox7).
''' FormHZK hides and disables itself while this form is open.
''' </summary>
Public Class FormSetUp_More
    Private ReadOnly BoltName() As String = {"M4", "M6", "M8", "M10", "M12", "M16"}

    Private Sub FormSetUp_More_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridViewHole.Rows.Clear()
        DataGridViewBolt.Rows.Clear()
        For i As Integer = 0 To 5
            DataGridViewHole.Rows.Add(BoltName(i), HzkBottomHoleDia(i).ToString, HzkBottomSinkDia(i).ToString)
            DataGridViewBolt.Rows.Add(BoltName(i), HzkBottomMholeDia(i).ToString, HzkBottomBoltHeadHeigth(i).ToString, HzkBottomBoltMateLen(i).ToString)
        Next
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        For i As Integer = 0 To 5
            HzkBottomHoleDia(i) = Val(DataGridViewHole.Rows(i).Cells(1).Value)
            HzkBottomSinkDia(i) = Val(DataGridViewHole.Rows(i).Cells(2).Value)
            HzkBottomMholeDia(i) = Val(DataGridViewBolt.Rows(i).Cells(1).Value)
            HzkBottomBoltHeadHeigth(i) = Val(DataGridViewBolt.Rows(i).Cells(2).Value)
            HzkBottomBoltMateLen(i) = Val(DataGridViewBolt.Rows(i).Cells(3).Value)
        Next
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub FormSetUp_More_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then
            Me.Owner.Enabled = True
            Me.Owner.Visible = True
            Me.Owner.BringToFront()
        End If
    End Sub
End Class
