' Handles a form's font-source choices, normal-angle tools, wrap settings and launching of helper
' forms. Each of the ten text boxes has two font slots. Each slot has its own set of radio
' buttons, and the chosen source is stored in TheTextFormatParam at index CurrentBox minus 1. The
' same choice also switches which input controls are shown. Picking a face computes a point on the
' current arc from the form's centre, radius and angles, then hands it to a GRIP program through a
' text file and reads a normal vector back through another file, so the write, the run and the
' read must happen in that order. The wrap labels cycle the shared WrapAutoBaseRadType and
' WrapAutoTextOption values, and the remaining handlers open tool forms parented to the NX window.
Option Compare Text
Option Strict Off
Imports System
Imports System.IO
Imports System.Text
Imports System.Math
Imports System.Windows
Imports System.Drawing
Imports System.Convert
Imports System.Data.OleDb

Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Annotations
Imports NXOpen.GeometricUtilities

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region " 自动生成的Windows 窗体设计器支持的代码 "
#End Region

    ''' <summary>
    ''' Records that font slot 1 of the current text box comes from the outside library (code 1),
    ''' then shows the controls for that source.
    ''' </summary>
    Private Sub RdbOutFont1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbOutFont1.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so this test limits the work to
        ' the newly checked button.
        If RdbOutFont1.Checked = True Then


            ' CurrentBox 1 to 10 maps to array index 0 to 9; any other value matches no case and
            ' leaves every entry unchanged.
            Select Case CurrentBox

                Case 1
                    TheTextFormatParam(0).UseSystemFont1 = 1
                Case 2
                    TheTextFormatParam(1).UseSystemFont1 = 1
                Case 3
                    TheTextFormatParam(2).UseSystemFont1 = 1
                Case 4
                    TheTextFormatParam(3).UseSystemFont1 = 1
                Case 5
                    TheTextFormatParam(4).UseSystemFont1 = 1
                Case 6
                    TheTextFormatParam(5).UseSystemFont1 = 1
                Case 7
                    TheTextFormatParam(6).UseSystemFont1 = 1
                Case 8
                    TheTextFormatParam(7).UseSystemFont1 = 1
                Case 9
                    TheTextFormatParam(8).UseSystemFont1 = 1
                Case 10
                    TheTextFormatParam(9).UseSystemFont1 = 1

            End Select


            ' Select Case True runs the first branch whose radio button is checked, so only one of
            ' the three control layouts is applied even though all three are written out here.
            Select Case True

                Case RdbWinFont1.Checked
                    TextBoxLib1.Visible = False
                    Label_FA.Visible = False
                    Label_New1.Visible = False
                    TextBox_B.Visible = True
                    TextBox_B.BringToFront()
                    ComboBox_Lib1.Visible = False
                    LabelPickInsideLib1.Visible = False
                    LabelShowInsideLib1.Visible = False
                Case RdbOutFont1.Checked
                    TextBoxLib1.Visible = True
                    TextBoxLib1.BringToFront()
                    Label_FA.Visible = True
                    Label_New1.Visible = True
                    TextBox_B.Visible = False
                    ComboBox_Lib1.Visible = False
                    LabelPickInsideLib1.Visible = False
                    LabelShowInsideLib1.Visible = False
                Case RdbInFont1.Checked
                    TextBoxLib1.Visible = False
                    Label_FA.Visible = False
                    Label_New1.Visible = False
                    TextBox_B.Visible = False
                    ComboBox_Lib1.Visible = True
                    LabelPickInsideLib1.Visible = True
                    LabelShowInsideLib1.Visible = True
                    ComboBox_Lib1.BringToFront()
                    ' The inside-library list is only read when that option is the one checked, so
                    ' the combo box is filled just before it becomes the visible input.
                    ReadInsideFontLib_InForm()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the outside-library handler for slot 1, but it stores code 2 in
    ''' UseSystemFont1. It shares the same three-way layout switch, so the two handlers must stay in
    ''' step when controls are added.
    ''' </summary>
    Private Sub RdbInFont1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbInFont1.CheckedChanged
        If RdbInFont1.Checked = True Then
            Select Case CurrentBox

                Case 1
                    TheTextFormatParam(0).UseSystemFont1 = 2
                Case 2
                    TheTextFormatParam(1).UseSystemFont1 = 2
                Case 3
                    TheTextFormatParam(2).UseSystemFont1 = 2
                Case 4
                    TheTextFormatParam(3).UseSystemFont1 = 2
                Case 5
                    TheTextFormatParam(4).UseSystemFont1 = 2
                Case 6
                    TheTextFormatParam(5).UseSystemFont1 = 2
                Case 7
                    TheTextFormatParam(6).UseSystemFont1 = 2
                Case 8
                    TheTextFormatParam(7).UseSystemFont1 = 2
                Case 9
                    TheTextFormatParam(8).UseSystemFont1 = 2
                Case 10
                    TheTextFormatParam(9).UseSystemFont1 = 2

            End Select

            Select Case True

                Case RdbWinFont1.Checked
                    TextBoxLib1.Visible = False
                    Label_FA.Visible = False
                    Label_New1.Visible = False
                    TextBox_B.Visible = True
                    TextBox_B.BringToFront()
                    ComboBox_Lib1.Visible = False
                    LabelPickInsideLib1.Visible = False
                    LabelShowInsideLib1.Visible = False
                Case RdbOutFont1.Checked
                    TextBoxLib1.Visible = True
                    TextBoxLib1.BringToFront()
                    Label_FA.Visible = True
                    Label_New1.Visible = True
                    TextBox_B.Visible = False
                    ComboBox_Lib1.Visible = False
                    LabelPickInsideLib1.Visible = False
                    LabelShowInsideLib1.Visible = False
                Case RdbInFont1.Checked
                    TextBoxLib1.Visible = False
                    Label_FA.Visible = False
                    Label_New1.Visible = False
                    TextBox_B.Visible = False
                    ComboBox_Lib1.Visible = True
                    LabelPickInsideLib1.Visible = True
                    LabelShowInsideLib1.Visible = True
                    ComboBox_Lib1.BringToFront()
                    ReadInsideFontLib_InForm()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Slot 2 counterpart of the font-source handlers: the Windows-font choice stores code 0 in
    ''' UseSystemFont2 and drives the *2 controls (TextBoxLib2, TextBox_B2, ComboBox_Lib2 and their
    ''' labels).
    ''' </summary>
    Private Sub RdbWinFont2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbWinFont2.CheckedChanged
        If RdbWinFont2.Checked = True Then
            ' As for slot 1, CurrentBox values outside 1 to 10 change nothing in
            ' TheTextFormatParam.
            Select Case CurrentBox

                Case 1
                    TheTextFormatParam(0).UseSystemFont2 = 0
                Case 2
                    TheTextFormatParam(1).UseSystemFont2 = 0
                Case 3
                    TheTextFormatParam(2).UseSystemFont2 = 0
                Case 4
                    TheTextFormatParam(3).UseSystemFont2 = 0
                Case 5
                    TheTextFormatParam(4).UseSystemFont2 = 0
                Case 6
                    TheTextFormatParam(5).UseSystemFont2 = 0
                Case 7
                    TheTextFormatParam(6).UseSystemFont2 = 0
                Case 8
                    TheTextFormatParam(7).UseSystemFont2 = 0
                Case 9
                    TheTextFormatParam(8).UseSystemFont2 = 0
                Case 10
                    TheTextFormatParam(9).UseSystemFont2 = 0

            End Select

            ' Only the branch for the checked button applies, and in the Windows-font case
            ' TextBox_B2 is brought to the front over the library controls.
            Select Case True

                Case RdbWinFont2.Checked
                    TextBoxLib2.Visible = False
                    Label_FB.Visible = False
                    Label_New2.Visible = False
                    TextBox_B2.Visible = True
                    TextBox_B2.BringToFront()
                    ComboBox_Lib2.Visible = False
                    LabelPickInsideLib2.Visible = False
                    LabelShowInsideLib2.Visible = False
                Case RdbOutFont2.Checked
                    TextBoxLib2.Visible = True
                    TextBoxLib2.BringToFront()
                    Label_FB.Visible = True
                    Label_New2.Visible = True
                    TextBox_B2.Visible = False
                    ComboBox_Lib2.Visible = False
                    LabelPickInsideLib2.Visible = False
                    LabelShowInsideLib2.Visible = False
                Case RdbInFont2.Checked
                    TextBoxLib2.Visible = False
                    Label_FB.Visible = False
                    Label_New2.Visible = False
                    TextBox_B2.Visible = False
                    ComboBox_Lib2.Visible = True
                    LabelPickInsideLib2.Visible = True
                    LabelShowInsideLib2.Visible = True
                    ComboBox_Lib2.BringToFront()
                    ReadInsideFontLib_InForm()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Slot 2 outside-library choice: stores code 1 in UseSystemFont2 and shows TextBoxLib2 with
    ''' its labels.
    ''' </summary>
    Private Sub RdbOutFont2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbOutFont2.CheckedChanged
        If RdbOutFont2.Checked = True Then
            Select Case CurrentBox

                Case 1
                    TheTextFormatParam(0).UseSystemFont2 = 1
                Case 2
                    TheTextFormatParam(1).UseSystemFont2 = 1
                Case 3
                    TheTextFormatParam(2).UseSystemFont2 = 1
                Case 4
                    TheTextFormatParam(3).UseSystemFont2 = 1
                Case 5
                    TheTextFormatParam(4).UseSystemFont2 = 1
                Case 6
                    TheTextFormatParam(5).UseSystemFont2 = 1
                Case 7
                    TheTextFormatParam(6).UseSystemFont2 = 1
                Case 8
                    TheTextFormatParam(7).UseSystemFont2 = 1
                Case 9
                    TheTextFormatParam(8).UseSystemFont2 = 1
                Case 10
                    TheTextFormatParam(9).UseSystemFont2 = 1

            End Select

            Select Case True

                Case RdbWinFont2.Checked
                    TextBoxLib2.Visible = False
                    Label_FB.Visible = False
                    Label_New2.Visible = False
                    TextBox_B2.Visible = True
                    TextBox_B2.BringToFront()
                    ComboBox_Lib2.Visible = False
                    LabelPickInsideLib2.Visible = False
                    LabelShowInsideLib2.Visible = False
                Case RdbOutFont2.Checked
                    TextBoxLib2.Visible = True
                    TextBoxLib2.BringToFront()
                    Label_FB.Visible = True
                    Label_New2.Visible = True
                    TextBox_B2.Visible = False
                    ComboBox_Lib2.Visible = False
                    LabelPickInsideLib2.Visible = False
                    LabelShowInsideLib2.Visible = False
                Case RdbInFont2.Checked
                    TextBoxLib2.Visible = False
                    Label_FB.Visible = False
                    Label_New2.Visible = False
                    TextBox_B2.Visible = False
                    ComboBox_Lib2.Visible = True
                    LabelPickInsideLib2.Visible = True
                    LabelShowInsideLib2.Visible = True
                    ComboBox_Lib2.BringToFront()
                    ReadInsideFontLib_InForm()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Slot 2 inside-library choice: stores code 2 in UseSystemFont2. Its inside-library branch
    ''' reloads the library list through ReadInsideFontLib_InForm.
    ''' </summary>
    Private Sub RdbInFont2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbInFont2.CheckedChanged
        If RdbInFont2.Checked = True Then
            Select Case CurrentBox

                Case 1
                    TheTextFormatParam(0).UseSystemFont2 = 2
                Case 2
                    TheTextFormatParam(1).UseSystemFont2 = 2
                Case 3
                    TheTextFormatParam(2).UseSystemFont2 = 2
                Case 4
                    TheTextFormatParam(3).UseSystemFont2 = 2
                Case 5
                    TheTextFormatParam(4).UseSystemFont2 = 2
                Case 6
                    TheTextFormatParam(5).UseSystemFont2 = 2
                Case 7
                    TheTextFormatParam(6).UseSystemFont2 = 2
                Case 8
                    TheTextFormatParam(7).UseSystemFont2 = 2
                Case 9
                    TheTextFormatParam(8).UseSystemFont2 = 2
                Case 10
                    TheTextFormatParam(9).UseSystemFont2 = 2

            End Select

            Select Case True

                Case RdbWinFont2.Checked
                    TextBoxLib2.Visible = False
                    Label_FB.Visible = False
                    Label_New2.Visible = False
                    TextBox_B2.Visible = True
                    TextBox_B2.BringToFront()
                    ComboBox_Lib2.Visible = False
                    LabelPickInsideLib2.Visible = False
                    LabelShowInsideLib2.Visible = False
                Case RdbOutFont2.Checked
                    TextBoxLib2.Visible = True
                    TextBoxLib2.BringToFront()
                    Label_FB.Visible = True
                    Label_New2.Visible = True
                    TextBox_B2.Visible = False
                    ComboBox_Lib2.Visible = False
                    LabelPickInsideLib2.Visible = False
                    LabelShowInsideLib2.Visible = False
                Case RdbInFont2.Checked
                    TextBoxLib2.Visible = False
                    Label_FB.Visible = False
                    Label_New2.Visible = False
                    TextBox_B2.Visible = False
                    ComboBox_Lib2.Visible = True
                    LabelPickInsideLib2.Visible = True
                    LabelShowInsideLib2.Visible = True
                    ComboBox_Lib2.BringToFront()
                    ReadInsideFontLib_InForm()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Opens the public setup form owned by this form, so it stays on top of it.
    ''' </summary>
    Private Sub SetUp_PublicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetUp_PublicToolStripMenuItem.Click
        Dim f = New FormSetup_Public
        f.Show(Me)
        ' Reparenting makes the new form a child of the NX main window.
        NXOpenUI.FormUtilities.ReparentForm(f)
    End Sub

    ''' <summary>
    ''' Passes 1 to DrawInBatch; the meaning of the argument is decided there.
    ''' </summary>
    Private Sub DrawSourceFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawSourceFileToolStripMenuItem.Click
        DrawInBatch(1)
    End Sub

    ''' <summary>
    ''' Shows the normal-angle context menu on a mouse press over the label, unless the automatic
    ''' normal angle is turned on.
    ''' </summary>
    Private Sub Label_NormalAngle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_NormalAngle.MouseDown
        ' A manual angle cannot be set while the automatic option is checked, so the menu is
        ' refused with a message.
        If CheckBoxAutoNormalAngle.Checked Then
            MsgBox("自动法向角起作用时，不能手动指定法向角！", CType(vbCritical + vbQuestion + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "提示")
            Exit Sub
        End If
        ' e.Location is relative to the label, so the menu opens where the label was pressed.
        ContextMenuStrip_NormalAngle.Show(Label_NormalAngle, e.Location)
    End Sub

    ''' <summary>
    ''' Finds the normal angle of a picked face at the point where the current arc's rotated end
    ''' sits. The point goes to a GRIP program through NormalFacePointName.txt, the face normal
    ''' comes back in NormalFaceValue.txt, and the result is written into TextBoxNormalAngle.
    ''' </summary>
    Private Sub PickFaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickFaceToolStripMenuItem.Click
        Dim myFileReader As StreamReader
        Dim myRad, AngleTemp As Double
        Dim myPoint(0 To 2) As Double
        Dim myPoint1(0 To 2) As Double
        Dim theFaceZDirect(0 To 2) As Double

        Dim myNormalAngle As Double
        Dim ScreenCsys As New NXOpen.Tag
        Try

            ' The screen WCS is saved first so the Finally block can restore it whatever happens;
            ' TheCurrentWcs is made active so the point coordinates below are read in that system.
            ufSess.Csys.AskWcs(ScreenCsys)
            ufSess.Csys.SetWcs(TheCurrentWcs)

            ' The form is disabled and hidden so the user can pick in the NX graphics window.
            Me.Enabled = False
            Me.Visible = False
            Dim myResult As Boolean
            myResult = SelectFaceForNormalLine("选择字体投影曲面")
            ' Exit Sub inside Try still runs the Finally block, so on a cancelled pick the form is
            ' shown and re-enabled and the screen WCS is restored there.
            If (Not myResult) Then Me.Visible = True : Me.BringToFront() : Me.Focus() : Me.Enabled = False : Exit Sub
            ' The radius comes from the Radius_n value of the current box; for a CurrentBox
            ' outside 1 to 10 myRad stays 0 and the point is the centre itself.
            Select Case CurrentBox
                Case 1
                    myRad = Radius_1
                Case 2
                    myRad = Radius_2
                Case 3
                    myRad = Radius_3
                Case 4
                    myRad = Radius_4
                Case 5
                    myRad = Radius_5
                Case 6
                    myRad = Radius_6
                Case 7
                    myRad = Radius_7
                Case 8
                    myRad = Radius_8
                Case 9
                    myRad = Radius_9
                Case 10
                    myRad = Radius_10
            End Select
            ' Val reads the leading number of each text and gives 0 for text that does not start
            ' with one.
            myPoint(0) = Val(TextBox_X.Text)
            myPoint(1) = Val(TextBox_Y.Text)
            myPoint(2) = Val(TextBox_Z.Text)
            ' The polar angle is the rotation plus the phase, in degrees, turned into radians.
            ' Example: centre (0,0,0), radius 50, rotation 30 and phase 60 give 90°, so the point
            ' is about (0,50,0).
            AngleTemp = (Val(TextBox_RotAngle.Text) + Val(TextBoxPhase.Text)) * PiDivBy180
            myPoint1(0) = myPoint(0) + myRad * Math.Cos(AngleTemp)
            myPoint1(1) = myPoint(1) + myRad * Math.Sin(AngleTemp)
            myPoint1(2) = myPoint(2)
            ' The file is overwritten, not appended (False), and holds the three coordinates one
            ' per line, rounded to 9 decimals.
            Dim myFileWriter1 As New StreamWriter(TheVBtoGripPathName & "\NormalFacePointName.txt", False, Encoding.Default)
            myFileWriter1.WriteLine(Math.Round(myPoint1(0), 9))
            myFileWriter1.WriteLine(Math.Round(myPoint1(1), 9))
            myFileWriter1.WriteLine(Math.Round(myPoint1(2), 9))
            myFileWriter1.Close()
            Try
                Dim NumGripPar(0 To 0) As Object
                ' The GRIP program receives a single argument, the string "0".
                NumGripPar(0) = "0"

                Try
                    ' Errors from running the GRIP program are swallowed here; a failed run shows
                    ' up when the result file is opened below.
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\FaceNormal.grx", NumGripPar)
                Catch ex As Exception
                End Try

                ' If the result file is missing, the StreamReader throws, the inner Catch reports
                ' it, and the normal angle box keeps its old text.
                myFileReader = New StreamReader(TheVBtoGripPathName & "\NormalFaceValue.txt", Encoding.Default)
                ' The result file is read as three lines, the X, Y and Z components of the face
                ' normal.
                theFaceZDirect(0) = Val(myFileReader.ReadLine())
                theFaceZDirect(1) = Val(myFileReader.ReadLine())
                theFaceZDirect(2) = Val(myFileReader.ReadLine())
                myFileReader.Close()
                ' The angle between the normal and the Z axis, converted to degrees.
                myNormalAngle = VectAngle(0, 0, 1, theFaceZDirect(0), theFaceZDirect(1), theFaceZDirect(2)) * RadianToDegree
                ' Folding angles above 90° makes a normal pointing down count like one pointing
                ' up: 120° becomes 60°.
                If myNormalAngle > 90.0 Then
                    myNormalAngle = 180.0 - myNormalAngle
                End If
                ' The result file is removed once read, so a later run whose GRIP step fails
                ' cannot pick up this old vector.
                If File.Exists(TheVBtoGripPathName & "\NormalFaceValue.txt") Then
                    File.Delete(TheVBtoGripPathName & "\NormalFaceValue.txt")
                End If
                '先根据弧长得到了面的法向量，然后计算出法向角。
                TextBoxNormalAngle.Text = myNormalAngle.ToString
            Catch ex As Exception
                MsgBox(ex.Message, CType(vbCritical + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "错误提示")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, CType(vbCritical + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "错误提示")
        Finally
            ' Runs on success, on error and on a cancelled pick, restoring the form and the saved
            ' WCS.
            Me.Visible = True : Me.BringToFront() : Me.Focus() : Me.Enabled = True
            ufSess.Csys.SetWcs(ScreenCsys)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user give a compression factor instead of an angle and turns it into the normal
    ''' angle as the arc cosine of the factor.
    ''' </summary>
    Private Sub InputScaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputScaleToolStripMenuItem.Click
        Dim strGetVa As String
        Dim myValue, DefaultFactor As Double
        ' The default offered is the cosine of the current normal angle. Example: 60° gives 0.5,
        ' and entering 0.5 again gives back 60°.
        DefaultFactor = Math.Cos(Val(TextBoxNormalAngle.Text) * PiDivBy180)
        strGetVa = InputBox("请输入压缩系数", "法向角输入", DefaultFactor.ToString, Label_NormalAngle.Left, Label_NormalAngle.Top)
        ' An empty answer, which is also what a cancelled InputBox returns, leaves the angle
        ' unchanged.
        If strGetVa = "" Then Exit Sub
        myValue = Val(strGetVa)
        ' Only factors in (0, 1] are accepted. Non-numeric text reads as 0 and is rejected; a
        ' factor of 1 gives an angle of 0°.
        If myValue <= 0.0 Or myValue > 1.0 Then MsgBox("压缩系数错误！取值范围应该在0和1之间！", CType(vbCritical + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "输入数据出错") : Exit Sub
        ' Math.Acos returns radians, hence the conversion to degrees before display.
        TextBoxNormalAngle.Text = (RadianToDegree * Math.Acos((myValue))).ToString
    End Sub

    ''' <summary>
    ''' The workspace is cleared before the scale/transform curve form opens, and any error while
    ''' creating the form is shown in a message box.
    ''' </summary>
    Private Sub ScaleTransCurveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaleTransCurveToolStripMenuItem.Click
        ClearWorkShopSpace()
        Try
            Dim f = New FormTransScaleCurve
            f.Show(Me)
            NXOpenUI.FormUtilities.ReparentForm(f)
        Catch ex As Exception
            MsgBox(ex.Message, CType(vbCritical + vbQuestion + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "错误提示")
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button reuses the menu handler so both entries behave the same.
    ''' </summary>
    Private Sub ScalecCharToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalecCharToolStripButton.Click
        ScaleTransCurveToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Lets the user pick one circular arc and puts its radius into the wrap base radius box.
    ''' </summary>
    Private Sub LabelSelectWrapArc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectWrapArc.Click

        Dim strPrompt1 As String = "选择贴合基准圆弧"
        Dim title As String = "选择贴合基准圆弧对话框"
        Dim scope As Selection.SelectionScope = NXOpen.Selection.SelectionScope.AnyInAssembly
        Dim keepHighlighted As Boolean = False
        Dim includeFeatures As Boolean = False
        Dim a_array() As TaggedObject = Nothing
        Dim ArcRad As Double
        Dim center(0 To 2) As Double
        Dim arcValue1, arcValue2 As Double
        Dim SelectAction As Selection.SelectionAction

        ' ClearAndEnableSpecific limits selection to the types in mask_array.
        SelectAction = NXOpen.Selection.SelectionAction.ClearAndEnableSpecific
        ' One mask entry restricts the pick to circle-type objects with the given subtype values.
        Dim mask_array(0) As NXOpen.Selection.MaskTriple
        With mask_array(0)
            .Type = NXOpen.UF.UFConstants.UF_circle_type
            .Subtype = 2
            .SolidBodySubtype = 5
        End With

        Try
            Me.Enabled = False
            Me.Visible = False

            ufSess.Ui.SetStatus(strPrompt1)

            ' a_array receives the picked objects; it is only read when the response is Ok.
            Dim resp As Selection.Response = TheNXOpen_UI.SelectionManager.SelectTaggedObjects( _
               strPrompt1, _
               title, _
               scope, _
               SelectAction, _
               includeFeatures, _
               keepHighlighted, _
               mask_array, _
               a_array)
            ufSess.Ui.SetStatus(strPrompt1)
            If resp = Selection.Response.Ok Then
                ' Only the first selected object is used; GetArcDateToWCS returns its centre, two
                ' angle values and radius in the WCS, and only the radius is kept, rounded to 9
                ' decimals.
                GetArcDateToWCS(a_array(0).Tag, center, arcValue1, arcValue2, ArcRad)
                TextBoxWrapBaseRadius.Text = Math.Round(ArcRad, 9).ToString()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        Finally

            ' Access to NX is unlocked and the form restored in Finally, so an error during
            ' selection still hands control back.
            ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()

        End Try
    End Sub
    ''' <summary>
    ''' Each click steps the wrap base radius mode 0, 1, 2 and back to 0, updating the label.
    ''' </summary>
    Private Sub LabelWrapRadType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelWrapRadType.Click
        ' The arc pick label and radius box are enabled only in mode 2, where the radius is
        ' entered or picked.
        Select Case WrapAutoBaseRadType
            Case 0
                WrapAutoBaseRadType = 1
                LabelWrapRadType.Text = "主区半径"
                LabelSelectWrapArc.Enabled = False
                TextBoxWrapBaseRadius.Enabled = False
            Case 1
                WrapAutoBaseRadType = 2
                LabelWrapRadType.Text = "指定半径"
                LabelSelectWrapArc.Enabled = True
                TextBoxWrapBaseRadius.Enabled = True
            ' Any value other than 0 or 1, including 2 or an unexpected value, resets the mode to
            ' 0.
            Case Else
                WrapAutoBaseRadType = 0
                LabelWrapRadType.Text = "整体半径"
                LabelSelectWrapArc.Enabled = False
                TextBoxWrapBaseRadius.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Each click steps the wrap text option 0, 1, 2 and back to 0. The Z value box is enabled in
    ''' options 1 and 2, whose labels end in ZC=.
    ''' </summary>
    Private Sub LabelWrapTextOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelWrapTextOpt.Click
        ' Unlike the radius mode, a value outside 0 to 2 matches no case here, so a click changes
        ' nothing.
        Select Case WrapAutoTextOption
            Case 0
                WrapAutoTextOption = 1
                LabelWrapTextOpt.Text = "创建平面文字 ZC="
                TextBoxWrapZValue.Enabled = True
            Case 1
                WrapAutoTextOption = 2
                LabelWrapTextOpt.Text = "全部创建     ZC="
                TextBoxWrapZValue.Enabled = True
            Case 2
                WrapAutoTextOption = 0
                LabelWrapTextOpt.Text = "创建曲面贴合文字"
                TextBoxWrapZValue.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Pressing Enter in any of the nine angle boxes (2 to 10) starts UpdateBegin, with no button
    ''' click needed.
    ''' </summary>
    Private Sub Ang2ToOneTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ang2ToOneTextBox.KeyDown, Ang3ToOneTextBox.KeyDown, Ang4ToOneTextBox.KeyDown, Ang5ToOneTextBox.KeyDown, Ang6ToOneTextBox.KeyDown, Ang7ToOneTextBox.KeyDown, Ang8ToOneTextBox.KeyDown, Ang9ToOneTextBox.KeyDown, Ang10ToOneTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            UpdateBegin()
        End If
    End Sub
    ''' <summary>
    ''' The arc boxes 2 to 10 get the same Enter-to-update behaviour as the angle boxes.
    ''' </summary>
    Private Sub Arc2ToOneTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Arc2ToOneTextBox.KeyDown, Arc3ToOneTextBox.KeyDown, Arc4ToOneTextBox.KeyDown, Arc5ToOneTextBox.KeyDown, Arc6ToOneTextBox.KeyDown, Arc7ToOneTextBox.KeyDown, Arc8ToOneTextBox.KeyDown, Arc9ToOneTextBox.KeyDown, Arc10ToOneTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            UpdateBegin()
        End If
    End Sub

    ''' <summary>
    ''' Clears the workspace, then opens the curve-loop check form parented to the NX window,
    ''' reporting any error in a message box.
    ''' </summary>
    Private Sub CheckCurveLoopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckCurveLoopToolStripMenuItem.Click
        ClearWorkShopSpace()
        Try
            Dim f = New FormCheckCurveLoop
            f.Show(Me)
            NXOpenUI.FormUtilities.ReparentForm(f)
        Catch ex As Exception
            MsgBox(ex.Message, CType(vbCritical + vbQuestion + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), "错误提示")
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button forwards to the menu handler so both share one code path.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        CheckCurveLoopToolStripMenuItem_Click(sender, e)
    End Sub
End Class
