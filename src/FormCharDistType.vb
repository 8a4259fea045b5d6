''' <summary>
''' Lets the user pick one of eight character distribution settings, numbered 0 to 7, for the text
''' box selected by CurrentBox. It keeps four views of that choice in step: the label's image index,
''' a preview bitmap, the remark text copied from the matching menu item, and the menu's check
''' marks. The choice is written into TheTextFormatParam(CurrentBox - 1).CharDistLocate as soon as a
''' menu item or a click on the preview changes it, and that field is the shared state every handler
''' reads back. Each change runs in the same order: clear all checks, set the label index, store the
''' value, reload p&lt;n&gt;.bmp, then refresh the remark. OK copies the label's index back into the
''' field and into CharDistImageIndex before closing. Back only closes, so a choice already stored
''' stays stored.
''' </summary>
Public Class FormCharDistType
    ''' <summary>
    ''' Preview bitmaps p0.bmp to p7.bmp are read from this folder under the NX base directory.
    ''' The read throws if the selected file is missing. It goes through a stream: Mono's image loader takes the path
    ''' as it stands, backslashes and all.
    ''' </summary>
    Dim ThisImagePath As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") + "\GALROTEC_Soft\ArcText\CharDist\Image"

    Private Sub FormCharDistType_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load only mirrors the stored value and does not write it, so the form opens on the
        ' choice the box already had. Every lookup uses CurrentBox - 1, so CurrentBox 1 reads
        ' element 0.
        LabelEditFontDist.ImageIndex = TheTextFormatParam(CurrentBox - 1).CharDistLocate
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    ''' <summary>
    ''' Copies the caption of the menu item whose number matches ThisIndex into the remark box, so
    ''' the menu captions also serve as the descriptions. An index outside 0 to 7 leaves the remark
    ''' as it was.
    ''' </summary>
    Private Sub SetRemString(ThisIndex As Integer)
        Select Case ThisIndex
            Case 0
                TextBoxRem.Text = FontJustMenuItem_0.Text

            Case 1
                TextBoxRem.Text = FontJustMenuItem_1.Text
            Case 2
                TextBoxRem.Text = FontJustMenuItem_2.Text
            Case 3
                TextBoxRem.Text = FontJustMenuItem_3.Text
            Case 4
                TextBoxRem.Text = FontJustMenuItem_4.Text
            Case 5
                TextBoxRem.Text = FontJustMenuItem_5.Text
            Case 6
                TextBoxRem.Text = FontJustMenuItem_6.Text
            Case 7
                TextBoxRem.Text = FontJustMenuItem_7.Text
        End Select
    End Sub

    ''' <summary>
    ''' Unchecks all eight menu items. Callers then check the one that matches, so at most one item
    ''' stays checked.
    ''' </summary>
    Private Sub SetFontJustEnable()
        FontJustMenuItem_0.Checked = False
        FontJustMenuItem_1.Checked = False
        FontJustMenuItem_2.Checked = False
        FontJustMenuItem_3.Checked = False
        FontJustMenuItem_4.Checked = False
        FontJustMenuItem_5.Checked = False
        FontJustMenuItem_6.Checked = False
        FontJustMenuItem_7.Checked = False
    End Sub

    ''' <summary>
    ''' Runs each time the menu is about to show and rebuilds the check marks from the stored value,
    ''' so they match even after the picture handler has changed it.
    ''' </summary>
    Private Sub ContextMenuStripFontJust_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripFontJust.Opening
        SetFontJustEnable()
        Select Case TheTextFormatParam(CurrentBox - 1).CharDistLocate
            Case 0
                FontJustMenuItem_0.Checked = True
            Case 1
                FontJustMenuItem_1.Checked = True
            Case 2
                FontJustMenuItem_2.Checked = True
            Case 3
                FontJustMenuItem_3.Checked = True
            Case 4
                FontJustMenuItem_4.Checked = True
            Case 5
                FontJustMenuItem_5.Checked = True
            Case 6
                FontJustMenuItem_6.Checked = True
            Case 7
                FontJustMenuItem_7.Checked = True
        End Select
    End Sub

    Private Sub LabelEditFontDist_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelEditFontDist.MouseDown
        If e.Button = MouseButtons.Left Then
            ' Only a left click opens the menu, at the click point. e.Location is relative to the
            ' label, which is why the label is passed as the control to show against.
            ContextMenuStripFontJust.Show(Me.LabelEditFontDist, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Each of the eight item handlers repeats the same steps with its own number. A new setting
    ''' would need a handler here, a case in SetRemString and in both check-mark Select blocks, a
    ''' p&lt;n&gt;.bmp file, and new bounds in place of 7 in the picture handler.
    ''' </summary>
    Private Sub FontJustMenuItem_0_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_0.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 0
        FontJustMenuItem_0.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 0
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub FontJustMenuItem_1_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_1.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 1
        FontJustMenuItem_1.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 1
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub FontJustMenuItem_2_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_2.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 2
        FontJustMenuItem_2.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 2
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub FontJustMenuItem_3_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_3.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 3
        FontJustMenuItem_3.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 3
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub FontJustMenuItem_4_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_4.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 4
        FontJustMenuItem_4.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 4
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub FontJustMenuItem_5_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_5.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 5
        FontJustMenuItem_5.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 5
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub FontJustMenuItem_6_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_6.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 6
        FontJustMenuItem_6.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 6
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub FontJustMenuItem_7_Click(sender As Object, e As EventArgs) Handles FontJustMenuItem_7.Click
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = 7
        FontJustMenuItem_7.Checked = True
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = 7
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + TheTextFormatParam(CurrentBox - 1).CharDistLocate.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' The label's index is the value written back. Every path in this form sets it together
        ' with CharDistLocate, so the two agree at this point.
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = LabelEditFontDist.ImageIndex
        ' The confirmed choice is also kept in CharDistImageIndex, as the main window's menu does.
        CharDistImageIndex = TheTextFormatParam(CurrentBox - 1).CharDistLocate
        Me.Close()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Closes without writing anything. Values stored earlier by the menu items or the picture
        ' clicks are not rolled back.
        Me.Close()
    End Sub

    Private Sub PictureBoxCharDist_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBoxCharDist.MouseDown
        ' Stepping starts from the box's current choice, which Load and the menu items may have set.
        CharDistImageIndex = TheTextFormatParam(CurrentBox - 1).CharDistLocate
        ' A middle click confirms through the OK handler and returns at once, skipping the
        ' stepping below. e is passed as Nothing, which BtnOk_Click does not read.
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            BtnOk_Click(sender, Nothing)
            Exit Sub
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            CharDistImageIndex = CharDistImageIndex + 1
        End If

        ' This is a separate If, not part of the chain above, but a press reports one button, so
        ' left and right never both apply.
        If e.Button = MouseButtons.Right Then
            CharDistImageIndex = CharDistImageIndex - 1
        End If
        ' Wraps the step around 0 to 7. From 7, a left click gives 8, which becomes 0. From 0, a
        ' right click gives -1, which becomes 7. Any other button leaves the value unchanged and
        ' just redraws it.
        If CharDistImageIndex > 7 Then
            CharDistImageIndex = 0
        End If
        If CharDistImageIndex < 0 Then
            CharDistImageIndex = 7
        End If
        SetFontJustEnable()
        LabelEditFontDist.ImageIndex = CharDistImageIndex
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = CharDistImageIndex
        ' The file name is built from the wrapped index, so only p0.bmp to p7.bmp can be requested
        ' here.
        PictureBoxCharDist.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisImagePath + "\p" + CharDistImageIndex.ToString + ".bmp")))
        SetRemString(TheTextFormatParam(CurrentBox - 1).CharDistLocate)

        ' Puts the check mark on the item matching the new value, with the same logic as the
        ' Opening handler, so the menu agrees with the picture before it is shown again.
        SetFontJustEnable()
        Select Case TheTextFormatParam(CurrentBox - 1).CharDistLocate
            Case 0
                FontJustMenuItem_0.Checked = True
            Case 1
                FontJustMenuItem_1.Checked = True
            Case 2
                FontJustMenuItem_2.Checked = True
            Case 3
                FontJustMenuItem_3.Checked = True
            Case 4
                FontJustMenuItem_4.Checked = True
            Case 5
                FontJustMenuItem_5.Checked = True
            Case 6
                FontJustMenuItem_6.Checked = True
            Case 7
                FontJustMenuItem_7.Checked = True
        End Select

    End Sub
End Class
