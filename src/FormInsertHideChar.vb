Option Compare Text
''' <summary>
''' Dialog for choosing one character from a rich-text character sheet, setting its hide width, and
''' inserting it into TheCurrentRichBox at TheMainInsertLocation. Its position, size and zoom live
''' in shared fields, so the next opening restores them.
''' </summary>
Public Class FormInsertHideChar
    Private Sub RTBox_Click(sender As Object, e As EventArgs) Handles RTBox.Click
        ' Records the caret position so Load, Shown and DoubleClick can reselect the same
        ' character. Showing it in TextBoxShow raises TextChanged, which fills the width field and
        ' colour.
        InsertHideLocation = RTBox.SelectionStart
        RTBox.SelectionLength = 1
        TextBoxShow.Text = RTBox.SelectedText
    End Sub
    Private Sub RTBox_DoubleClick(sender As Object, e As EventArgs) Handles RTBox.DoubleClick
        ' A double-click also raises Click first, so InsertHideLocation already holds this
        ' position; reselecting it undoes any word selection the double-click made before
        ' inserting.
        RTBox.SelectionStart = InsertHideLocation
        RTBox.SelectionLength = 1
        TextBoxShow.Text = RTBox.SelectedText
        BtnInsert_Click(sender, e)

    End Sub


    Private Sub FormInsertHideChar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The sheet of selectable characters is read from the iniFile folder under IniFilePath as
        ' RTF.
        RTBox.LoadFile(IniFilePath & "\iniFile\HideChar.rtf", RichTextBoxStreamType.RichText)
        RTBox.SelectionStart = InsertHideLocation
        RTBox.SelectionLength = 1
        RTBox.BulletIndent = 0
        ' Called directly because the selection above does not change TextBoxShow, so its
        ' TextChanged would not fire on its own.
        TextBoxShow_TextChanged(sender, e)
        Me.Width = InsertHideCharFormWidth
        Me.Height = insertHideCharFormHeigth
        RTBox.ZoomFactor = InsertHideCharFormZoom
        ' Lays out the controls for the restored size. This does not rely on SizeChanged having
        ' fired when Width and Height were set.
        FormInsertHideChar_SizeChanged(sender, e)

    End Sub
    Private Sub BtnInsert_Click(sender As Object, e As EventArgs) Handles BtnInsert.Click
        ' Only the first character decides the code, but the whole field text is what gets
        ' inserted. An empty field sets the code to -1 and leaves every table untouched.
        InsertHideChar = TextBoxShow.Text
        If Not (InsertHideChar = "") Then
            InsertHideCode = AscW(InsertHideChar)
        Else
            InsertHideCode = -1
            Exit Sub
        End If
        Dim TheHideCode As Integer = AscW(InsertHideChar)

        DistHideChar(TheHideCode).CharName = TextBoxShow.Text
        ' This reverses the display formula in TextBoxShow_TextChanged. With CharHeight(0) = 20,
        ' typing 5 stores 5 * 10 / 20 = 2.5, and the field shows 0.1 * 20 * 2.5 = 5.0 again.
        DistHideChar(TheHideCode).CharWidth = (Val(TextBoxHideWidth.Text) * 10.0#) / CharHeight(0)
        ' Rounding to 12 digits treats tiny floating-point leftovers as zero, so a width of 0
        ' marks the character as not hidden.
        If Math.Round(DistHideChar(TheHideCode).CharWidth, 12) = 0 Then
            DistHideChar(TheHideCode).HideCharID = False
        Else
            DistHideChar(TheHideCode).HideCharID = True
        End If

        ' The entry is copied into the per-box table chosen by CurrentBox. Values 1 to 10 each
        ' have their own table; any other value updates only DistHideChar.
        If CurrentBox = 1 Then
            TheDistHideChar1(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar1(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar1(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 2 Then
            TheDistHideChar2(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar2(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar2(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 3 Then
            TheDistHideChar3(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar3(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar3(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 4 Then
            TheDistHideChar4(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar4(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar4(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 5 Then
            TheDistHideChar5(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar5(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar5(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If

        If CurrentBox = 6 Then
            TheDistHideChar6(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar6(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar6(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 7 Then
            TheDistHideChar7(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar7(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar7(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 8 Then
            TheDistHideChar8(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar8(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar8(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 9 Then
            TheDistHideChar9(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar9(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar9(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        If CurrentBox = 10 Then
            TheDistHideChar10(InsertHideCode).CharName = DistHideChar(InsertHideCode).CharName
            TheDistHideChar10(InsertHideCode).CharWidth = DistHideChar(InsertHideCode).CharWidth
            TheDistHideChar10(InsertHideCode).HideCharID = DistHideChar(InsertHideCode).HideCharID
        End If
        ' Only codes 0 to 65534 are inserted. An empty field stores nothing and inserts nothing.
        If InsertHideCode >= 0 And InsertHideCode < TheWindowsCharUpBoundary Then
            ' This replaces the current selection. The following lines assume it began at
            ' TheMainInsertLocation, and they reselect the one character there so it can be
            ' restyled.
            TheCurrentRichBox.SelectedText = InsertHideChar
            TheCurrentRichBox.SelectionStart = TheMainInsertLocation
            TheCurrentRichBox.SelectionLength = 1
            If DistHideChar(InsertHideCode).HideCharID = True Then
                TheCurrentRichBox.SelectionFont = RTBHideCharFont
                TheCurrentRichBox.SelectionColor = RTBHideCharColor
            End If
            ' Advancing by one and collapsing the selection places the caret after the new
            ' character, so repeated inserts append in order.
            TheMainInsertLocation += 1
            TheCurrentRichBox.SelectionStart = TheMainInsertLocation
            TheCurrentRichBox.SelectionLength = 0

        End If

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Leaves InsertHideChar empty before closing; InsertHideCode and the tables keep their
        ' values.
        InsertHideChar = ""
        Close()
    End Sub

    Private Sub FormInsertHideChar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        RTBox.SelectionStart = InsertHideLocation
        RTBox.SelectionLength = 1
        ' Repeats the Load steps after the form is visible. The explicit TextChanged call at the
        ' end is needed because assigning the same text again does not raise the event.
        TextBoxShow.Text = RTBox.SelectedText
        Me.Width = InsertHideCharFormWidth
        Me.Height = insertHideCharFormHeigth
        RTBox.ZoomFactor = InsertHideCharFormZoom
        FormInsertHideChar_SizeChanged(sender, e)
        TextBoxShow_TextChanged(sender, e)
    End Sub

    Private Sub TextBoxShow_TextChanged(sender As Object, e As EventArgs) Handles TextBoxShow.TextChanged
        Dim i As Integer = 0
        ' An empty field leaves the width text and colour as they were.
        If TextBoxShow.Text = "" Then
        Else
            i = AscW(TextBoxShow.Text)
            ' The format shows at least one decimal and up to ten, e.g. 5 becomes "5.0" and 2.25
            ' stays "2.25".
            TextBoxHideWidth.Text = Format(0.1 * CharHeight(0) * DistHideChar(i).CharWidth, "0.0#########")
            If DistHideChar(i).HideCharID = True Then
                TextBoxShow.ForeColor = RTBHideCharColor
            Else
                ' Characters that are not hidden are shown in the main box colour, hidden ones in
                ' the hide colour.
                TextBoxShow.ForeColor = RTBoxMainColor1
            End If
        End If
    End Sub

    Private Sub FormInsertHideChar_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Dim fWidth = Me.Width
        Dim fHeigth = Me.Height
        ' Storing the size here lets the next Load or Shown reopen the form at the size the user
        ' left it.
        InsertHideCharFormWidth = fWidth
        insertHideCharFormHeigth = fHeigth
        ' The box fills the width except for a 130-pixel strip on the right that holds the
        ' buttons.
        RTBox.Width = fWidth - RTBox.Left - 130
        ' Each control's Left is half of Centerx minus its width, which centres it on Centerx / 2,
        ' near the middle of that right strip. Example: form width 600 and RTBox.Left 10 give
        ' RTBox.Width 460 and Centerx 1068; a 100-pixel button gets Left 484, so its centre is at
        ' 534.
        Dim Centerx As Integer = fWidth + RTBox.Left + RTBox.Width - 2
        TextBoxShow.Left = CInt(0.5 * (Centerx - TextBoxShow.Width))
        TextBoxHideWidth.Left = CInt(0.5 * (Centerx - TextBoxHideWidth.Width))
        BtnInsert.Left = CInt(0.5 * (Centerx - BtnInsert.Width))
        BtnCancel.Left = CInt(0.5 * (Centerx - BtnCancel.Width))
        BtnZoomLarge.Left = CInt(0.5 * (Centerx - BtnZoomLarge.Width))
        BtnZoomReal.Left = CInt(0.5 * (Centerx - BtnZoomReal.Width))
        BtnZoomSmall.Left = CInt(0.5 * (Centerx - BtnZoomSmall.Width))
        ' Leaves 1.75 label heights of space below the box.
        RTBox.Height = fHeigth - RTBox.Top - CInt(1.75 * Label2.Height)

    End Sub

    Private Sub BtnZoomLarge_Click(sender As Object, e As EventArgs) Handles BtnZoomLarge.Click
        ' Starts from the box's actual zoom rather than the stored one. Each press multiplies by
        ' 1.25 (1 → 1.25 → 1.5625), and the result is capped at 64.
        InsertHideCharFormZoom = RTBox.ZoomFactor
        InsertHideCharFormZoom = 1.25 * InsertHideCharFormZoom
        If InsertHideCharFormZoom > 64 Then
            InsertHideCharFormZoom = 64
        End If
        RTBox.ZoomFactor = InsertHideCharFormZoom
    End Sub

    Private Sub BtnZoomReal_Click(sender As Object, e As EventArgs) Handles BtnZoomReal.Click
        ' The stored zoom is reset too, so the next opening also starts at 1.
        InsertHideCharFormZoom = 1
        RTBox.ZoomFactor = 1

    End Sub

    Private Sub BtnZoomSmall_Click(sender As Object, e As EventArgs) Handles BtnZoomSmall.Click
        InsertHideCharFormZoom = RTBox.ZoomFactor
        ' Each press multiplies by 0.8 (1 → 0.8 → 0.64), with a floor of 0.1.
        InsertHideCharFormZoom = 4 * InsertHideCharFormZoom / 5
        If InsertHideCharFormZoom <= 0.1 Then
            InsertHideCharFormZoom = 0.1
        End If
        RTBox.ZoomFactor = InsertHideCharFormZoom

    End Sub

    Private Sub RTBox_MouseEnter1(sender As Object, e As EventArgs) Handles RTBox.MouseEnter
        ' Takes focus as soon as the pointer enters, so the box responds to input without a click
        ' first.
        RTBox.Focus()
    End Sub
End Class
