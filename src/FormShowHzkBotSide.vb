''' <summary>
''' Shows a bound picture and the two floor widths for editing, storing them back into the shared
''' values only when OK is pressed; Cancel closes without changing them.
''' </summary>
Public Class FormShowHzkBotSide
    Private Sub FormShowHzkBotSide_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.LoadAsync(IniFilePath + "\HzkBotBound.png")
        TextBox_SideWidth.Text = HzkDalbezoFloorSideWidth.ToString
        TextBox_SlotWidth.Text = HzkDalbezoFloorSlotWidth.ToString
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Val reads the leading number from the text, so non-numeric input stores 0 and text like
        ' "12mm" stores 12.
        HzkDalbezoFloorSideWidth = Val(TextBox_SideWidth.Text)
        HzkDalbezoFloorSlotWidth = Val(TextBox_SlotWidth.Text)
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
