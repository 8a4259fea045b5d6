' Handles the main form's commands for hidden characters, the ten text zones and two modelling
' modes. The hidden-character commands prepare and open the insert and edit dialogs, list Unicode
' characters, and reverse the current box's text. Each zone checkbox stores its state in a
' DrawPart flag and calls ShowTextPart, which rebuilds the nested splitter layout so that only
' panels holding enabled zones take space. The insert handler copies the table of the box numbered
' CurrentBox into the shared DistHideChar array before its dialog opens, so the dialog works on
' that box's entries. The arc-text and combined-character handlers first reset shared mode state
' through ModelRetrive and then apply their own settings; combined-character mode also forces
' zones 1-3 on and zones 4-10 off.
Option Compare Text

Imports System.Text

Imports Microsoft.VisualBasic.Interaction

Imports NXOpen
Imports NXOpen.UI
Imports NXOpen.Utilities
Imports NXOpen.Face
Imports NXOpen.BodyDexCollection


Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Sets the insert flag, saves the caret position, makes sure a live insert dialog exists,
    ''' calls GetValueFromTxt, copies the current box's hidden-character table into DistHideChar and
    ''' then shows the dialog. Any exception is shown as text in a message box.
    ''' </summary>
    Private Sub InsertHideCharToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertHideCharToolStripMenuItem.Click

        Dim N As Integer = 0
        Try
            InsertHideCode = -1 '当出现在值为"是-1"，否则进入隐形字定义窗口
            ' The caret position is saved before the dialog takes focus; the edit handler later
            ' selects the character at this same saved position.
            TheMainInsertLocation = TheCurrentRichBox.SelectionStart
            ' Created is False for a form that was never shown or was already destroyed, so a new
            ' instance is made only then; otherwise the existing one is reused.
            If TheInsertHideCharForm.Created = False Then
                TheInsertHideCharForm = New FormInsertHideChar
            End If
            Call GetValueFromTxt()

            ' CurrentBox picks which of the ten per-box tables is copied, entry by entry from 0 to
            ' TheWindowsCharUpBoundary, copying name, width and ID. Each test is for a different
            ' value, so at most one block runs; for example, CurrentBox = 3 copies
            ' TheDistHideChar3(N) for every N. If CurrentBox is outside 1-10, DistHideChar keeps
            ' what it held before.
            If CurrentBox = 1 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar1(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar1(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar1(N).HideCharID
                Next
            End If
            If CurrentBox = 2 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar2(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar2(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar2(N).HideCharID
                Next
            End If
            If CurrentBox = 3 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar3(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar3(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar3(N).HideCharID
                Next
            End If
            If CurrentBox = 4 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar4(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar4(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar4(N).HideCharID
                Next
            End If
            If CurrentBox = 5 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar5(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar5(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar5(N).HideCharID
                Next
            End If
            If CurrentBox = 6 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar6(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar6(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar6(N).HideCharID
                Next
            End If
            If CurrentBox = 7 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar7(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar7(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar7(N).HideCharID
                Next
            End If
            If CurrentBox = 8 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar8(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar8(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar8(N).HideCharID
                Next
            End If
            If CurrentBox = 9 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar9(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar9(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar9(N).HideCharID
                Next
            End If
            If CurrentBox = 10 Then
                For N = 0 To TheWindowsCharUpBoundary
                    DistHideChar(N).CharName = TheDistHideChar10(N).CharName
                    DistHideChar(N).CharWidth = TheDistHideChar10(N).CharWidth
                    DistHideChar(N).HideCharID = TheDistHideChar10(N).HideCharID
                Next
            End If

            ' Modal with this form as owner, so the handler returns only after the dialog closes.
            TheInsertHideCharForm.ShowDialog(Me)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one string of single UTF-16 units and shows it in a modal FormShowASC text box.
    ''' StringBuilder keeps this to one growing buffer instead of a new string for each of tens of
    ''' thousands of appends.
    ''' </summary>
    Private Sub UnicodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnicodeToolStripMenuItem.Click
        Dim TheFormShowASC As New FormShowASC
        TheFormShowASC.Text = "Unicode字符集(世界上绝大多数语言字符集)"
        Dim sb As New StringBuilder
        ' The list starts at 32 to leave out the control characters below space, and leaves out
        ' the surrogates U+D800 to U+DFFF, which are no characters alone: 65504 - 2048 = 63456
        ' entries, each a single UTF-16 unit, so only codes up to U+FFFF are listed.
        For i As Integer = 32 To TheWindowsCharUpBoundary
            ' Example: i = &HD7FF passes the first test and is appended, while i = &HD800 fails
            ' both tests and is skipped, as is every code through &HDFFF.
            If i < &HD800 Or i > &HDFFF Then sb.Append(ChrW(i))
        Next

        TheFormShowASC.TextBoxShow.Text = sb.ToString()

        TheFormShowASC.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Asks for confirmation and, on Yes, replaces the current box's text with its characters in
    ''' reverse order; for example, "abc" becomes "cba". The reversal works on UTF-16 units, not on
    ''' displayed characters.
    ''' </summary>
    Private Sub RevToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RevToolStripMenuItem.Click
        Dim TheDialogResuld As DialogResult
        ' Button2 is the default, so pressing Enter answers No and leaves the text untouched.
        TheDialogResuld = MessageBox.Show("文本反转后，本区域的排版格式信息将全部丢失(隐形字除外，但是需刷新显示)，建议保存副本后再继续。是否继续反转？", "警告消息", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly)

        Dim N As Integer = 0
        Dim TestString As String = ""
        If TheDialogResuld = DialogResult.Yes Then
            ' ToCharArray gives a separate array, so the in-place Array.Reverse does not touch the
            ' box until Text is assigned at the end.
            Dim ArrChar() As Char = TheCurrentRichBox.Text.ToCharArray()
            Array.Reverse(ArrChar)
            ' Rebuilds the string one char at a time; for the reversed array c, b, a, TestString
            ' grows "c", "cb", "cba".
            For N = 0 To ArrChar.Length - 1
                TestString += ArrChar(N)
            Next
            TheCurrentRichBox.Text = TestString
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the reverse handler with the same arguments.
    ''' </summary>
    Private Sub CRevToolStripMenuItem_Click(sender As Object, e As EventArgs)
        RevToolStripMenuItem_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Selects the single character to the right of the saved caret position, stores its UTF-16
    ''' code in HideCharBound and runs SetupCharDistAndHideChar with StartFormCharComb raised. Any
    ''' exception ends the handler without a message.
    ''' </summary>
    Private Sub EditHideCharToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditHideCharToolStripMenuItem.Click
        TheCurrentRichBox.SelectionStart = TheMainInsertLocation
        TheCurrentRichBox.SelectionLength = 1
        Try
            CurrentHideChar = TheCurrentRichBox.SelectedText
            ' The selection is empty when the saved position is at the end of the text; the user
            ' is told to put the caret before the hidden character and nothing else changes.
            If CurrentHideChar = "" Then
                MessageBox.Show("光标的右边可能不存在任何有效字符！请首先把光标放置在要指定的隐形字符的前面。", "没有指定有效的隐形字符")
                Exit Sub
            End If
            ' AscW returns the UTF-16 code of the selected char; for example, "A" gives 65.
            HideCharBound = AscW(CurrentHideChar)
            ' The flag is True only while the setup runs, so code reached from it can tell it was
            ' started here. If the setup throws, the empty Catch skips the reset and the flag
            ' stays True.
            StartFormCharComb = True
            SetupCharDistAndHideChar()
            StartFormCharComb = False

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The context-menu item and the label both route to the same edit handler, so editing
    ''' behaviour lives in one place.
    ''' </summary>
    Private Sub CEditHideCharToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CEditHideCharToolStripMenuItem.Click
        EditHideCharToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same route as the context-menu item.
    ''' </summary>
    Private Sub LabelSetupHideChar_Click(sender As Object, e As EventArgs) Handles LabelSetupHideChar.Click
        EditHideCharToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Zone 1 can't be switched off. Unchecking redraws once with the flag False and then checks
    ''' the box again, which re-enters this handler with True, redraws with zone 1 shown and focuses
    ''' RtBox1. After that the outer call only sets a flag that is already True.
    ''' </summary>
    Private Sub ChkPart1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart1.CheckedChanged
        DrawPart1 = ChkPart1.Checked
        Call ShowTextPart()

        If DrawPart1 = True Then
            RtBox1.Focus()
        End If

        If DrawPart1 = False Then
            ChkPart1.Checked = True
            DrawPart1 = True
        End If
    End Sub

    ''' <summary>
    ''' Refuses to close zone 2 while RtBox2 holds text. Setting Checked back to True re-enters this
    ''' handler, which redraws with the zone shown; the outer call then continues, reads Checked as
    ''' True and redraws again. Focus goes to the zone if it is shown, otherwise to RtBox1.
    ''' </summary>
    Private Sub ChkPart2_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart2.CheckedChanged
        If Me.ChkPart2.Checked = False Then
            If Me.RtBox2.Text <> "" Then
                MsgBox("第二区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart2.Checked = True
            End If
        End If

        ' The flag is read from the checkbox after the guard rather than from the state that
        ' raised the event, so a refused close is stored as True.
        DrawPart2 = Me.ChkPart2.Checked
        Call ShowTextPart()

        If DrawPart2 = True Then
            Me.RtBox2.Focus()
        Else
            Me.RtBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same guard, re-entry and focus rule as zone 2, applied to RtBox3.
    ''' </summary>
    Private Sub ChkPart3_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart3.CheckedChanged
        If Me.ChkPart3.Checked = False Then
            If Me.RtBox3.Text <> "" Then
                MsgBox("第三区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart3.Checked = True
            End If
        End If

        DrawPart3 = Me.ChkPart3.Checked
        Call ShowTextPart()

        If DrawPart3 = True Then
            Me.RtBox3.Focus()
        Else
            Me.RtBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and focus rule as zone 2, applied to RtBox4.
    ''' </summary>
    Private Sub ChkPart4_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart4.CheckedChanged
        If Me.ChkPart4.Checked = False Then
            If Me.RtBox4.Text <> "" Then
                MsgBox("第四区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart4.Checked = True
            End If
        End If

        DrawPart4 = Me.ChkPart4.Checked
        Call ShowTextPart()

        If DrawPart4 = True Then
            Me.RtBox4.Focus()
        Else
            Me.RtBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and focus rule as zone 2, applied to RtBox5.
    ''' </summary>
    Private Sub ChkPart5_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart5.CheckedChanged
        If Me.ChkPart5.Checked = False Then
            If Me.RtBox5.Text <> "" Then
                MsgBox("第五区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart5.Checked = True
            End If
        End If

        DrawPart5 = Me.ChkPart5.Checked
        Call ShowTextPart()

        If DrawPart5 = True Then
            Me.RtBox5.Focus()
        Else
            Me.RtBox1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same guard and focus rule as zone 2, applied to RtBox6.
    ''' </summary>
    Private Sub ChkPart6_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart6.CheckedChanged
        If Me.ChkPart6.Checked = False Then
            If Me.RtBox6.Text <> "" Then
                MsgBox("第六区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart6.Checked = True
            End If
        End If

        DrawPart6 = Me.ChkPart6.Checked
        Call ShowTextPart()

        If DrawPart6 = True Then
            Me.RtBox6.Focus()
        Else
            Me.RtBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and focus rule as zone 2, applied to RtBox7.
    ''' </summary>
    Private Sub ChkPart7_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart7.CheckedChanged
        If Me.ChkPart7.Checked = False Then
            If Me.RtBox7.Text <> "" Then
                MsgBox("第七区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart7.Checked = True
            End If
        End If

        DrawPart7 = Me.ChkPart7.Checked
        Call ShowTextPart()

        If DrawPart7 = True Then
            Me.RtBox7.Focus()
        Else
            Me.RtBox1.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Same guard and focus rule as zone 2, applied to RtBox8.
    ''' </summary>
    Private Sub ChkPart8_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart8.CheckedChanged
        If Me.ChkPart8.Checked = False Then
            If Me.RtBox8.Text <> "" Then
                MsgBox("第八区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart8.Checked = True
            End If
        End If

        DrawPart8 = Me.ChkPart8.Checked
        Call ShowTextPart()

        If DrawPart8 = True Then
            Me.RtBox8.Focus()
        Else
            Me.RtBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and focus rule as zone 2, applied to RtBox9.
    ''' </summary>
    Private Sub ChkPart9_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart9.CheckedChanged
        If Me.ChkPart9.Checked = False Then
            If Me.RtBox9.Text <> "" Then
                MsgBox("第九区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart9.Checked = True
            End If
        End If

        DrawPart9 = Me.ChkPart9.Checked
        Call ShowTextPart()
        If DrawPart9 = True Then
            Me.RtBox9.Focus()
        Else
            Me.RtBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same guard and focus rule as zone 2, applied to RtBox10.
    ''' </summary>
    Private Sub ChkPart10_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPart10.CheckedChanged
        If Me.ChkPart10.Checked = False Then
            If Me.RtBox10.Text <> "" Then
                MsgBox("第十区有字符存在，不能关闭！请将本区清空后再关闭", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                Me.ChkPart10.Checked = True
            End If
        End If

        DrawPart10 = Me.ChkPart10.Checked
        Call ShowTextPart()
        If DrawPart10 = True Then
            Me.RtBox10.Focus()
        Else
            Me.RtBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the layout from the ten DrawPart flags. The panels opened below follow a tree: the
    ''' outer splitter holds zones 1-2 and 3-10; the 3-10 splitter holds 3-6 and 7-10; these split
    ''' again into 3-4, 5-6, 7-8 and 9-10. A zone is shown by opening every panel on its path.
    ''' </summary>
    Private Sub ShowTextPart()

        ' Everything is hidden and collapsed first, so each zone block below only has to open its
        ' own path, and a panel stays open if any zone beneath it is on.
        Me.SplitRT1234567890.Visible = False
        Me.SplitRT12.Visible = False
        Me.SplitRT34567890.Visible = False
        Me.SplitRT3456.Visible = False
        Me.SplitRT34.Visible = False
        Me.SplitRT56.Visible = False
        Me.SplitRT7890.Visible = False
        Me.SplitRT78.Visible = False
        Me.SplitRT90.Visible = False

        ' A WinForms SplitContainer allows only one collapsed panel, so collapsing Panel2 after
        ' Panel1 reopens Panel1. This leaves every splitter with Panel1 open, which is why later
        ' blocks collapse a Panel1 explicitly when none of its zones is on.
        Me.SplitRT1234567890.Panel1Collapsed = True
        Me.SplitRT1234567890.Panel2Collapsed = True
        Me.SplitRT34567890.Panel1Collapsed = True
        Me.SplitRT34567890.Panel2Collapsed = True
        Me.SplitRT12.Panel1Collapsed = True
        Me.SplitRT12.Panel2Collapsed = True
        Me.SplitRT3456.Panel1Collapsed = True
        Me.SplitRT3456.Panel2Collapsed = True
        Me.SplitRT34.Panel1Collapsed = True
        Me.SplitRT34.Panel2Collapsed = True
        Me.SplitRT56.Panel1Collapsed = True
        Me.SplitRT56.Panel2Collapsed = True
        Me.SplitRT7890.Panel1Collapsed = True
        Me.SplitRT7890.Panel2Collapsed = True
        Me.SplitRT78.Panel1Collapsed = True
        Me.SplitRT78.Panel2Collapsed = True
        Me.SplitRT90.Panel1Collapsed = True
        Me.SplitRT90.Panel2Collapsed = True


        ' Zone 1 lies on the path outer Panel1, then SplitRT12 Panel1.
        If DrawPart1 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel1Collapsed = False
            Me.SplitRT12.Visible = True
            Me.SplitRT12.Panel1Collapsed = False
        End If

        If DrawPart2 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel1Collapsed = False
            Me.SplitRT12.Visible = True
            Me.SplitRT12.Panel2Collapsed = False
        End If

        If DrawPart3 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT3456.Visible = True
            Me.SplitRT34567890.Panel1Collapsed = False
            Me.SplitRT3456.Panel1Collapsed = False
            Me.SplitRT34.Visible = True
            Me.SplitRT34.Panel1Collapsed = False
        End If

        If DrawPart4 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT3456.Visible = True
            Me.SplitRT34567890.Panel1Collapsed = False
            Me.SplitRT3456.Panel1Collapsed = False
            Me.SplitRT34.Visible = True
            Me.SplitRT34.Panel2Collapsed = False
            ' Example: with zones 1 and 4 on, SplitRT34 opens Panel2. Its Panel1 is still open
            ' from the reset, so it is collapsed here to keep the empty zone-3 panel from taking
            ' space.
            If DrawPart3 = False Then
                Me.SplitRT34.Panel1Collapsed = True
            End If
        End If

        If DrawPart5 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT3456.Visible = True
            Me.SplitRT34567890.Panel1Collapsed = False
            Me.SplitRT3456.Panel2Collapsed = False
            Me.SplitRT56.Visible = True
            Me.SplitRT56.Panel1Collapsed = False
            ' When zone 5 is on and zones 3-4 are off, the whole 3-4 half of SplitRT3456 is
            ' collapsed.
            If DrawPart3 = False AndAlso DrawPart4 = False Then
                Me.SplitRT3456.Panel1Collapsed = True
            End If

        End If

        If DrawPart6 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT3456.Visible = True
            Me.SplitRT34567890.Panel1Collapsed = False
            Me.SplitRT3456.Panel2Collapsed = False
            Me.SplitRT56.Visible = True
            Me.SplitRT56.Panel2Collapsed = False
            If DrawPart3 = False AndAlso DrawPart4 = False Then
                Me.SplitRT3456.Panel1Collapsed = True
            End If
            If DrawPart5 = False Then
                Me.SplitRT56.Panel1Collapsed = True
            End If
        End If


        If DrawPart7 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT7890.Visible = True
            Me.SplitRT34567890.Panel2Collapsed = False
            Me.SplitRT7890.Panel1Collapsed = False
            Me.SplitRT78.Visible = True
            Me.SplitRT78.Panel1Collapsed = False

            ' The 3-6 half is collapsed only when all four of those zones are off. Blocks for
            ' later zones test the earlier flags, so they never collapse a panel that an enabled
            ' zone needs.
            If DrawPart3 = False AndAlso DrawPart4 = False AndAlso DrawPart5 = False AndAlso DrawPart6 = False Then
                Me.SplitRT34567890.Panel1Collapsed = True
            End If

        End If

        If DrawPart8 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT7890.Visible = True
            Me.SplitRT34567890.Panel2Collapsed = False
            Me.SplitRT7890.Panel1Collapsed = False
            Me.SplitRT78.Visible = True
            Me.SplitRT78.Panel2Collapsed = False
            If DrawPart3 = False AndAlso DrawPart4 = False AndAlso DrawPart5 = False AndAlso DrawPart6 = False Then
                Me.SplitRT34567890.Panel1Collapsed = True
            End If
            If DrawPart7 = False Then
                Me.SplitRT78.Panel1Collapsed = True
            End If
        End If

        If DrawPart9 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT7890.Visible = True
            Me.SplitRT34567890.Panel2Collapsed = False
            Me.SplitRT7890.Panel2Collapsed = False
            Me.SplitRT90.Visible = True
            Me.SplitRT90.Panel1Collapsed = False
            If DrawPart3 = False AndAlso DrawPart4 = False AndAlso DrawPart5 = False AndAlso DrawPart6 = False Then
                Me.SplitRT34567890.Panel1Collapsed = True
            End If
            ' Zone 9 on with zones 7 and 8 off collapses the 7-8 half of SplitRT7890.
            If DrawPart7 = False AndAlso DrawPart8 = False Then
                Me.SplitRT7890.Panel1Collapsed = True
            End If

        End If

        If DrawPart10 = True Then
            Me.SplitRT1234567890.Visible = True
            Me.SplitRT1234567890.Panel2Collapsed = False
            Me.SplitRT34567890.Visible = True
            Me.SplitRT7890.Visible = True
            Me.SplitRT34567890.Panel2Collapsed = False
            Me.SplitRT7890.Panel2Collapsed = False
            Me.SplitRT90.Visible = True
            Me.SplitRT90.Panel2Collapsed = False
            If DrawPart3 = False AndAlso DrawPart4 = False AndAlso DrawPart5 = False AndAlso DrawPart6 = False Then
                Me.SplitRT34567890.Panel1Collapsed = True
            End If
            If DrawPart7 = False AndAlso DrawPart8 = False Then
                Me.SplitRT7890.Panel1Collapsed = True
            End If
            If DrawPart9 = False Then
                Me.SplitRT90.Panel1Collapsed = True
            End If
        End If

        ' If every flag is False, zone 1 is forced on. Checking the box raises CheckedChanged only
        ' if it was unchecked, so the handler is also called directly. That call sets DrawPart1
        ' from the now-checked box and redraws, which ends the recursion.
        If DrawPart1 = False AndAlso DrawPart2 = False AndAlso DrawPart3 = False AndAlso DrawPart4 = False AndAlso DrawPart5 = False AndAlso DrawPart6 = False AndAlso DrawPart7 = False AndAlso DrawPart8 = False AndAlso DrawPart9 = False AndAlso DrawPart10 = False Then
            DrawPart1 = False
            Me.ChkPart1.Checked = True
            Me.ChkPart1_CheckedChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Writes the combination table into RtBox3, one "combination=character" line per entry. It
    ''' does nothing when the table is Nothing and skips entries where either string is empty.
    ''' </summary>
    Private Sub FillRtBox3()
        Dim Ns As Integer
        Dim CombFormulation As String = ""
        If TheCombinChar Is Nothing Then
            Exit Sub
        End If

        For Ns = 0 To TheCombinChar.Length - 1
            ' VB string comparison treats Nothing as equal to "", so entries with a missing string
            ' are skipped too.
            If TheCombinChar(Ns).CombinChar = "" Or TheCombinChar(Ns).AllInOne = "" Then Continue For '组合字符或者对应的单字有一个为空，跳过本次循环
            CombFormulation += TheCombinChar(Ns).CombinChar + "=" + TheCombinChar(Ns).AllInOne + vbCrLf
        Next

        ' Deletes every "=" that stands directly before a line break, together with that break.
        CombFormulation = CombFormulation.Replace("=" & vbCrLf, "")
        ' The three trims drop a trailing break whatever its form: "a=b" followed by CR LF loses
        ' nothing on the first trim, the LF on the second and the CR on the third, leaving "a=b".
        CombFormulation = CombFormulation.TrimEnd(CChar(vbCr))
        CombFormulation = CombFormulation.TrimEnd(CChar(vbLf))
        CombFormulation = CombFormulation.TrimEnd(CChar(vbCr))
        RtBox3.Text = CombFormulation
    End Sub

    ''' <summary>
    ''' Parses RtBox3 into the combination table, passes the RtBox1 and RtBox3 text to
    ''' FormInputCombChar through shared bridge fields, and after the modal dialog copies the RtBox3
    ''' bridge back. CombStringLength is raised to at least 1 before the dialog opens.
    ''' </summary>
    Private Sub InputCombToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InputCombToolStripMenuItem.Click
        CreateCombinChar(Me.RtBox3.Text)

        CombStringBridge = Me.RtBox1.Text
        CombStringRTB3Bridge = Me.RtBox3.Text

        If CombStringLength <= 0 Then
            CombStringLength = 1
        End If

        Dim TheFormInputCombChar As New FormInputCombChar
        TheFormInputCombChar.ShowDialog(Me)

        ' An empty bridge leaves RtBox3 as it was, so the dialog cannot clear the box this way.
        If CombStringRTB3Bridge <> "" Then
            Me.RtBox3.Text = CombStringRTB3Bridge
        End If

    End Sub

    ''' <summary>
    ''' Resets the state shared by the modelling modes: ModelBlock to 0, the three mode menu checks
    ''' off, the NX button and copy label enabled, and the combination input and Trans items
    ''' disabled. Mode handlers call it first and then override what their mode needs.
    ''' </summary>
    Private Sub ModelRetrive()
        '还原主窗体建模时修改后的信息
        ModelBlock = 0
        BtnNX.Enabled = True
        Me.LabelCopyText.Enabled = True
        Me.LabelCopyText.ImageIndex = 8
        ArcTextToolStripMenuItem.Checked = False
        Me.CombinCharToolStripMenuItem.Checked = False
        Me.LinkTextToolStripMenuItem.Checked = False
        Me.InputCombToolStripMenuItem.Enabled = False
        Me.TransToolStripMenuItem.Enabled = False

    End Sub

    ''' <summary>
    ''' Switches to arc-text mode: enables open and save, disables the picking, extrude and
    ''' NX-operation commands, and sets DefaultModel 0. The layout is redrawn from the current zone
    ''' flags, which this handler does not change.
    ''' </summary>
    Private Sub ArcTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArcTextToolStripMenuItem.Click
        OpenToolStripMenuItem.Enabled = True
        SaveToolStripMenuItem.Enabled = True
        Me.InsideParamTextToolStripButton.Enabled = False
        Me.BtnPickUpCurveText.Enabled = False
        Me.PickTextToolStripMenuItem.Enabled = False
        Me.ExtrodeToolStripMenuItem.Enabled = False

        '选择建模方式为弧形字时相关禁用或使用变更
        gate.ModelLink = False
        Call ShowTextPart()
        DefaultModel = 0
        ModelRetrive()
        ArcTextToolStripMenuItem.Checked = True
        Me.LinkTextToolStripMenuItem.Checked = False
        ModelBlock = 0
        Me.InputCombToolStripMenuItem.Enabled = False
        ' These lines run after ModelRetrive, which re-enabled the copy label; the order keeps it
        ' disabled in this mode.
        Me.LabelCopyText.Enabled = False
        Me.LabelCopyText.ImageIndex = 9
        Me.CreateNXOperToolStripButton.Enabled = False
        Me.TransToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Switches to combined-character mode: resets shared state, sets ModelBlock 1 and DefaultModel
    ''' 4, enables combination input, and puts zones 1-3 on and 4-10 off, both in the checkboxes and
    ''' in Comput's DrawPart flags. It then loads fixed starting values into the parameter boxes,
    ''' clears the HZK options and both pair-value tables, and turns on the total-arc option.
    ''' </summary>
    Private Sub CombinCharToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CombinCharToolStripMenuItem.Click
        OpenToolStripMenuItem.Enabled = True
        SaveToolStripMenuItem.Enabled = True
        Me.InsideParamTextToolStripButton.Enabled = False
        Me.BtnPickUpCurveText.Enabled = False
        Me.PickTextToolStripMenuItem.Enabled = False

        gate.ModelLink = False
        Comput.UseLibOwenSetup = True '变更建模模式时总是使用专用建模设置

        ' Custom colour is switched off and both modelling colours start from 1.
        Comput.UseCustomColor = False
        Comput.TheTextColor = 1     '建模颜色初值
        Comput.TheCenterLineColor = 1   '建模中心线颜色初值

        ModelRetrive()
        ArcTextToolStripMenuItem.Checked = False
        Me.LinkTextToolStripMenuItem.Checked = False
        ModelBlock = 1
        Me.InputCombToolStripMenuItem.Enabled = True
        Me.CombinCharToolStripMenuItem.Checked = True
        Me.TransToolStripMenuItem.Enabled = True
        ' Each change of Checked raises that zone's CheckedChanged handler, which updates its
        ' flag, redraws and refuses to close a zone still holding text; ShowTextPart below then
        ' redraws once more with the final state.
        Me.ChkPart1.Checked = True
        Me.ChkPart2.Checked = True
        Me.ChkPart3.Checked = True
        Me.ChkPart4.Checked = False
        Me.ChkPart5.Checked = False
        Me.ChkPart6.Checked = False
        Me.ChkPart7.Checked = False
        Me.ChkPart8.Checked = False
        Me.ChkPart9.Checked = False
        Me.ChkPart10.Checked = False
        Comput.DrawPart1 = True
        Comput.DrawPart2 = True
        Comput.DrawPart3 = True
        Comput.DrawPart4 = False
        Comput.DrawPart5 = False
        Comput.DrawPart6 = False
        Comput.DrawPart7 = False
        Comput.DrawPart8 = False
        Comput.DrawPart9 = False
        Comput.DrawPart10 = False
        Call ShowTextPart()
        DefaultModel = 4
        Me.RtBox2.Focus()
        Call RtBox2_GotFocus(sender, e)
        ' Groups 1 and 2 get the same starting values: 10, 0, 1 and 0.
        Me.TextBoxH1.Text = "10"
        Me.TextBoxD1.Text = "0"
        Me.TextBoxW1.Text = "1"
        Me.TextBoxLineWidth1.Text = "0"
        Me.TextBoxH2.Text = "10"
        Me.TextBoxD2.Text = "0"
        Me.TextBoxW2.Text = "1"
        Me.TextBoxLineWidth2.Text = "0"
        Me.RdBDist.Checked = False
        Me.RdBRadLine.Checked = True
        Me.RdBNoARC.Checked = True
        Me.RdBLinLeft.Checked = True
        Me.LabelCopyText.Enabled = False
        Me.LabelCopyText.ImageIndex = 9
        Me.CreateNXOperToolStripButton.Enabled = False
        Me.Chk_HZK.Checked = False

        '关闭镜像选项
        Me.CheckBoxMirrorText.Checked = False

        'Chk_LocalHZK
        Me.Chk_LocalHZK_1.Checked = False
        Me.Chk_LocalHZK_2.Checked = False
        Me.Chk_LocalHZK_3.Checked = False
        Me.Chk_LocalHZK_4.Checked = False
        Me.Chk_LocalHZK_5.Checked = False
        Me.Chk_LocalHZK_6.Checked = False
        Me.Chk_LocalHZK_7.Checked = False
        Me.Chk_LocalHZK_8.Checked = False
        Me.Chk_LocalHZK_9.Checked = False
        Me.Chk_LocalHZK_10.Checked = False

        ' Called after every HZK box is cleared, so its handler sees the final state.
        Call Chk_HZK_CheckedChanged(sender, e)

        Dim N As Integer = 0
        Dim Nm As Integer = 0

        ' Clears both square tables over indexes 0 to ThePairOfCharBoundary in each dimension, so
        ' no pair values from earlier work carry into this mode.
        For N = 0 To ThePairOfCharBoundary
            For Nm = 0 To ThePairOfCharBoundary
                CombStrValue(N, Nm) = 0
                TheCombStrValue2(N, Nm) = 0
            Next
        Next

        Comput.TotalRadiusOn = True '勾选总圆弧

        Call Label56_Click(sender, e)

        ' The label text ends with the current box number; for example, CurrentBox 2 gives a label
        ' ending in "2".
        LabelDelatRad.Text = "排布半径" & CurrentBox.ToString '把标签赋值为单字征程符号排列半径
        LabelDelatRad.ForeColor = Label2.ForeColor
        ' Only the radius box stays visible in this mode; the per-character arc box is hidden.
        TextBox_DelatRad.Visible = False '单字成圆排列圆弧控件隐藏
        TextBoxRadius.Visible = True
        LabelRadLocationEnable(False)

    End Sub




End Class
