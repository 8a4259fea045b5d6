' Moves or copies the main form's arc text along the radial direction of its current angle. Load
' turns total angle plus phase into a unit direction. The Apply and Copy buttons read the step and
' first distance, then call SetTheMainFormText to shift the centre held in the main form's X and Y
' boxes. SetBackPoint must run before any shift, so that Back can return the session and the boxes
' to the state before that shift. Closing the form restores the main form.
Imports System.Windows.Forms
Imports NXOpen.UF

Public Class FormMoveAlongRadial
    ''' <summary>
    ''' Unit direction in the XY plane, set once on load; Z is never shifted.
    ''' </summary>
    Dim iThis As Double, jThis As Double, kThis As Double
    Dim ThisCenPt_X_Str As String
    Dim ThisCenPt_Y_Str As String
    Dim ThisCenPt_Z_Str As String
    Dim OffsetMarkIdThis As NXOpen.Session.UndoMarkId = 0
    Dim ThisOffsetMarkName As String = "MelbetoMarkCopyText"
    Public LocalTextBlockWidth As Double
    Dim LocalDelatValue As Double
    Dim LocalFirstValue As Double
    Dim LocalNowFirstValue As Double
    ''' <summary>
    ''' Either 1 or -1; it picks the outward or reverse direction for every shift.
    ''' </summary>
    Dim ThisSign As Double = 1
    Private Sub FormMoveAlongRadial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        gate.TheMainForm.Enabled = False
        gate.TheMainForm.Visible = False
        ' Angles are in degrees and are converted to radians. For example, 30 + 60 = 90 gives
        ' iThis 0 and jThis 1, so shifts run along +Y.
        Dim ThisAngle As Double = (CDbl(gate.TheMainForm.TextBox_TotalAngle.Text) + CDbl(gate.TheMainForm.TextBoxPhase.Text)) * PiDivBy180
        iThis = Math.Cos(ThisAngle)
        jThis = Math.Sin(ThisAngle)
        kThis = 0
        gate.TheMainForm.LocalDeleteUndoMarkID = False
        '
        ThisCenPt_X_Str = gate.TheMainForm.TextBox_X.Text
        ThisCenPt_Y_Str = gate.TheMainForm.TextBox_Y.Text
        ThisCenPt_Z_Str = gate.TheMainForm.TextBox_Z.Text
        '
    End Sub

    Private Sub SetTheMainFormText()
        ' The shift is relative: it is added to whatever the boxes hold now, so repeated calls
        ' accumulate.
        Dim ThisDist As Double = ThisSign * (LocalDelatValue + LocalTextBlockWidth + LocalNowFirstValue)
        gate.TheMainForm.TextBox_X.Text = (CDbl(gate.TheMainForm.TextBox_X.Text) + iThis * ThisDist).ToString()
        gate.TheMainForm.TextBox_Y.Text = (CDbl(gate.TheMainForm.TextBox_Y.Text) + jThis * ThisDist).ToString()
    End Sub

    ''' <summary>
    ''' Sets the one undo mark that Back returns to, and keeps the centre boxes' text as it is at
    ''' that mark.
    ''' </summary>
    Private Sub SetBackPoint()
        ' delete all undomarks
        gate.TheSess.DeleteAllUndoMarks()
        ' Add undomark
        OffsetMarkIdThis = gate.TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, ThisOffsetMarkName)
        gate.TheSess.SetUndoMarkName(OffsetMarkIdThis, ThisOffsetMarkName)
        ThisCenPt_X_Str = gate.TheMainForm.TextBox_X.Text
        ThisCenPt_Y_Str = gate.TheMainForm.TextBox_Y.Text
        ThisCenPt_Z_Str = gate.TheMainForm.TextBox_Z.Text
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        ' Val returns 0 for empty or non-numeric text, where CDbl would throw.
        LocalDelatValue = Val(Me.TextBoxDelat.Text)
        LocalFirstValue = Val(Me.TextBoxFirstDist.Text)
        LocalNowFirstValue = LocalFirstValue
        ModuleVentLine.ClearAllHilightObj()
        ' The mark is set before the shift so that undoing to it also undoes the moved text.
        SetBackPoint()
        ThisSign = 1
        SetTheMainFormText()
        gate.TheMainForm.StartTypeUpdateArcText()
    End Sub

    Private Sub BtnApply_Rev_Click(sender As Object, e As EventArgs) Handles BtnApply_Rev.Click
        LocalDelatValue = Val(Me.TextBoxDelat.Text)
        LocalFirstValue = Val(Me.TextBoxFirstDist.Text)
        LocalNowFirstValue = LocalFirstValue
        ModuleVentLine.ClearAllHilightObj()
        SetBackPoint()
        ThisSign = -1
        SetTheMainFormText()
        gate.TheMainForm.StartTypeUpdateArcText()
    End Sub

    Private Sub BtnCopy_Click(sender As Object, e As EventArgs) Handles BtnCopy.Click
        LocalDelatValue = Val(Me.TextBoxDelat.Text)
        LocalFirstValue = Val(Me.TextBoxFirstDist.Text)
        LocalNowFirstValue = LocalFirstValue
        ThisSign = 1
        Copy_Sub()
    End Sub
    Private Sub BtnCopy_Rev_Click(sender As Object, e As EventArgs) Handles BtnCopy_Rev.Click
        LocalDelatValue = Val(Me.TextBoxDelat.Text)
        LocalFirstValue = Val(Me.TextBoxFirstDist.Text)
        LocalNowFirstValue = LocalFirstValue
        ThisSign = -1
        Copy_Sub()
    End Sub
    ''' <summary>
    ''' Each pass shifts the centre, then copies the text there. The first pass includes the first
    ''' distance, and later passes add only step plus block width. With width 10, step 2, first 5
    ''' and a total of 4, TotalNum becomes 2, giving three copies at cumulative offsets 17, 29 and
    ''' 41.
    ''' </summary>
    Private Sub Copy_Sub()
        UG_Curve.ugCurveNum = -1
        ModuleVentLine.ClearAllHilightObj()
        SetBackPoint()
        Dim i As Integer
        Dim TotalNum As Integer = CInt(Val(TextBox_TotalNum.Text))
        ' The total counts the original block, so fewer than 2 is raised to 2, which gives one
        ' copy.
        If TotalNum < 2 Then
            TotalNum = 2
            TextBox_TotalNum.Text = "2"
        End If
        ' Only a warning is shown; the copy still runs with the small step.
        If Math.Abs(Val(TextBoxDelat.Text)) < 0.5 Then
            MsgBox("移动距离过小，新旧文字块有可能重合在一起，注意区分！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "警告")
        End If
        TotalNum = TotalNum - 2
        If TotalNum < 0 Then
            TotalNum = 0
        End If
        For i = 0 To TotalNum
            If i = 0 Then
                LocalNowFirstValue = LocalFirstValue
            Else
                LocalNowFirstValue = 0
            End If
            SetTheMainFormText()
            gate.TheMainForm.CopyArcTextUseByOtherModel()
        Next

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        Dim BasePos As Double() = New Double(2) {}
        Dim OtherPos As Double() = New Double(2) {}
        Dim ThisArcCenPt As Double() = New Double(2) {}
        Try
            Me.Enabled = False
            Me.Visible = False
            ThisArcCenPt(0) = Val(gate.TheMainForm.TextBox_X.Text)
            ThisArcCenPt(1) = Val(gate.TheMainForm.TextBox_Y.Text)
            ThisArcCenPt(2) = Val(gate.TheMainForm.TextBox_Z.Text)
            If Not gate.SelectWcsPosition("选择起点", BasePos) Then
                Return
            End If
            If Not gate.SelectWcsPosition("选择终点", OtherPos) Then
                Return
            End If
            ' The result is the change in radial distance from the centre. For example, a start
            ' point 10 from the centre and an end point 25 from it give 15. The value can be
            ' negative when the end point is nearer.
            Dim oldDist As Double = Comput.DistOfTwoPt(BasePos, ThisArcCenPt)
            Dim newDist As Double = Comput.DistOfTwoPt(OtherPos, ThisArcCenPt) - oldDist
            TextBoxFirstDist.Text = newDist.ToString()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ' Runs on every path, including a cancelled pick, so the form always reappears.
            Me.Visible = True
            Me.Enabled = True

        End Try
    End Sub
    ''' <summary>
    ''' Same pick as Label4_Click, but the result fills the step box instead of the first distance.
    ''' </summary>
    Private Sub Label51_Click(sender As Object, e As EventArgs) Handles Label51.Click
        Dim BasePos As Double() = New Double(2) {}
        Dim OtherPos As Double() = New Double(2) {}
        Dim ThisArcCenPt As Double() = New Double(2) {}
        Try
            Me.Enabled = False
            Me.Visible = False
            ThisArcCenPt(0) = Val(gate.TheMainForm.TextBox_X.Text)
            ThisArcCenPt(1) = Val(gate.TheMainForm.TextBox_Y.Text)
            ThisArcCenPt(2) = Val(gate.TheMainForm.TextBox_Z.Text)
            If Not gate.SelectWcsPosition("选择起点", BasePos) Then
                Return
            End If
            If Not gate.SelectWcsPosition("选择终点", OtherPos) Then
                Return
            End If
            Dim oldDist As Double = Comput.DistOfTwoPt(BasePos, ThisArcCenPt)
            Dim newDist As Double = Comput.DistOfTwoPt(OtherPos, ThisArcCenPt) - oldDist
            TextBoxDelat.Text = newDist.ToString()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.Visible = True
            Me.Enabled = True

        End Try
    End Sub


    Private Sub Btn_Back_Click(sender As Object, e As EventArgs) Handles Btn_Back.Click
        Try
            ' If the mark is already gone, nothing is undone, but marks are still cleared. A
            ' second Back therefore has no effect.
            If gate.TheSess.DoesUndoMarkExist(OffsetMarkIdThis, ThisOffsetMarkName) Then
                gate.TheSess.UndoToMark(OffsetMarkIdThis, ThisOffsetMarkName)
                gate.TheMainForm.TextBox_X.Text = ThisCenPt_X_Str
                gate.TheMainForm.TextBox_Y.Text = ThisCenPt_Y_Str
                gate.TheMainForm.TextBox_Z.Text = ThisCenPt_Z_Str
            End If
            gate.TheSess.DeleteAllUndoMarks()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FormMoveAlongRadial_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        gate.TheMainForm.LocalDeleteUndoMarkID = True
        ' Drops the single Back mark and hands visibility and input back to the main form that
        ' Load hid.
        gate.TheSess.DeleteAllUndoMarks()
        gate.TheMainForm.Visible = True
        gate.TheMainForm.Enabled = True
        gate.TheMainForm.ClearWorkShopSpace()
    End Sub
End Class
