' Picks three points in NX, computes the centre of the circle through them and shows all
' coordinates in text boxes; a second button creates a point at that centre. The main form is
' hidden and disabled while this form is open and restored when it closes. Point creation reads
' the centre back from the text boxes, so a value typed there is what gets created.
Imports NXOpen
Imports NXOpen.UF
Public Class FormPt3_To_Cen
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub
    Private Sub FormPt3_To_Cen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TheMainForm.Visible = True
        TheMainForm.Enabled = True
        TheMainForm.BringToFront()
        TheMainForm.Focus()
    End Sub

    ''' <summary>
    ''' Hides the main form so only this dialog takes input; FormClosed undoes both settings.
    ''' </summary>
    Private Sub FormPt3_To_Cen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        Me.BringToFront()
    End Sub

    Private Sub BtbPickupPoint_Click(sender As Object, e As EventArgs) Handles BtbPickupPoint.Click
        ' These arrays start at zero, so a cancelled pick leaves that point at the origin.
        Dim startPoint(2) As Double
        Dim secondPoint(2) As Double
        Dim thirdPoint(2) As Double
        ' The form is hidden during the picks and must be shown again on every exit path below.
        Me.Enabled = False
        Me.Visible = False
        If SelectAcsPosition("请选择第一个点", startPoint) Then
            TextBox_X1.Text = Math.Round(startPoint(0), 10)
            TextBox_Y1.Text = Math.Round(startPoint(1), 10)
            TextBox_Z1.Text = Math.Round(startPoint(2), 10)
        End If
        If SelectAcsPosition("请选择第二个点", secondPoint) Then
            TextBox_X2.Text = Math.Round(secondPoint(0), 10)
            TextBox_Y2.Text = Math.Round(secondPoint(1), 10)
            TextBox_Z2.Text = Math.Round(secondPoint(2), 10)
        End If
        If SelectAcsPosition("请选择第三个点", thirdPoint) Then
            TextBox_X3.Text = Math.Round(thirdPoint(0), 10)
            TextBox_Y3.Text = Math.Round(thirdPoint(1), 10)
            TextBox_Z3.Text = Math.Round(thirdPoint(2), 10)
        End If
        ' Side lengths use the unrounded picks; the ten-place rounding above is for display only.
        Dim sideLen1 As Double = DistOfTwoPt(startPoint, secondPoint)
        Dim sideLen2 As Double = DistOfTwoPt(secondPoint, thirdPoint)
        Dim sideLen3 As Double = DistOfTwoPt(thirdPoint, startPoint)
        Dim halfLen As Double = 0.5 * (sideLen1 + sideLen2 + sideLen3)
        ' Heron's product s(s−a)(s−b)(s−c): zero for coincident or collinear points.
        If Math.Round(halfLen * (halfLen - sideLen1) * (halfLen - sideLen2) * (halfLen - sideLen3), 9) <= 0 Then
            MsgBox("选择的三个点无法构成圆。请注意 三点不能重合也不能共线！", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "警告")
            Me.Visible = True
            Me.Enabled = True
            Exit Sub
        End If
        Dim cenPt(2) As Double
        ComputCircLeCenPointByThreePoint(startPoint, secondPoint, thirdPoint, cenPt)
        TextBox_CenX.Text = Math.Round(cenPt(0), 10)
        TextBox_CenY.Text = Math.Round(cenPt(1), 10)
        TextBox_CenZ.Text = Math.Round(cenPt(2), 10)
        Me.Visible = True
        Me.BringToFront()
        Me.Focus()
        Me.Enabled = True
    End Sub

    Private Sub BtnCreatePoint_Click(sender As Object, e As EventArgs) Handles BtnCreatePoint.Click
        Dim cenPt(2) As Double
        Dim pointId1 As Tag = NXOpen.Tag.Null
        ' Val parses the leading numeric part of the text, so empty or non-numeric entries become
        ' 0.
        cenPt(0) = Val(TextBox_CenX.Text)
        cenPt(1) = Val(TextBox_CenY.Text)
        cenPt(2) = Val(TextBox_CenZ.Text)
        ufSess.Curve.CreatePoint(cenPt, pointId1)
        Dim disp As UFObj.DispProps
        Dim view_tag As Tag = NXOpen.Tag.Null
        ' The marker is drawn in the current work view as well as the created point.
        Call ufSess.View.AskWorkView(view_tag)
        Call ufSess.Disp.DisplayTemporaryPoint(view_tag, CType(4, UFDisp.ViewType), cenPt, disp, CType(60, UFDisp.PolyMarker))
    End Sub
End Class
