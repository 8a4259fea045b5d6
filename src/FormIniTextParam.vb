''' <summary>
''' Lets the user edit shared radial scale and belt settings: Load copies the current values into
''' the controls, OK writes them back and closes, and Cancel closes without writing anything.
''' </summary>
Public Class FormIniTextParam

    Private Sub FormIniTextParam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckBoxRadScale.Checked = RadialScaleOpen
        CheckBox_ScaleRadiusUseCharHeight.Checked = RadialScaleUseCharHeight
        RdbBeltWidth.Checked = RadialBeltUse
        RdbBeltScale.Checked = Not RadialBeltUse
        TextBox_RadScale.Text = RadialIniScaleValue.ToString
        TextBox_RadBeltWidth.Text = RadialBeltWidthStr
        ' The scale is shown as a diameter, so a stored radius of 5 appears as 10.
        TextBox_ScaleDia.Text = (2 * ScaleRadialValue).ToString
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click

        RadialScaleOpen = CheckBoxRadScale.Checked
        RadialScaleUseCharHeight = CheckBox_ScaleRadiusUseCharHeight.Checked
        RadialBeltUse = RdbBeltWidth.Checked
        RadialIniScaleValue = Val(TextBox_RadScale.Text)
        RadialBeltWidthStr = TextBox_RadBeltWidth.Text
        ' Val returns 0 for non-numeric text, and halving turns an entered diameter of 10 back
        ' into radius 5.
        ScaleRadialValue = 0.5 * Val(TextBox_ScaleDia.Text)
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
