''' <summary>
''' Shows a temporary message beside earlier ones and counts down its remaining time until it closes
''' itself. Shared gate fields carry the message text and the placement offsets. Timer1 closes the
''' form after the configured time, Timer2 closes it once the shared close flag is set, and Timer3
''' updates the countdown label. Closing also clicking Label3 shuts it.
''' </summary>
Public Class FormShowMessage
    ''' <summary>
    ''' This is read once when the form is created, so it is the starting value that Timer3 counts
    ''' down from.
    ''' </summary>
    Dim ThisTimeValue As Double = Comput.ShowTempMessageTime

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub FormShowMessage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        gate.TheShowTempLocation = 0
        Timer3.Stop()
        Timer2.Stop()
        Timer1.Stop()
        Timer3.Enabled = False
        Timer2.Enabled = False
        Timer1.Enabled = False
    End Sub

    Private Sub FormShowMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DeltaHeight As Integer = Me.Height - Me.DisplayRectangle.Height
        Label1.Text = gate.TheShowTempMessage
        Label2.Text = Format(ThisTimeValue, "0.0")
        Label2.Top = Label1.Top
        Label2.Left = Label1.Left + Label1.Width + 4
        Label2.Height = Label1.Height
        Label3.Top = Label1.Top
        Label3.Left = Label2.Left + Label2.Width + 4
        Label3.Height = Label1.Height
        If gate.TheShowTempLocationDelat_Y > 0 Then
            ' A positive vertical offset moves up by this form's outer height plus frame on each
            ' showing; e.g. 500, height 100, frame 30 gives 370.
            gate.TheShowTempLocationDelat_Y = gate.TheShowTempLocationDelat_Y - Me.Height - DeltaHeight
            Label1.BackColor = Color.Gold
        Else
            Label1.BackColor = Color.White
        End If
        ' Continuing the example, the top becomes 15 + 370 = 385.
        Me.Top = CInt(0.5 * DeltaHeight) + gate.TheShowTempLocationDelat_Y
        Me.Left = gate.TheShowTempLocation + CInt(0.5 * DeltaHeight) + gate.TheShowTempLocationDelat_X

        ' The next message is placed right after this form's right edge, and closing resets the
        ' position to 0 for any form.
        gate.TheShowTempLocation = Me.Left + Me.Width

        ' Converts seconds to milliseconds, e.g. 3.0 gives 3000.
        Timer1.Interval = CInt(1000 * Comput.ShowTempMessageTime)
        Timer1.Enabled = True
        Timer1.Start()
        Timer2.Enabled = True
        Timer2.Start()
        Timer3.Enabled = True
        Timer3.Start()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If gate.CloseShowMessageDialog Then
            Me.Close()
        End If
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        ' Each tick subtracts 0.1, so the label only matches real seconds if Timer3 ticks every
        ' 100 ms.
        ThisTimeValue = ThisTimeValue - 0.1
        Label2.Text = Format(ThisTimeValue, "0.0 ")
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Me.Close()
    End Sub

    Private Sub FlowLayoutPanel1_SizeChanged(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.Resize
        Me.Refresh()
    End Sub
End Class
