' A dialog that edits arc text alignment settings kept in shared fields of Comput: a position
' along the arc (mid, left or right) with an offset string, a radial position (mid, inside or
' outside) with its own offset string, and a Z offset. The two public fields are set by the caller
' before the form loads, and they pick which group of Comput fields is read and written. Load
' copies that group into the radio buttons and text boxes, and OK writes them back. Cancel closes
' without writing, and Activated closes the form if the part context is no longer valid.
Imports NXOpen
Imports NXOpen.UserDefinedObjects
Imports NXOpen.Utilities
Imports System
Imports System.Windows.Forms

Public Class FormArcAlignPosition
    ''' <summary>
    ''' Chooses the Comput field group. When it is 0, LocalArcAlignTotal chooses between the single
    ''' and the total fields; any other value uses the link fields. Load reads it, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public LocalArcAlignID As Integer = 0
    ''' <summary>
    ''' Read only when LocalArcAlignID is 0. True routes reads and writes to the fields whose names
    ''' contain Total.
    ''' </summary>
    Public LocalArcAlignTotal As Boolean = False
    ''' <summary>
    ''' Runs each time the form gains focus. The checks run in order: no display part, then no open
    ''' parts, then a displayed part whose tag differs from the tag the tool started in. The last
    ''' case shows an error before closing. Any exception is swallowed, so a failing check leaves
    ''' the form open.
    ''' </summary>
    Private Sub FormArcAlignPosition_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If gate.TheSess.Parts.Display Is Nothing Then
                gate.TheFlagForm.Close() : Me.Dispose()
            Else
                If gate.ufSess.Part.AskNumParts() <= 0 Then
                    gate.TheFlagForm.Dispose() : Me.Dispose()
                Else
                    If gate.ufSess.Part.AskDisplayPart <> gate.TheStartPartTag Then
                        gate.TheNXOpen_UI.NXMessageBox.Show("报警信息", NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & gate.TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                        gate.TheFlagForm.Close() : Me.Dispose()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' Each Select Case True takes the first checked radio button. If none is checked, the
        ' Comput field keeps its previous value. The codes are 0 for mid, 1 for left or inside,
        ' and 2 for right or outside, matching the mapping in Load.
        If LocalArcAlignID = 0 Then
            Select Case True
                Case RdbMidPt.Checked
                    If LocalArcAlignTotal Then
                        Comput.ArcAlignTotalType = 0
                    Else
                        Comput.ArcAlignType = 0
                    End If
                Case RdbLeftPt.Checked
                    If LocalArcAlignTotal Then
                        Comput.ArcAlignTotalType = 1
                    Else
                        Comput.ArcAlignType = 1
                    End If
                Case RdbRightPt.Checked
                    If LocalArcAlignTotal Then
                        Comput.ArcAlignTotalType = 2
                    Else
                        Comput.ArcAlignType = 2
                    End If
            End Select
            If LocalArcAlignTotal Then
                ' Offsets are stored as raw text and are not validated here, so whatever the user
                ' typed is passed on unchanged.
                Comput.ArcAlignOffsetTotalValueStr = TextBoxOffsetDist.Text
            Else
                Comput.ArcAlignOffsetValueStr = TextBoxOffsetDist.Text
            End If

            Select Case True
                Case RdbMidRad.Checked
                    If LocalArcAlignTotal Then
                        Comput.ArcAlignRadTotalType = 0
                    Else
                        Comput.ArcAlignRadType = 0
                    End If
                Case RdbInsideRad.Checked
                    If LocalArcAlignTotal Then
                        Comput.ArcAlignRadTotalType = 1
                    Else
                        Comput.ArcAlignRadType = 1
                    End If
                Case RdbOutRad.Checked
                    If LocalArcAlignTotal Then
                        Comput.ArcAlignRadTotalType = 2
                    Else
                        Comput.ArcAlignRadType = 2
                    End If
            End Select
            If LocalArcAlignTotal Then
                Comput.ArcAlignRadOffsetTotalValueStr = TextBoxRadOffsetDist.Text
            Else
                Comput.ArcAlignRadOffsetValueStr = TextBoxRadOffsetDist.Text
            End If
        Else
            ' Link mode writes the same three position codes and two offset strings, but to the
            ' link fields, whatever LocalArcAlignTotal holds.
            Select Case True
                Case RdbMidPt.Checked
                    Comput.ArcAlignLinkType = 0
                Case RdbLeftPt.Checked
                    Comput.ArcAlignLinkType = 1
                Case RdbRightPt.Checked
                    Comput.ArcAlignLinkType = 2
            End Select
            Comput.ArcAlignLinkOffsetValueStr = TextBoxOffsetDist.Text
            Select Case True
                Case RdbMidRad.Checked
                    Comput.ArcAlignRadLinkType = 0
                Case RdbInsideRad.Checked
                    Comput.ArcAlignRadLinkType = 1
                Case RdbOutRad.Checked
                    Comput.ArcAlignRadLinkType = 2
            End Select
            Comput.ArcAlignRadLinkOffsetValueStr = TextBoxRadOffsetDist.Text
        End If
        ' Val parses the leading numeric part, so "1.5mm" gives 1.5 and "abc" gives 0. This value
        ' is shared by all three field groups.
        Comput.RotCenterByArc_Z_Offset = Val(TextBox_Z_Offset.Text)
        Me.Close()
    End Sub

    Private Sub FormArcAlignPosition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mirror of the OK handler. A stored code outside 0 to 2 matches no Case, so the radio
        ' buttons keep their designer defaults.
        If LocalArcAlignID = 0 Then
            If LocalArcAlignTotal Then
                Select Case Comput.ArcAlignTotalType
                    Case 0
                        RdbMidPt.Checked = True
                    Case 1
                        RdbLeftPt.Checked = True
                    Case 2
                        RdbRightPt.Checked = True
                End Select
                TextBoxOffsetDist.Text = Comput.ArcAlignOffsetTotalValueStr

                Select Case Comput.ArcAlignRadTotalType
                    Case 0
                        RdbMidRad.Checked = True
                    Case 1
                        RdbInsideRad.Checked = True
                    Case 2
                        RdbOutRad.Checked = True
                End Select
                TextBoxRadOffsetDist.Text = Comput.ArcAlignRadOffsetTotalValueStr
            Else
                Select Case Comput.ArcAlignType
                    Case 0
                        RdbMidPt.Checked = True
                    Case 1
                        RdbLeftPt.Checked = True
                    Case 2
                        RdbRightPt.Checked = True
                End Select
                TextBoxOffsetDist.Text = Comput.ArcAlignOffsetValueStr

                Select Case Comput.ArcAlignRadType
                    Case 0
                        RdbMidRad.Checked = True
                    Case 1
                        RdbInsideRad.Checked = True
                    Case 2
                        RdbOutRad.Checked = True
                End Select
                TextBoxRadOffsetDist.Text = Comput.ArcAlignRadOffsetValueStr
            End If
        Else
            Select Case Comput.ArcAlignLinkType
                Case 0
                    RdbMidPt.Checked = True
                Case 1
                    RdbLeftPt.Checked = True
                Case 2
                    RdbRightPt.Checked = True
            End Select
            TextBoxOffsetDist.Text = Comput.ArcAlignLinkOffsetValueStr
            Select Case Comput.ArcAlignRadLinkType
                Case 0
                    RdbMidRad.Checked = True
                Case 1
                    RdbInsideRad.Checked = True
                Case 2
                    RdbOutRad.Checked = True
            End Select
            TextBoxRadOffsetDist.Text = Comput.ArcAlignRadLinkOffsetValueStr
        End If

        ' The Double is shown through ToString, so on the next OK it is parsed back by Val.
        TextBox_Z_Offset.Text = Comput.RotCenterByArc_Z_Offset.ToString()
    End Sub

    ''' <summary>
    ''' Closes without touching any Comput field, so edits made in the dialog are discarded.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a notice that these positioning methods are based on the first text region, and that
    ''' other text input regions can currently be positioned through expressions.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        MsgBox("以上定位方法，均以第一区为准！目前，其他文字输入区可以通过表达式来进行定位。", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub
End Class
