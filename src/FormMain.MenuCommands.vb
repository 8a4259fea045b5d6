Imports System.IO
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

' FormMain: the menu bar, the tool bar and the context menus.
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "文件"

    ''' <summary>
    ''' 导出复合文件: the workspace (the ten zones and the format file) packed into one gzip file.
    ''' </summary>
    Private Sub ExportWholeFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportWholeFileToolStripMenuItem.Click
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = ".gz"
        SaveFileDialog1.Filter = "复合文件(*.gz)|*.gz|所有文件(*.*)|*.*"
        SaveFileDialog1.Title = "导出复合文件"
        SaveFileDialog1.OverwritePrompt = True
        ' The last source folder is offered as the starting folder only while it still exists on
        ' disk; otherwise the dialog picks its own.
        If SourceFileOnlyPath <> "" AndAlso Directory.Exists(SourceFileOnlyPath) Then SaveFileDialog1.InitialDirectory = SourceFileOnlyPath
        ' The suggested name is the current source file's name with its extension replaced by .gz.
        ' For example, A.rtf is offered as A.gz.
        SaveFileDialog1.FileName = Path.GetFileNameWithoutExtension(SourceFileName) & ".gz"
        If SaveFileDialog1.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' The packing folder has a fixed name under the system temp path. Each export therefore
        ' empties it first, so nothing left by an earlier export ends up in the archive.
        Dim PackDir As String = TheSystemTempPath & "\ArcTextWholeFile"
        ' TxtOriPath is kept here and put back in Finally. Whatever saving into the temporary
        ' folder does to it, the form's main path stays the one it had before the export.
        Dim KeptOriPath As String = TxtOriPath
        Try
            ' Deleting recursively and then recreating gives an empty folder, so the archive holds
            ' only what SubSaveSourceFile writes below.
            If Directory.Exists(PackDir) Then Directory.Delete(PackDir, True)
            Directory.CreateDirectory(PackDir)
            Dim Name As String = Path.GetFileNameWithoutExtension(SourceFileName)
            ' A workspace without a source name is packed under a default name, so the .rtf inside
            ' the archive always has a file name.
            If Name = "" Then Name = "新建源文件"
            ' The whole workspace is written under one .rtf path in the packing folder, and the
            ' folder is then compressed as a unit into the file chosen in the dialog.
            SubSaveSourceFile(PackDir & "\" & Name & ".rtf")
            Call New GZip().Compress(PackDir, SaveFileDialog1.FileName)
        Catch ex As Exception
            ' Only the message is shown; the temporary folder is still removed in Finally.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        Finally
            TxtOriPath = KeptOriPath
            Try
                ' A failure to remove the temporary folder is swallowed here, because the next
                ' export deletes the folder again before packing.
                If Directory.Exists(PackDir) Then Directory.Delete(PackDir, True)
            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' 导入复合文件: the files are unpacked into a folder of the composite file's name beside it, and
    ''' the source file found there is opened.
    ''' </summary>
    Private Sub ImportWholeFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportWholeFileToolStripMenuItem.Click
        Dim ThisFile As String = ChooseFileToOpen(".gz", "复合文件(*.gz)|*.gz|所有文件(*.*)|*.*", "导入复合文件")
        ' An empty result means no file was chosen, and nothing else happens.
        If ThisFile = "" Then Exit Sub
        Try
            ' The target folder is named after the archive and sits beside it. For example,
            ' work\A.gz unpacks into work\A. CreateDirectory does nothing when that folder already
            ' exists, so files from an earlier import can still be there.
            Dim ToDir As String = Path.Combine(Path.GetDirectoryName(ThisFile), Path.GetFileNameWithoutExtension(ThisFile))
            Directory.CreateDirectory(ToDir)
            Call New GZip().DeCompress(ThisFile, ToDir)
            ' Only the top level of the unpacked folder is searched. When there are several .rtf
            ' files, the first one the file system returns is opened and the others are left
            ' alone.
            Dim Sources() As String = Directory.GetFiles(ToDir, "*.rtf")
            If Sources.Length = 0 Then
                MsgBox("复合文件中没有源文件！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
                Exit Sub
            End If
            ' Each source path field is pointed at the unpacked file before it is read, so the
            ' form treats it as the current source.
            SourceFilePathName = Sources(0)
            SourceFileName = Path.GetFileName(SourceFilePathName)
            SourceFileOnlyPath = ToDir
            TxtOriPath = SourceFilePathName
            ReadSourceFile(SourceFilePathName)
            TheMainSourcePath = SourceFilePathName
            ' The highlight of the last drawn curves is cleared and ugCurveNum is set to -1.
            ' Commands that look for the text drawn last, such as 输出当前文字, then find no curves from
            ' before the import.
            UnHighLightLastCurve()
            ugCurveNum = -1
            SetShowPartMothed()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ''' <summary>
    ''' 导入rtf文件: an rtf file becomes the text of the current zone.
    ''' </summary>
    Private Sub ImportsRtfToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportsRtfToolStripMenuItem.Click
        Dim ThisFile As String = ChooseFileToOpen(".rtf", "rtf文件(*.rtf)|*.rtf|所有文件(*.*)|*.*", "导入rtf文件")
        If ThisFile = "" Then Exit Sub
        Try
            ' LoadFile replaces the whole content of the current zone with the rich text of the
            ' file. The two calls after it then run on the freshly loaded text.
            TheCurrentRichBox.LoadFile(ThisFile, RichTextBoxStreamType.RichText)
            MendMonoRtfLoad(TheCurrentRichBox)
            ChangeHideCharColor(TheCurrentRichBox)
            ' ShowExitTip is raised here, as the other commands in this file raise it after they
            ' change the zone text.
            ShowExitTip = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ' 选择曲线文字, and its tool bar twin.
    Private Sub PickTextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PickTextToolStripMenuItem.Click, InsideParamTextToolStripButton.Click
        ' The False argument is the counterpart of the True passed by 拾取并立即更新, which picks a block
        ' and updates it at once.
        PickTextCurveBlock(False)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ' 新建工作空间 on the tool bar.
    Private Sub ClearToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearToolStripButton.Click
        NewToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

#Region "编辑: 输入区"

    ' The edit menu's font items are the twins of the zone context menu's.
    Private Sub AFontToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AFontToolStripMenuItem.Click
        AFontToolBarStripMenuItem_Click(sender, e)
    End Sub

    Private Sub BFontToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BFontToolStripMenuItem.Click
        BFontToolBarStripMenuItem_Click(sender, e)
    End Sub

    Private Sub A_NX_FontToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A_NX_FontToolStripMenuItem.Click
        A_NX_FontToolBarStripMenuItem_Click(sender, e)
    End Sub

    Private Sub B_NX_FontToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles B_NX_FontToolStripMenuItem.Click
        B_NX_FontToolBarStripMenuItem_Click(sender, e)
    End Sub

    ' 将当前字符设为一类字 / 二类字: as the panel's 一类字 / 二类字 buttons.
    Private Sub SetToFont1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetToFont1ToolStripMenuItem.Click, SetToFont1ToolStripMenuItemA.Click
        RdBFont1_Click(sender, e)
    End Sub

    Private Sub SetToFont2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetToFont2ToolStripMenuItem.Click, SetToFont2ToolStripMenuItemA.Click
        RdBFont2_Click(sender, e)
    End Sub

    Private Sub AllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AllToolStripMenuItem.Click
        TheCurrentRichBox.Focus()
        TheCurrentRichBox.SelectAll()
    End Sub

    Private Sub Cut2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cut2ToolStripMenuItem.Click
        CutToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub Copy2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Copy2ToolStripMenuItem.Click
        CopyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub Paste2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Paste2ToolStripMenuItem.Click
        PasteToolStripMenuItem_Click(sender, e)
    End Sub

    ' 删除: the selection, or the character after the cursor.
    Private Sub DelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DelToolStripMenuItem.Click
        ' With no selection, the one character after the cursor is selected first. For example,
        ' with the cursor at 3 in "abcde", "d" is removed. At the end of the text there is nothing
        ' to remove, so the method returns.
        If TheCurrentRichBox.SelectionLength = 0 Then
            If TheCurrentRichBox.SelectionStart >= TheCurrentRichBox.TextLength Then Exit Sub
            TheCurrentRichBox.SelectionLength = 1
        End If
        ' Setting SelectedText to an empty string removes whatever is selected at that moment.
        TheCurrentRichBox.SelectedText = ""
    End Sub

    ' 大小写转换 of the selection.
    Private Sub CapitalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CapitalToolStripMenuItem.Click
        ' The conversion itself is done by CharForm, which is shown modally over this form.
        Dim ThisForm As New CharForm
        ThisForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' 删除隐形字符: the characters the zone's hidden-character table marks are taken out of the
    ''' current zone.
    ''' </summary>
    Private Sub DelHideCharToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DelHideCharToolStripMenuItem.Click, DeleteHideCharToolStripMenuItem.Click
        Dim ThisBox As RichTextBox = TheCurrentRichBox
        ' The table is read by reflection from a shared field of Comput named TheDistHideChar plus
        ' the zone number, for example TheDistHideChar3 for zone 3. Comput must have such a field,
        ' typed DistHideCharType(), for every number ZoneOfBox can return.
        Dim HideTable() As DistHideCharType = CType(GetType(Comput).GetField("TheDistHideChar" & ZoneOfBox(ThisBox).ToString).GetValue(Nothing), DistHideCharType())
        Dim AllText As String = ThisBox.Text
        Dim Found As Boolean = False
        ' The text is walked from its end backwards. Each removal then shifts only characters that
        ' have already been checked, so the indexes still to come stay valid.
        For i As Integer = AllText.Length - 1 To 0 Step -1
            ' The table is indexed by the UTF-16 code of each character, so it needs an entry for
            ' every code that can occur in the zone.
            If HideTable(AscW(AllText.Chars(i))).HideCharID Then
                ThisBox.Select(i, 1)
                ThisBox.SelectedText = ""
                Found = True
            End If
        Next
        ' ShowExitTip is raised only when at least one character was actually removed.
        If Found Then ShowExitTip = True
    End Sub

    ' 刷新隐形字 of the edit menu.
    Private Sub HilightToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HilightToolStripMenuItem.Click
        HideCharToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

#Region "曲线工具"

    ' The distance and angle tolerances of the curve tools: the custom ones, or the part's.
    Private Shared Function CurveDistTolerance() As Double
        Dim ThisTol As Double
        ' With custom tolerances switched on, the part is not asked at all. Otherwise the
        ' modelling distance tolerance of the session is returned.
        If UseCustomTolearnce Then Return TheLineTolearnce
        ufSess.Modl.AskDistanceTolerance(ThisTol)
        Return ThisTol
    End Function

    Private Shared Function CurveAngleTolerance() As Double
        Dim ThisTol As Double
        ' Same rule as CurveDistTolerance, for the angle tolerance.
        If UseCustomTolearnce Then Return TheAngleTolearnce
        ufSess.Modl.AskAngleTolerance(ThisTol)
        Return ThisTol
    End Function

    ''' <summary>
    ''' Picks curves of the part (the main window steps aside meanwhile). False when nothing was
    ''' picked.
    ''' </summary>
    Private Function PickCurves(ByVal ThisPrompt As String, ByRef ThisCurves() As Tag, Optional ByVal OnlySplines As Boolean = False) As Boolean
        Dim Mask(0) As Selection.MaskTriple
        Mask(0).Type = Selection.SelectType.Curve
        ' One mask entry selects curves. With OnlySplines only spline curves can be picked;
        ' otherwise any curve subtype can.
        Mask(0).Subtype = If(OnlySplines, Selection.SelectSubtype.SplineCurve, Selection.SelectSubtype.All)
        Mask(0).SolidBodySubtype = 0
        ' ThisCurves is cleared first, so a cancelled or failed pick never hands back an array
        ' from an earlier call.
        ThisCurves = Nothing
        Try
            ' The form is hidden while NX selection runs. Finally shows it again and brings it
            ' forward, also when the selection throws.
            Me.Visible = False
            ' The result is True only when the selection succeeded and returned at least one tag.
            ' AndAlso stops before Length is read on Nothing.
            Return SelectNXObjectsTag(ThisPrompt, False, Mask, ThisCurves) AndAlso ThisCurves IsNot Nothing AndAlso ThisCurves.Length > 0
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Function

    ' 分解曲线: the picked curves become lines and arcs within the distance tolerance.
    Private Sub SmplyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SmplyToolStripMenuItem.Click, SmplyToolStripButton.Click
        ' Every curve tool here calls ClearWorkShopSpace before it starts.
        ClearWorkShopSpace()
        SimplyCurves(CurveDistTolerance())
    End Sub

    ' 合并相切曲线: tangent chains of the picked curves become one curve each.
    Private Sub JoinTanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JoinTanToolStripMenuItem.Click, JoinTanToolStripButton.Click
        ClearWorkShopSpace()
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要合并的相切曲线", Curves) Then Exit Sub
        Dim OutCurves() As Tag = Nothing
        Dim OutCount As Integer = 0
        Try
            ' This call takes the curve count, not the last index. OutCurves and OutCount receive
            ' its results, which are not used afterwards.
            ConnectCurveAuto_ByNX11(Curves, Curves.Length, CurveDistTolerance(), CurveAngleTolerance(), 1, OutCurves, OutCount)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ' 合并曲线: the picked curves become one spline.
    Private Sub JoinToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JoinToolStripMenuItem.Click, JoinToolStripButton.Click
        ClearWorkShopSpace()
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要合并的曲线", Curves) Then Exit Sub
        Dim OutCurve As Tag = NXOpen.Tag.Null
        Try
            ' Unlike the call above, JoinedCurveByNXOpen takes the index of the last curve, hence
            ' Length - 1.
            Module_TransScaleCurve.JoinedCurveByNXOpen(Curves, Curves.Length - 1, CurveDistTolerance(), CurveAngleTolerance(), OutCurve)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ' 偏置轮廓: each picked outline spline is offset by the amount asked for (the panel's outline offset first).
    Private Sub OffsetCurveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OffsetCurveToolStripMenuItem.Click
        ClearWorkShopSpace()
        ' Val reads only the leading number of the entry. For example, "2.5mm" gives 2.5, while a
        ' cancelled box or text that does not start with a number gives 0 and stops the command
        ' before anything is picked.
        Dim OffsetValue As Double = Val(InputBox("请输入偏置量", "偏置轮廓", TextBoxProfileOffset.Text))
        If OffsetValue = 0 Then Exit Sub
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要偏置的轮廓曲线", Curves, True) Then Exit Sub
        Try
            For Each c As Tag In Curves
                Dim OutCurve As Tag = NXOpen.Tag.Null
                ' Each curve is offset on its own, using the rough offset of the current zone
                ' (CurrentBox is 1-based, the array 0-based). The resulting curve tag is
                ' discarded.
                OnlySimplyOffsetCurve(c, OffsetValue, TheTextFormatParam(CurrentBox - 1).RoughOffset1, OutCurve)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ' 创建垂直拉伸实体文字 (linked text): the picked text curves extruded along the WCS Z axis.
    Private Sub ExtrodeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExtrodeToolStripMenuItem.Click
        ClearWorkShopSpace()
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要拉伸的文字曲线", Curves) Then Exit Sub
        Try
            Dim Extruded As Features.Extrude = Nothing
            ' CreateExtrudeCurve also takes the last index of the curve array; the feature it
            ' returns is not used here.
            CreateExtrudeCurve(Curves, Curves.Length - 1, Extruded)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ''' <summary>
    ''' 删除碎线段: the picked curves shorter than the short-curve length of the settings are deleted.
    ''' </summary>
    Private Sub DeleteShortCurveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteShortCurveToolStripMenuItem.Click, DeleteShortCurveToolStripButton.Click
        ClearWorkShopSpace()
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择曲线，删除其中的碎线段", Curves) Then Exit Sub
        Dim Count As Integer = 0
        For Each c As Tag In Curves
            Dim Length As Double
            ' The length is taken over the whole curve, parameters 0 to 1, in millimetres.
            ufSess.Curve.AskArcLength(c, 0, 1, ModlUnits.ModlMmeter, Length)
            ' The test is strictly shorter. A curve exactly as long as ShortCurveLengthDelat is
            ' kept.
            If Length < ShortCurveLengthDelat Then
                ufSess.Obj.DeleteObject(c)
                Count += 1
            End If
        Next
        ' The count covers only curves deleted in this run.
        MsgBox("共删除了 " & Count.ToString & " 条长度小于 " & ShortCurveLengthDelat.ToString & " 的碎线段。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    ''' <summary>
    ''' 删除重合曲线: of two picked curves that lie on each other (same length, every sampled point of
    ''' one on the other), the later one is deleted.
    ''' </summary>
    Private Sub DeleteOverlapCurveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteOverlapCurveToolStripMenuItem.Click, DeleteOverlapCurveToolStripButton.Click
        ClearWorkShopSpace()
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择曲线，删除其中的重合曲线", Curves) Then Exit Sub
        ' One tolerance serves both as the allowed length difference and as the allowed point
        ' distance.
        Dim Tol As Double = CurveDistTolerance()
        ' Every length is measured once up front, so the pair loop below compares stored values
        ' instead of asking NX again for each pair.
        Dim Lengths(Curves.Length - 1) As Double
        For i As Integer = 0 To Curves.Length - 1
            ufSess.Curve.AskArcLength(Curves(i), 0, 1, ModlUnits.ModlMmeter, Lengths(i))
        Next
        Dim Deleted As New List(Of Tag)
        ' Each curve is compared only with curves picked before it. Of two curves on top of each
        ' other, the later one in the pick order is deleted and the earlier one kept.
        For i As Integer = 1 To Curves.Length - 1
            For j As Integer = 0 To i - 1
                ' Curves already deleted are not used as a reference. The length test rules out a
                ' pair before the more costly point test. For example, lengths 10.0 and 10.3 with
                ' a tolerance of 0.01 are skipped.
                If Deleted.Contains(Curves(j)) OrElse Abs(Lengths(i) - Lengths(j)) > Tol Then Continue For
                ' The test runs one way only, checking that the points of curve i lie on curve j.
                If CurveLiesOn(Curves(i), Curves(j), Tol) Then
                    ufSess.Obj.DeleteObject(Curves(i))
                    Deleted.Add(Curves(i))
                    ' Once curve i is deleted, no further reference curve is tried for it.
                    Exit For
                End If
            Next
        Next
        MsgBox("共删除了 " & Deleted.Count.ToString & " 条重合曲线。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    ' Points at parameters 0, 0.25 ... 1 of ThisCurve all within ThisTol of OtherCurve.
    Private Shared Function CurveLiesOn(ByVal ThisCurve As Tag, ByVal OtherCurve As Tag, ByVal ThisTol As Double) As Boolean
        ' Five samples are taken. In VB "/" divides as floating point, so k / 4 gives parameters
        ' 0, 0.25, 0.5, 0.75 and 1 rather than rounding down to 0.
        For k As Integer = 0 To 4
            Dim Pt(2) As Double, OnOther(2) As Double, Parm As Double
            AskCurvePt(ThisCurve, k / 4, Pt)
            ' NX is asked for the point of OtherCurve that belongs to Pt, and that point is
            ' compared with Pt below.
            ufSess.Modl.AskCurveParm(OtherCurve, Pt, Parm, OnOther)
            ' A single sample farther away than the tolerance ends the test with False.
            If DistOfTwoPt(Pt, OnOther) > ThisTol Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' 曲线桥接合并、样条曲线的光顺和简化: the picked splines are rebuilt with the smoothing settings.
    ''' </summary>
    Private Sub SmoothSplineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SmoothSplineToolStripMenuItem.Click, EditCurveToolStripButton.Click
        ClearWorkShopSpace()
        Dim Splines() As Tag = Nothing
        If Not PickCurves("选择要光顺的样条曲线", Splines, True) Then Exit Sub
        Try
            ' The splines go in with their last index and the smoothing settings: tolerances,
            ' segment number and length, and maximum degree.
            SmoothSpline(Splines, Splines.Length - 1, SmoothSplineDistTol, SmoothSplineAngleTol, SmoothSplineSegmentNum, SmoothSplineSegmentLen, SmoothSpLineMaxDegree)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ' 用三次多项式简化样条曲线 (it picks its splines itself).
    Private Sub ChangeSplineToCubicToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChangeSplineToCubicToolStripMenuItem.Click
        ClearWorkShopSpace()
        Try
            ' ChangeSplineToPolynomialCubic runs with the form hidden. Finally brings the form
            ' back even when that call throws.
            Me.Visible = False
            ChangeSplineToPolynomialCubic()
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' 创建包围轮廓线: a closed outline around the picked curves, their convex hull in the WCS XY
    ''' plane moved out by the envelope offset of the settings.
    ''' </summary>
    Private Sub OutOffsetLineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OutOffsetLineToolStripMenuItem.Click
        ClearWorkShopSpace()
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要包围的曲线", Curves) Then Exit Sub
        Dim Pts As New List(Of Double())
        Dim SumZ As Double = 0
        Dim Tol As Double = CurveDistTolerance()
        For Each c As Tag In Curves
            Dim n As Integer = 0
            Dim Arr() As Double = Nothing
            ' AskCurvePoints fills Arr with n points, three coordinates each. Point i sits at 3i,
            ' 3i+1 and 3i+2.
            ufSess.Modl.AskCurvePoints(c, Tol, 0, 0, n, Arr)
            For i As Integer = 0 To n - 1
                Dim p() As Double = {Arr(3 * i), Arr(3 * i + 1), Arr(3 * i + 2)}
                ' Each point is turned into WCS coordinates, so the hull is taken in the WCS XY
                ' plane and p(2) is the WCS height.
                MapACS_to_WCS(p)
                Pts.Add(p)
                ' Heights are only summed. The outline itself is drawn flat at their mean.
                SumZ += p(2)
            Next
        Next
        Dim Hull As List(Of Double()) = ConvexHullXY(Pts)
        ' Fewer than three hull points enclose no area, for example when all points lie on one
        ' line, so no outline is made.
        If Hull.Count < 3 Then Exit Sub
        ' For example, points at Z 2, 4 and 6 put the outline at Z 4.
        Dim Z As Double = SumZ / Pts.Count
        Dim n0 As Integer = Hull.Count
        ' ReDim to n0 gives n0 + 1 entries, 0 to n0: one per hull corner, plus one that closes the
        ' outline.
        ReDim SplinePtSlopeUgCurve(n0)
        For i As Integer = 0 To n0 - 1
            ' Mod wraps the neighbours around the hull. For corner 0 the previous point is the
            ' last hull point, and for the last corner the next point is corner 0.
            Dim Prev() As Double = Hull((i + n0 - 1) Mod n0), This() As Double = Hull(i), NextPt() As Double = Hull((i + 1) Mod n0)
            ' Outward normals of the two edges at this corner (the hull runs anticlockwise).
            Dim N1() As Double = EdgeNormal(Prev, This), N2() As Double = EdgeNormal(This, NextPt)
            ' The corner moves by k times the sum of the two unit normals. Its distance to each
            ' edge is then k(1 + N1·N2), which equals the offset. For a right angle N1·N2 = 0, so
            ' k equals the offset. For a straight corner N1 = N2, so k is half the offset and the
            ' move along 2N1 is exactly the offset.
            Dim k As Double = TheEnvelopeOffsetValue / (1 + N1(0) * N2(0) + N1(1) * N2(1))
            ' The new corner is built in WCS at the mean height and then mapped back to absolute
            ' coordinates, which is what the spline points are stored in.
            Dim p() As Double = {This(0) + k * (N1(0) + N2(0)), This(1) + k * (N1(1) + N2(1)), Z}
            MapWCS_to_ACS(p)
            ' Each point array is sized to three values before it is filled.
            ReDim SplinePtSlopeUgCurve(i).pt(2)
            SplinePtSlopeUgCurve(i).pt(0) = p(0) : SplinePtSlopeUgCurve(i).pt(1) = p(1) : SplinePtSlopeUgCurve(i).pt(2) = p(2)
        Next
        ' The last point closes the outline on the first.
        SplinePtSlopeUgCurve(n0).pt = CType(SplinePtSlopeUgCurve(0).pt.Clone, Double())
        Dim Outline As Tag = NXOpen.Tag.Null
        ' n0 is passed, the last index filled above, which is the closing point.
        CreateEnveLopeSpline(n0, Outline)
    End Sub

    Private Shared Function EdgeNormal(ByVal A() As Double, ByVal B() As Double) As Double()
        ' The edge direction is rotated by -90 degrees. For an anticlockwise hull this points
        ' outward. For example, A(0,0) to B(2,0) gives (0,-1), below the bottom edge.
        Dim dx As Double = B(0) - A(0), dy As Double = B(1) - A(1)
        Dim l As Double = Sqrt(dx * dx + dy * dy)
        Return New Double() {dy / l, -dx / l}
    End Function

    ' The anticlockwise convex hull of the points' XY (monotone chain).
    Private Shared Function ConvexHullXY(ByVal Pts As List(Of Double())) As List(Of Double())
        ' Points are sorted by X, then by Y. The first pass therefore builds the lower hull from
        ' left to right, and the reversed list gives the upper hull.
        Dim Sorted As List(Of Double()) = Pts.OrderBy(Function(p) p(0)).ThenBy(Function(p) p(1)).ToList()
        Dim Hull As New List(Of Double())
        For Pass As Integer = 0 To 1
            ' Start marks where this pass began, so the second pass never pops points of the
            ' first.
            Dim Start As Integer = Hull.Count
            For Each p As Double() In Sorted
                While Hull.Count >= Start + 2
                    Dim a() As Double = Hull(Hull.Count - 2), b() As Double = Hull(Hull.Count - 1)
                    ' This is the cross product of b - a and p - a. Only a left turn larger than
                    ' 1e-9 keeps b. Right turns and collinear points pop b; for example, a(0,0),
                    ' b(1,0) and p(2,0) give 0, so b is dropped and only corners remain.
                    If (b(0) - a(0)) * (p(1) - a(1)) - (b(1) - a(1)) * (p(0) - a(0)) > 1.0E-9 Then Exit While
                    Hull.RemoveAt(Hull.Count - 1)
                End While
                Hull.Add(p)
            Next
            ' The last point of each pass is the first point of the next one, so it is removed.
            ' The result lists each corner once and does not repeat its start.
            Hull.RemoveAt(Hull.Count - 1)
            ' Reversing affects only the sorted copy made by ToList, not the caller's list.
            Sorted.Reverse()
        Next
        Return Hull
    End Function

    ''' <summary>
    ''' 重置圆弧参数: the picked arcs get their centre, matrix and angles in the WCS again.
    ''' </summary>
    Private Sub ReCreateCircleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReCreateCircleToolStripMenuItem.Click
        ClearWorkShopSpace()
        Dim Mask(0) As Selection.MaskTriple
        ' The circle type selects arcs and full circles alike; the subtype stays 0.
        Mask(0).Type = UFConstants.UF_circle_type
        Dim Arcs() As Tag = Nothing
        Try
            Me.Visible = False
            ' Exit Sub inside Try still runs Finally, so the form comes back when the pick is
            ' cancelled.
            If Not SelectNXObjectsTag("选择要重置参数的圆弧", False, Mask, Arcs) OrElse Arcs Is Nothing OrElse Arcs.Length = 0 Then Exit Sub
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        Dim AngleTol As Double = CurveAngleTolerance(), DistTol As Double = CurveDistTolerance()
        For i As Integer = 0 To Arcs.Length - 1
            ' Every arc is rebuilt with the same pair of tolerances, read once before the loop.
            ReorganizeArcDate(Arcs(i), AngleTol, DistTol)
        Next
    End Sub

    ''' <summary>
    ''' 在曲面法线方位创建曲线副本: the picked curves are copied, and the copy is put, by the normal of
    ''' the tyre face under the point given, where that point lies on the face.
    ''' </summary>
    Private Sub ReLocationCurveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReLocationCurveToolStripMenuItem.Click, RelocationToolStripButton.Click
        ClearWorkShopSpace()
        ' A negative TheTireSideFaceIndex means no tyre face has been chosen yet.
        If TheTireSideFaceIndex < 0 Then
            MsgBox("还没有选择胎侧曲面！请从主窗口选择。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要复制的曲线", Curves) Then Exit Sub
        Dim PtWcs() As Double = {0, 0, 0}
        Try
            Me.Visible = False
            ' SelectWcsPosition fills PtWcs in WCS coordinates; False stops the command, and
            ' Finally still restores the form.
            If Not SelectWcsPosition("指定曲线的定位点", PtWcs) Then Exit Sub
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        Try
            ' A copy in place first: the frame is the same on both sides.
            Dim Pt() As Double = CType(PtWcs.Clone, Double())
            MapWCS_to_ACS(Pt)
            Dim X() As Double = {1, 0, 0}, Y() As Double = {0, 1, 0}, Zv() As Double = {0, 0, 1}
            ' The WCS axes are turned into absolute vectors. Source and target frames are the same
            ' point and axes, so the copy lands exactly on the originals.
            MapVectWCS_to_ACS(X) : MapVectWCS_to_ACS(Y) : MapVectWCS_to_ACS(Zv)
            Dim Copies() As Tag = Nothing, LastCopy As Integer = -1
            CopyCurveByCsys(Pt, X, Y, Zv, Pt, X, Y, Zv, Curves, Curves.Length - 1, 1, Copies, LastCopy)
            ' LastCopy is the last index of Copies, so -1 means no copy was made.
            If LastCopy < 0 Then Exit Sub
            For i As Integer = 0 To LastCopy
                ' The copies are set to not blanked, so they show in the part.
                ufSess.Obj.SetBlankStatus(Copies(i), UFConstants.UF_OBJ_NOT_BLANKED)
            Next
            ' Then the copy goes onto the face, turned about the text centre.
            Dim Centre() As Double = {Val(TextBox_X.Text), Val(TextBox_Y.Text), Val(TextBox_Z.Text)}
            Dim Done As Boolean = False
            Dim OutPt(2), OutX(2), OutY(2), OutZ(2) As Double
            Dim Moved() As Tag = Nothing
            ' Done comes back False when the point lies outside the tyre face, and the message
            ' below reports that.
            RelactionCharCurveToFace(PtWcs, Centre, Copies, LastCopy, Moved, Done, OutPt, OutX, OutY, OutZ)
            If Not Done Then MsgBox("指定点不在胎侧曲面的范围内！", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "提示")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ''' <summary>
    ''' 曲面文字按照锥面展开: the picked surface text is unwrapped from the cone through its mean circle
    ''' and laid flat on the ZC plane the dialog asks for, where it stood.
    ''' </summary>
    Private Sub UnWrapCurveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UnWrapCurveToolStripMenuItem.Click, UnWrapCurveToolStripButton.Click
        ClearWorkShopSpace()
        Dim ZcForm As New FormUnWrapCurveZcPlan
        ' The dialog is modal and runs before the pick. The ZC height it sets is read below as
        ' UnWrapCurvePlan_ZC.
        ZcForm.ShowDialog(Me)
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要展开的曲面文字", Curves) Then Exit Sub
        Try
            Dim ConeFace As Face = Nothing
            Dim Plane As DatumPlane = Nothing
            Dim CenAcs(2), XAcs(2), YAcs(2) As Double
            ' A revolved face and a datum plane are built from the curves. CenAcs, XAcs and YAcs
            ' return the frame of the unwrap plane in absolute coordinates.
            CreateRevoFaceAndDatumPlanByCurve(Curves, Curves.Length - 1, ConeFace, Plane, CenAcs, XAcs, YAcs)
            If ConeFace Is Nothing Then
                MsgBox("无法创建展开用的锥面！", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Exit Sub
            End If
            Dim Flat() As Tag = Nothing, LastFlat As Integer = -1
            ' The flattened curves come back in Flat with their last index, so -1 below means
            ' nothing was made.
            gate.UnWrapCurve(Curves, Curves.Length - 1, ConeFace, Plane, CurveDistTolerance(), CurveAngleTolerance(), Flat, LastFlat)
            If LastFlat < 0 Then Exit Sub
            ' From the frame of the unwrap plane to the ZC plane under (or above) the text centre.
            Dim CenWcs() As Double = CType(CenAcs.Clone, Double())
            MapACS_to_WCS(CenWcs)
            ' a is the polar angle of the text centre about the WCS Z axis, in radians.
            Dim a As Double = Atan2(CenWcs(1), CenWcs(0))
            ' The target keeps the centre's X and Y and takes its height from the dialog.
            Dim ToPt() As Double = {CenWcs(0), CenWcs(1), UnWrapCurvePlan_ZC}
            ' ToX is the tangent at angle a and ToY points toward the Z axis. For example, a
            ' centre on +X gives a = 0, ToX = (0,-1,0) and ToY = (-1,0,0).
            Dim ToX() As Double = {Sin(a), -Cos(a), 0}, ToY() As Double = {-Cos(a), -Sin(a), 0}
            MapWCS_to_ACS(ToPt) : MapVectWCS_to_ACS(ToX) : MapVectWCS_to_ACS(ToY)
            ' The flattened curves are moved from the unwrap frame to the target frame, so they
            ' end up level under or above where the text stood.
            MoveObjByTwoCsys(CenAcs, XAcs, YAcs, ToPt, ToX, ToY, Flat, LastFlat)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

#End Region

#Region "对话框"

    ' The tool windows are shown the way the program shows its others: under NX, owned by this form.
    Private Sub ShowToolForm(ByVal ThisForm As Form)
        ' ReparentForm runs before Show, so the window belongs to NX; Show(Me) is non-modal with
        ' this form as its owner.
        NXOpenUI.FormUtilities.ReparentForm(ThisForm)
        ThisForm.Show(Me)
        ThisForm.BringToFront()
    End Sub

    ' 图案填充.
    Private Sub FillCurveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FillCurveToolStripMenuItem.Click, ToolStripButtonFillCurve.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormCharFillCurve)
    End Sub

    ' 排气孔 / 排气线: one dialog for both.
    Private Sub VentHoleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VentHoleToolStripMenuItem.Click, VentHoleToolStripButton.Click,
            VentLineToolStripMenuItem.Click, VentLineToolStripButton.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormVentLine)
    End Sub

    ' 重排非参直线文字 / 圆弧文字.
    Private Sub SeparateLineCharToolStripButtonToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SeparateLineCharToolStripButtonToolStripMenuItem.Click, SeparateLineCharToolStripButton.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormSeparateCurveText)
    End Sub

    Private Sub SeparateArcCharToolStripButtonToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SeparateArcCharToolStripButtonToolStripMenuItem.Click, SeparateArcTextToolStripButton.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormSeparateArcCurveText)
    End Sub

    ' 输出活字块图纸.
    Private Sub HZKToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HZKToolStripMenuItem.Click
        ' Unlike most tool windows here, this one opens without calling ClearWorkShopSpace first.
        ShowToolForm(New Form_HZK_DesignForACAD)
    End Sub

    ' 字库路径.
    Private Sub FontPathStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FontPathStripMenuItem.Click
        Dim ThisForm As New FormFontPath
        ThisForm.ShowDialog(Me)
    End Sub

    ' 精度以及颜色.
    Private Sub DataSetupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataSetupToolStripMenuItem.Click
        Dim ThisForm As New FormSetUp
        ThisForm.ShowDialog(Me)
    End Sub

    ' 内置变量与表达式.
    Private Sub ToolStripMenuItemExp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemExp.Click
        ShowToolForm(New FormEditUserExpression)
    End Sub

    ' 创建外部自定义字库, as the panel's 创建.
    Private Sub CreatFontToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreatFontToolStripMenuItem.Click
        Label_New1_Click(sender, e)
    End Sub

    ' 合并字库文件.
    Private Sub CombFontFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CombFontFileToolStripMenuItem.Click
        Dim ThisForm As New FormJoinFontLib
        ThisForm.ShowDialog(Me)
    End Sub

    ' 创建法向实体文字.
    Private Sub CreatNormal3DTextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreatNormal3DTextToolStripMenuItem.Click, CreateSolidTextToolStripButton.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormManuFill3DCreate)
    End Sub

    ' 字体按照平面圆弧展开.
    Private Sub ArcToLineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArcToLineToolStripMenuItem.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormArcToLine)
    End Sub

    ' 轮胎直径计算器.
    Private Sub TireComputToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TireComputToolStripMenuItem.Click
        ShowToolForm(New TireDiaComputForm)
    End Sub

    ' 通过三点求圆心.
    Private Sub Pt3ToCenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Pt3ToCenToolStripMenuItem.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormPt3_To_Cen)
    End Sub

    ' 创建法向刀轴以及排气孔实体.
    Private Sub CreatNormalVectToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreatNormalVectToolStripMenuItem.Click, ToolAxisToolStripButton.Click
        ClearWorkShopSpace()
        ShowToolForm(New FormCreateTireFaceNormalLine)
    End Sub

    ' 曲线长度查询.
    Private Sub CurveLengthToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CurveLengthToolStripMenuItem.Click
        ShowToolForm(New FormCurveLength)
    End Sub

    ' The zone indicator of the menu bar: the program's about box with its copyright.
    Private Sub PartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PartToolStripMenuItem.Click
        AboutToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 清理源文件: in the part's 源文件 folder, the link sources of text blocks that are no longer in
    ''' the part are deleted (their names are the time stamps the blocks' groups are named by).
    ''' </summary>
    Private Sub CleanSourcefileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CleanSourcefileToolStripMenuItem.Click
        ' This is the same 源文件 folder beside the displayed part that the link sources are written
        ' to.
        Dim SourceDir As String = Path.GetDirectoryName(gate.TheSess.Parts.Display.FullPath) & "\源文件"
        If Not Directory.Exists(SourceDir) Then
            MsgBox("没有发现源文件目录：" & SourceDir, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        Dim GroupNames As New List(Of String)
        For Each g As Group In ArcTextGroupsInPart()
            GroupNames.Add(g.Name)
        Next
        Dim ToDelete As New List(Of String)
        For Each f As String In Directory.GetFiles(SourceDir)
            ' The stamp is the file name up to its first dot. For example, X.rtf, X.rtf2 and X.txt
            ' all give X, so the files of one block are kept or deleted together.
            Dim Stamp As String = Path.GetFileName(f).Split("."c)(0)
            ' A file is kept when any group name begins with its stamp, ignoring case.
            If Not GroupNames.Exists(Function(n) n.StartsWith(Stamp, StringComparison.OrdinalIgnoreCase)) Then ToDelete.Add(f)
        Next
        If ToDelete.Count = 0 Then
            MsgBox("没有需要清理的源文件。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        ' Nothing is deleted unless the user answers Yes.
        If MsgBox("共有 " & ToDelete.Count.ToString & " 个源文件所对应的文字块已经不在当前部件中，是否删除？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "清理源文件") <> MsgBoxResult.Yes Then Exit Sub
        For Each f As String In ToDelete
            Try
                ' A file that cannot be deleted is skipped silently, and the remaining files are
                ' still tried.
                File.Delete(f)
            Catch ex As Exception
            End Try
        Next
    End Sub

#End Region

#Region "模块与查看"

    ''' <summary>
    ''' 关联文字: each drawing is a text block linked to its curves; picking a block loads it again.
    ''' </summary>
    Private Sub LinkTextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LinkTextToolStripMenuItem.Click
        ' The open, save, pick, CAM and extrude commands are enabled, and gate.ModelLink is
        ' switched on before ShowTextPart and ModelRetrive run.
        OpenToolStripMenuItem.Enabled = True
        SaveToolStripMenuItem.Enabled = True
        Me.InsideParamTextToolStripButton.Enabled = True
        Me.BtnPickUpCurveText.Enabled = True
        Me.PickTextToolStripMenuItem.Enabled = True
        gate.ModelLink = True
        Call ShowTextPart()
        DefaultModel = 2
        ModelRetrive()
        Me.LinkTextToolStripMenuItem.Checked = True
        ModelBlock = 0
        Me.CreateNXOperToolStripButton.Enabled = True
        Me.ExtrodeToolStripMenuItem.Enabled = True
    End Sub

    ' The view items of the 查看 menu are the twins of the tool bar's and the panel's.
    Private Sub RotateViewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RotateViewToolStripMenuItem.Click
        RotateViewToolStripButton_Click(sender, e)
    End Sub

    Private Sub RestoreViewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RestoreViewToolStripMenuItem.Click
        RestoreViewToolStripButton_Click(sender, e)
    End Sub

    Private Sub SpecifyViewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpecifyViewToolStripMenuItem.Click
        LabelSpecifyView_Click(sender, e)
    End Sub

    ''' <summary>
    ''' WCS中点的信息: a point's WCS coordinates, with its radius and angle about the WCS origin.
    ''' </summary>
    Private Sub PointInfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PointInfoToolStripMenuItem.Click
        Dim Pt() As Double = {0, 0, 0}
        Try
            Me.Visible = False
            ' Pt starts at the origin and SelectWcsPosition fills it in WCS coordinates. A cancel
            ' returns, and Finally still restores the form.
            If Not SelectWcsPosition("指定点", Pt) Then Exit Sub
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        ' R is the distance from the WCS Z axis in the XY plane; Z plays no part. For example,
        ' (3,4,1) gives R = 5 and an angle of about 53.13.
        Dim R As Double = Sqrt(Pt(0) * Pt(0) + Pt(1) * Pt(1))
        ' Atan2 returns -180 to 180 after conversion, so points below the X axis get negative
        ' angles.
        Dim A As Double = Atan2(Pt(1), Pt(0)) * 180.0 / PI
        ' Every value is rounded to six decimals for display only.
        MsgBox("WCS中点的坐标：" & vbCrLf & vbCrLf & "X = " & Round(Pt(0), 6).ToString & vbCrLf & "Y = " & Round(Pt(1), 6).ToString & vbCrLf & "Z = " & Round(Pt(2), 6).ToString &
               vbCrLf & vbCrLf & "半径 = " & Round(R, 6).ToString & vbCrLf & "角度 = " & Round(A, 6).ToString, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "点的信息")
    End Sub

    ' 恢复最佳窗口: unfolded, both view areas open, the layout fitted again.
    Private Sub OkWindowsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkWindowsToolStripMenuItem.Click, ResizeWindowToolStripButton.Click
        ' The window is brought back to normal size first, then both view areas are reopened and
        ' FormMainSize lays the form out again.
        If WindowState <> FormWindowState.Normal Then WindowState = FormWindowState.Normal
        ' ExpandToolStripButton is passed as sender, as if that button had been clicked.
        ExpandToolStripButton_Click(ExpandToolStripButton, e)
        UpDownViewClose = False
        LeftRightViewClose = False
        SplitTotal.Panel2Collapsed = False
        Split_UP.Panel2Collapsed = False
        FormMainSize()
    End Sub

    ' 关闭/打开底部视图区: the menu item, the menu bar icon and the zone context menu's twin.
    Private Sub UpDown_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpDown_ToolStripMenuItem.Click, UpDownToolStripMenuItem.Click, Up_Down_ToolStripMenuItem.Click
        ' The flag toggles, and the splitter panel follows it. ShowBarStates then brings all three
        ' twins' check marks into line.
        UpDownViewClose = Not UpDownViewClose
        SplitTotal.Panel2Collapsed = UpDownViewClose
        ShowBarStates()
    End Sub

    ' 关闭/打开右侧视图区, likewise.
    Private Sub LeftRight_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeftRight_ToolStripMenuItem.Click, LeftRightToolStripMenuItem.Click, Left_Right_ToolStripMenuItem.Click
        LeftRightViewClose = Not LeftRightViewClose
        Split_UP.Panel2Collapsed = LeftRightViewClose
        ShowBarStates()
    End Sub

    ' 设置输入区分割条的宽度: in the public settings, where the width is kept.
    Private Sub SetupSplitterWidthToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetupSplitterWidthToolStripMenuItem.Click, SetSplitterWidthToolStripMenuItem.Click
        Dim ThisForm As New FormSetup_Public
        ' The splitter width box is tinted and focused, so that setting stands out in the public
        ' settings window.
        ThisForm.ComboBox_SplitterWidth.BackColor = Color.Wheat
        ThisForm.Show(Me)
        NXOpenUI.FormUtilities.ReparentForm(ThisForm)
        ThisForm.ComboBox_SplitterWidth.Focus()
    End Sub

    ' The pins: the main window folds by itself while drawing, or only by hand.
    Private Sub PinDownToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PinDownToolStripButton.Click
        MainFormAutoClose = False
        ShowBarStates()
    End Sub

    Private Sub PinUpToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PinUpToolStripButton.Click
        MainFormAutoClose = True
        ShowBarStates()
    End Sub

    ' The toggles of the bars show the settings they stand for.
    Private Sub ShowBarStates()
        ' The two pins always show opposite states. The view items are checked while their area is
        ' open.
        PinDownToolStripButton.Checked = Not MainFormAutoClose
        PinUpToolStripButton.Checked = MainFormAutoClose
        UpDownToolStripMenuItem.Checked = Not UpDownViewClose
        LeftRightToolStripMenuItem.Checked = Not LeftRightViewClose
        UpDown_ToolStripMenuItem.Checked = Not UpDownViewClose
        LeftRight_ToolStripMenuItem.Checked = Not LeftRightViewClose
    End Sub

    ''' <summary>
    ''' The check marks are refreshed whenever the mouse enters a bar or 查询 is clicked, so states
    ''' changed elsewhere show correctly.
    ''' </summary>
    Private Sub MenuStrip_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MenuStrip.MouseEnter, ToolStrip.MouseEnter, InquiryToolStripMenuItem.Click
        ShowBarStates()
    End Sub

#End Region

#Region "输出: 绘制与更新"

    ''' <summary>
    ''' Draws the current text with an update type: 0 更新, 1 定位于曲面 (relocated onto the tyre face),
    ''' 2 带贴合文字 (wrapped), 3 带实体文字 (relocated, with solid text), 4 带投影文字 (projected). The type
    ''' stays the text's own (it is saved with it); the flags hold for this draw only.
    ''' </summary>
    Private Sub UpdateWithType(ByVal ThisType As Integer)
        ' The type is stored first. Types 1 and 3 both set StartWidthTransform; only 3 adds the
        ' solid-text switch, 2 sets wrap, 4 sets projection, and 0 clears all four flags.
        TheArcTextUpdateType = ThisType
        StartWidthTransform = (ThisType = 1 Or ThisType = 3)
        TheCreateSolidText_Switch = (ThisType = 3)
        StartWidthWrap = (ThisType = 2)
        StartWithProjectText = (ThisType = 4)
        Try
            ' BtnNX_Click runs with BtnNX as sender, the same path as pressing the draw button.
            BtnNX_Click(BtnNX, EventArgs.Empty)
        Finally
            ' The solid-text switch is reset even when the draw throws.
            TheCreateSolidText_Switch = False
        End Try
    End Sub

    ' 绘制: the current text with its own update type.
    Private Sub UpdToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdToolStripMenuItem.Click, CUpdToolStripMenuItem.Click, C2UpdToolStripMenuItem.Click
        ' The stored type is passed back in, so the flags are set again from it before drawing.
        UpdateWithType(TheArcTextUpdateType)
    End Sub

    Private Sub UpdateType0ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateType0ToolStripMenuItem.Click, C2UpdateType0ToolStripMenuItem.Click
        UpdateWithType(0)
    End Sub

    Private Sub UpdateType1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateType1ToolStripMenuItem.Click, C2UpdateType1ToolStripMenuItem.Click, CreateTransText2ToolStripMenuItem.Click
        UpdateWithType(1)
    End Sub

    Private Sub UpdateType2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateType2ToolStripMenuItem.Click, C2UpdateType2ToolStripMenuItem.Click, UpdateWidthWrapToolStripMenuItem.Click
        UpdateWithType(2)
    End Sub

    Private Sub UpdateType3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateType3ToolStripMenuItem.Click, C2UpdateType3ToolStripMenuItem.Click, UpdateWidthRelocatToolStripMenuItem.Click
        UpdateWithType(3)
    End Sub

    Private Sub UpdateType4ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateType4ToolStripMenuItem.Click, C2UpdateType4ToolStripMenuItem.Click, UpdateWidthProjToolStripMenuItem.Click
        UpdateWithType(4)
    End Sub

    ' 更新-原始文字: horizontal text drawn as typed, without its radial scaling and height offsets.
    Private Sub UpdDateIniToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdDateIniToolStripMenuItem.Click, UpdDateIni2ToolStripMenuItem.Click, UpdateWidthIniTextToolStripMenuItem.Click
        ' The flag is set only around this draw. Finally clears it even if the draw fails.
        StartWidthIniText = True
        Try
            BtnNX_Click(BtnNX, EventArgs.Empty)
        Finally
            StartWidthIniText = False
        End Try
    End Sub

    ' 更新-仅显示当前输入区: only the zone being edited is drawn.
    Private Sub CurrentPartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CurrentPartToolStripMenuItem.Click
        StartOnlyDrawCurrentBox = True
        ' TheStartPartIndex is 0-based, while CurrentBox is 1-based.
        TheStartPartIndex = CurrentBox - 1
        Try
            BtnNX_Click(BtnNX, EventArgs.Empty)
        Finally
            StartOnlyDrawCurrentBox = False
        End Try
    End Sub

    ' 更新-调试: the outlines only, as the panel's 调试 switch draws them.
    Private Sub UpdDebugToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdDebugToolStripMenuItem.Click, UpdDebugToolStripMenuItem2.Click
        DrawOnlyUsePartProfile = True
        Try
            BtnNX_Click(BtnNX, EventArgs.Empty)
        Finally
            ' The flag goes back to the panel's checkbox, not to False, so a debug draw does not
            ' undo the panel's own 调试 setting.
            DrawOnlyUsePartProfile = CheckBoxOnlyDrawProfile.Checked
        End Try
    End Sub

    ''' <summary>
    ''' 更新-根据编号: every text block of the number given is drawn again at its own place, taking zone by
    ''' zone what FormUpdateCondition lists: the current height, spacing (with the hidden-character and
    ''' pair tables), width factor, line width, slant, external font library and line spacing; blocks
    ''' numbered 1 to 100 take the current zones' text with them.
    ''' </summary>
    Private Sub UpdateWidthNumberToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateWidthNumberToolStripMenuItem.Click, UpdateWidthNumber2ToolStripMenuItem.Click, UpdAdvToolStripMenuItem.Click
        ' LocalUpdateContinue is cleared before the modal dialog. Only a dialog that sets it True
        ' lets the update go on; cancelling leaves it False.
        LocalUpdateContinue = False
        Dim ThisForm As New FormUpdateCondition
        ThisForm.ShowDialog(Me)
        If Not LocalUpdateContinue Then Exit Sub
        Dim TheNumber As Integer = TheUpdateSendID
        Dim Blocks As New List(Of Tag)
        For Each g As Group In ArcTextGroupsInPart()
            ' Only groups with the attribute are read. Val and CInt turn its text into a number,
            ' with non-numeric text giving 0.
            If g.HasUserAttribute("TheUpdateID_Telvizo1990", NXObject.AttributeType.String, -1) AndAlso
               CInt(Val(g.GetUserAttribute("TheUpdateID_Telvizo1990", NXObject.AttributeType.String, -1).StringValue)) = TheNumber Then Blocks.Add(g.Tag)
        Next
        If Blocks.Count = 0 Then
            MsgBox("没有发现编号为 " & TheNumber.ToString & " 的文字块！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        ' ZoneRtf holds the text of zones 1 to 10 at indexes 0 to 9.
        Dim ZoneRtf(9) As String
        ' Each zone's hidden-character and pair tables with their copies: {the table, the copy}.
        Dim Kept As New List(Of Array())
        ' GetValueFromInterfaceControl runs for the current zone before anything is captured
        ' below.
        GetValueFromInterfaceControl(CurrentBox - 1)
        For N As Integer = 1 To 10
            ZoneRtf(N - 1) = BoxRtf(ZoneBox(N))
            ' A library goes along only where the class uses an external one (1); system fonts stay the block's.
            Dim Z As TextParamFormat = TheTextFormatParam(N - 1)
            ' For example, a zone with UseSystemFont1 = 1 carries its first library name along.
            ' Any other value stores Nothing, so the block keeps its own font.
            TheUpdateDate(N - 1) = New TheUpdateStruct With {
                .FontLibName_0 = If(Z.UseSystemFont1 = 1, Z.FontLibName(0), Nothing), .FontLibName_1 = If(Z.UseSystemFont2 = 1, Z.FontLibName(1), Nothing),
                .CharHeight_0 = Z.TheCharHeight(0), .CharHeight_1 = Z.TheCharHeight(1), .CharDist_0 = Z.TheCharDist(0), .CharDist_1 = Z.TheCharDist(1),
                .FontFacHor_0 = Z.FontFacHor(0), .FontFacHor_1 = Z.FontFacHor(1), .LineWidth_0 = Z.LineWidth(0), .LineWidth_1 = Z.LineWidth(1),
                .SlantAngle_0 = Z.TextAngle1, .SlantAngle_1 = Z.TextAngle2, .LineDistStr = Z.TheLineDistStr}
            For Each Table As Array In New Array() {FormCharComb.BoxDistHideChar(N), FormCharComb.BoxCombStrValue(N), FormCharComb.BoxCombSpaceValue(N)}
                ' Each pair holds the live table and a shallow clone taken now, before any block
                ' is opened.
                Kept.Add({Table, CType(Table.Clone(), Array)})
            Next
        Next
        For Each b As Tag In Blocks
            Dim FileCount As Integer = 0
            Dim Failed As Boolean = True
            ' Failed starts True, so a block counts as failed unless
            ' GetArcTextInformationAndOpenIt clears it. Failed blocks are skipped.
            GetArcTextInformationAndOpenIt(True, True, True, CType(NXObjectManager.Get(b), Group), FileCount, Failed)
            If Failed Then Continue For
            ' For numbers 1 to 100, the captured text of every zone replaces the text the block
            ' was opened with.
            If TheNumber >= 1 And TheNumber <= 100 Then
                For N As Integer = 1 To 10
                    ZoneBox(N).Rtf = ZoneRtf(N - 1)
                    MendMonoRtfLoad(ZoneBox(N))
                Next
                SetShowPartMothed()
            End If
            ' The captured settings are written after the block is opened, so they override what
            ' opening the block loaded.
            For N As Integer = 1 To 10
                Dim K As TheUpdateStruct = TheUpdateDate(N - 1)
                With TheTextFormatParam(N - 1)
                    ' Nothing means the zone uses a system font, and the block's own library name
                    ' stays.
                    If K.FontLibName_0 IsNot Nothing Then .FontLibName(0) = K.FontLibName_0
                    If K.FontLibName_1 IsNot Nothing Then .FontLibName(1) = K.FontLibName_1
                    .TheCharHeight(0) = K.CharHeight_0 : .TheCharHeight(1) = K.CharHeight_1 : .TheCharDist(0) = K.CharDist_0 : .TheCharDist(1) = K.CharDist_1
                    .FontFacHor(0) = K.FontFacHor_0 : .FontFacHor(1) = K.FontFacHor_1 : .LineWidth(0) = K.LineWidth_0 : .LineWidth(1) = K.LineWidth_1
                    .TextAngle1 = K.SlantAngle_0 : .TextAngle2 = K.SlantAngle_1 : .TheLineDistStr = K.LineDistStr
                End With
                ' The draw reads the external libraries again, under the names they have now.
                GetType(Comput).GetField("FontLib" & N.ToString & "1ReadAgain").SetValue(Nothing, True)
                GetType(Comput).GetField("FontLib" & N.ToString & "2ReadAgain").SetValue(Nothing, True)
            Next
            For Each Table As Array() In Kept
                ' Array.Copy writes the captured values back into the same table objects. Anything
                ' holding those arrays sees the restored values before the next block is updated.
                Array.Copy(Table(1), Table(0), Table(1).Length)
            Next
            ' The panel is loaded with the current zone's parameters before the update starts.
            SetInterFaceControlParm(TheTextFormatParam(CurrentBox - 1))
            StartTypeUpdateArcText()
            ' When SerialNumberBeenPassed is False after an update, the remaining blocks are not
            ' updated.
            If Not SerialNumberBeenPassed Then Exit For
        Next
    End Sub

    ' 拾取并立即更新.
    Private Sub UpdAtonceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdAtonceToolStripMenuItem.Click
        PickTextCurveBlock(True)
    End Sub

    ' 复制当前文字块, as the panel's copy label.
    Private Sub CreateNewTextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreateNewTextToolStripMenuItem.Click
        LabelCopyText_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 删除文字: the picked text blocks are deleted, their curves with them.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripMenuItem.Click, DeleteToolStripButton.Click
        ClearWorkShopSpace()
        Dim Mask(0) As Selection.MaskTriple
        ' Both type and subtype are set to the group type, so only groups can be picked.
        Mask(0).Type = UFConstants.UF_group_type
        Mask(0).Subtype = UFConstants.UF_group_type
        Dim Picked() As Tag = Nothing
        Try
            Me.Visible = False
            If Not SelectNXObjectsTag("选择要删除的文字", False, Mask, Picked) OrElse Picked Is Nothing OrElse Picked.Length = 0 Then Exit Sub
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        Dim Blocks As New List(Of Group)
        For Each t As Tag In Picked
            Dim g As Group = TryCast(NXObjectManager.Get(t), Group)
            ' Only groups carrying the marker attribute count as text blocks; other picked objects
            ' are ignored.
            If g IsNot Nothing AndAlso g.HasUserAttribute(ArcTextGroupMarkerTitle, NXObject.AttributeType.String, -1) Then Blocks.Add(g)
        Next
        If Blocks.Count = 0 Then
            MsgBox("所选对象中没有找到文字块的源文件信息！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        If MsgBox("确定删除所选的 " & Blocks.Count.ToString & " 个文字块？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "删除文字") <> MsgBoxResult.Yes Then Exit Sub
        For Each g As Group In Blocks
            Dim Members() As Tag = Nothing, Count As Integer = 0
            ' The members are read before the group is deleted, because the group tag is gone
            ' afterwards.
            ufSess.Group.AskGroupData(g.Tag, Members, Count)
            ' When the block being deleted is the current one, its highlight is cleared and
            ' TheTextGroupTag is set to Null, so nothing keeps referring to the deleted group.
            If g.Tag = TheTextGroupTag Then
                UnHighLightLastCurve()
                ugCurveNum = -1
                TheTextGroupTag = NXOpen.Tag.Null
            End If
            ufSess.Obj.DeleteObject(g.Tag)
            If Members Is Nothing Then Continue For
            For Each m As Tag In Members
                Try
                    ' Only members still alive are deleted. A failure on one member is swallowed,
                    ' and the rest are still tried.
                    If ufSess.Obj.AskStatus(m) = UFConstants.UF_OBJ_ALIVE Then ufSess.Obj.DeleteObject(m)
                Catch ex As Exception
                End Try
            Next
        Next
    End Sub

#End Region

#Region "输出到中望CAD或AutoCAD"

    ' The settings choose the CAD program: 0 中望CAD, 1 AutoCAD.
    Private Shared Sub DrawCurvesToCad(ByVal ThisCurves() As Tag, ByVal ThisLast As Integer, ByVal InGroup As Boolean)
        ' Any value other than 0 or 1 draws nothing.
        Select Case ExportToZWCAD_AutoCAD
            Case 0
                DrawCurveToZWCAD(ThisCurves, ThisLast, InGroup)
            Case 1
                DrawCurveToAutoCAD(ThisCurves, ThisLast, InGroup)
        End Select
    End Sub

    ' 输出所选曲线到中望CAD或AutoCAD.
    Private Sub AcadOutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AcadOutToolStripMenuItem.Click
        Dim Curves() As Tag = Nothing
        ' A cancelled pick still reaches DrawCurvesToCad, with Nothing and a last index of -1.
        If Not PickCurves("选择要输出的曲线", Curves) Then Curves = Nothing
        DrawCurvesToCad(Curves, If(Curves Is Nothing, -1, Curves.Length - 1), False)
    End Sub

    ' 成组输出到中望CAD或AutoCAD.
    Private Sub GroupCurveToAcadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupCurveToAcadToolStripMenuItem.Click, GroupCurveToAcadToolStripButton.Click
        Dim Curves() As Tag = Nothing
        If Not PickCurves("选择要成组输出的曲线", Curves) Then Curves = Nothing
        DrawCurvesToCad(Curves, If(Curves Is Nothing, -1, Curves.Length - 1), True)
    End Sub

    ' 输出当前文字: the curves of the text drawn last, kept as one group when the settings ask for it.
    Private Sub DrawToAcadToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DrawToAcadToolStripButton.Click
        Dim Curves() As Tag = Nothing
        If ugCurve IsNot Nothing AndAlso ugCurveNum >= 0 Then
            ' The first ugCurveNum + 1 entries are taken, dropping Null tags and curves no longer
            ' alive. For example, ugCurveNum 4 with one curve deleted gives four curves.
            Curves = ugCurve.Take(ugCurveNum + 1).Where(Function(t) t <> NXOpen.Tag.Null AndAlso ufSess.Obj.AskStatus(t) = UFConstants.UF_OBJ_ALIVE).ToArray()
            If Curves.Length = 0 Then Curves = Nothing
        End If
        ' Whether the curves are grouped follows the GroupCurveTo_ZWCAD_AutoCAD setting.
        DrawCurvesToCad(Curves, If(Curves Is Nothing, -1, Curves.Length - 1), GroupCurveTo_ZWCAD_AutoCAD)
    End Sub

#End Region

#Region "加工"

    ''' <summary>
    ''' The CAM commands start as the HZK mill command does: in the CAM module, or the user is asked to
    ''' enter it first. False then.
    ''' </summary>
    Private Function EnterCamModule() As Boolean
        Try
            ClearWorkShopSpace()
            Dim IfVoidProgram As Tag = NXOpen.Tag.Null
            ' AskSetup returns a Null tag when the part has no CAM setup yet.
            ufSess.Setup.AskSetup(IfVoidProgram)
            If IfVoidProgram = NXOpen.Tag.Null Then
                Dim currentApp As Integer
                ufSess.UF.AskApplicationModule(currentApp)
                ' Without a setup, any application number other than 16 stops here with the
                ' request to enter CAM by hand.
                If currentApp <> 16 Then
                    MsgBox("请手动进入CAM模块，然后再执行本命令！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "请手动进入CAM模块")
                    Return False
                End If
                If TheSess.IsCamSessionInitialized() = False Then
                    MsgBox("还未进入加工模块，请手动进入", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "请手动进入CAM模块")
                    Return False
                End If
            Else
                ' With a setup present, NX is switched to manufacturing directly.
                TheSess.ApplicationSwitchImmediate("UG_APP_MANUFACTURING")
            End If
            ' Both paths end by initialising the CAM session and creating it in the session.
            ufSess.Cam.InitSession()
            TheSess.CreateCamSession()
            Return True
        Catch ex As Exception
            ' The form is made visible and enabled again, since the failure can come while it is
            ' hidden or disabled.
            Me.Visible = True
            Me.Enabled = True
            MsgBox(ex.Message + vbCrLf + "--请确认已经进入加工模块。", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Return False
        End Try
    End Function

    ' 进入加工模块: NX switches to manufacturing and the CAM session starts.
    Private Sub ToCAMToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToCAMToolStripMenuItem.Click
        Try
            ClearWorkShopSpace()
            TheSess.ApplicationSwitchImmediate("UG_APP_MANUFACTURING")
            ufSess.Cam.InitSession()
            TheSess.CreateCamSession()
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "--请确认已经进入加工模块。", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ' 创建NX刻字操作: one dialog at a time.
    Private Sub CreatOperToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreatOperToolStripMenuItem.Click, CreateNXOperToolStripButton.Click
        If Not EnterCamModule() Then Exit Sub
        ' A dialog that is still open is brought forward instead of a second one being made.
        If TheCreateCamOperation_Form IsNot Nothing AndAlso Not TheCreateCamOperation_Form.IsDisposed Then
            TheCreateCamOperation_Form.BringToFront()
            Exit Sub
        End If
        ShowToolForm(New FormAddNXOper)
    End Sub

    ' 创建活字槽铣操作.
    Private Sub MillBlockCavityToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MillBlockCavityToolStripMenuItem.Click, MillDalbezoToolStripButton.Click
        If Not EnterCamModule() Then Exit Sub
        ShowToolForm(New FormHZK_PlanMill)
    End Sub

    ' 创建刀具.
    Private Sub CreateCutterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreateCutterToolStripMenuItem.Click
        If Not EnterCamModule() Then Exit Sub
        Dim ThisForm As New FormSelectDalbezoMillTool
        ThisForm.ShowDialog(Me)
    End Sub

#End Region

#Region "右键菜单"

    ''' <summary>
    ''' The update items show the text's update type and offer only the updates the current layout
    ''' allows (the rules the drawing applies): none but the plain update for horizontal text or line
    ''' text on a cylinder, no wrap for line text; 原始文字 only for horizontal text.
    ''' </summary>
    Private Sub SetUpdateItemsState()
        Dim Ini As Boolean = Rdb_Ini.Checked
        Dim LineOnCylinder As Boolean = RdB_Line.Checked And CheckBoxCylinder.Checked
        Dim PlainLine As Boolean = RdB_Line.Checked And Not CheckBoxCylinder.Checked
        Dim TypeItems()() As ToolStripMenuItem = {
            New ToolStripMenuItem() {UpdateType0ToolStripMenuItem, C2UpdateType0ToolStripMenuItem},
            New ToolStripMenuItem() {UpdateType1ToolStripMenuItem, C2UpdateType1ToolStripMenuItem, CreateTransText2ToolStripMenuItem},
            New ToolStripMenuItem() {UpdateType2ToolStripMenuItem, C2UpdateType2ToolStripMenuItem, UpdateWidthWrapToolStripMenuItem},
            New ToolStripMenuItem() {UpdateType3ToolStripMenuItem, C2UpdateType3ToolStripMenuItem, UpdateWidthRelocatToolStripMenuItem},
            New ToolStripMenuItem() {UpdateType4ToolStripMenuItem, C2UpdateType4ToolStripMenuItem, UpdateWidthProjToolStripMenuItem}}
        For t As Integer = 0 To 4
            For Each Item As ToolStripMenuItem In TypeItems(t)
                ' The row whose index equals TheArcTextUpdateType is checked. A stored value
                ' outside 0 to 4 leaves every row unchecked.
                Item.Checked = (t = TheArcTextUpdateType)
                ' Type 0 is always enabled. Every other type is disabled for horizontal text or
                ' line text on a cylinder, and type 2 also for plain line text. For example, plain
                ' line text leaves types 0, 1, 3 and 4 enabled.
                Item.Enabled = t = 0 OrElse Not (Ini Or LineOnCylinder Or (t = 2 And PlainLine))
            Next
        Next
        ' The three 原始文字 items are enabled only for horizontal text.
        For Each Item As ToolStripMenuItem In {UpdDateIniToolStripMenuItem, UpdDateIni2ToolStripMenuItem, UpdateWidthIniTextToolStripMenuItem}
            Item.Enabled = Ini
        Next
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening, ContextMenuStrip2.Opening
        SetUpdateItemsState()
        ' Cut and copy need a selection; the Nothing check covers the case where no zone is
        ' current.
        Dim HasSelection As Boolean = TheCurrentRichBox IsNot Nothing AndAlso TheCurrentRichBox.SelectionLength > 0
        CutToolStripMenuItem.Enabled = HasSelection
        CopyToolStripMenuItem.Enabled = HasSelection
        ' Zone 1 cannot be closed, so this item is disabled there.
        CloseCurrentBoxToolStripMenuItem.Enabled = CurrentBox > 1
        Up_Down_ToolStripMenuItem.Checked = Not UpDownViewClose
        Left_Right_ToolStripMenuItem.Checked = Not LeftRightViewClose
    End Sub

    Private Sub BtnsGroupToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles BtnsGroupToolStripMenuItem.MouseEnter, BtnsGroupToolStripMenuItem.Click
        SetUpdateItemsState()
    End Sub

    ' 字体排布圆以及字间距的测量位置 of the current zone (the picture of the label shows it).
    Private Function FontJustItems() As ToolStripMenuItem()
        Return {FontJustMenuItem_0, FontJustMenuItem_1, FontJustMenuItem_2, FontJustMenuItem_3, FontJustMenuItem_4, FontJustMenuItem_5, FontJustMenuItem_6, FontJustMenuItem_7}
    End Function

    Private Sub ContextMenuStripFontJust_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripFontJust.Opening
        Dim Items() As ToolStripMenuItem = FontJustItems()
        For i As Integer = 0 To 7
            ' The checked item matches the zone's CharDistLocate. A value outside 0 to 7 checks
            ' none.
            Items(i).Checked = (i = TheTextFormatParam(CurrentBox - 1).CharDistLocate)
        Next
    End Sub

    Private Sub FontJustMenuItem_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FontJustMenuItem_0.Click, FontJustMenuItem_1.Click, FontJustMenuItem_2.Click, FontJustMenuItem_3.Click,
            FontJustMenuItem_4.Click, FontJustMenuItem_5.Click, FontJustMenuItem_6.Click, FontJustMenuItem_7.Click
        ' The sender's position in the item array, 0 to 7, is stored as the setting and also used
        ' as the image index of the label.
        Dim Index As Integer = Array.IndexOf(FontJustItems(), sender)
        TheTextFormatParam(CurrentBox - 1).CharDistLocate = Index
        CharDistImageIndex = Index
        LabelEditFontDist.ImageIndex = Index
    End Sub

    ' 间距: what a character pair is, and the pair table of the zone.
    Private Sub CharDistRemToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CharDistRemToolStripMenuItem.Click
        MsgBox("字符两两结对，每对字符之间对应一个字间距，这就是字符对。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub AdvancedCharDistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AdvancedCharDistToolStripMenuItem.Click
        DistAdvToolStripMenuItem_Click(sender, e)
    End Sub

    ' The reference zone of the radial offset (and of the angle offset): one of the zones laid out
    ' before the current one.
    Private Function RadialRefItems() As ToolStripMenuItem()
        Return {ToolStripMenuItem01, ToolStripMenuItem02, ToolStripMenuItem03, ToolStripMenuItem04, ToolStripMenuItem05,
                ToolStripMenuItem06, ToolStripMenuItem07, ToolStripMenuItem08, ToolStripMenuItem09, ToolStripMenuItem10}
    End Function

    Private Function AngleRefItems() As ToolStripMenuItem()
        Return {ToolStripMenuItem1A, ToolStripMenuItem2A, ToolStripMenuItem3A, ToolStripMenuItem4A, ToolStripMenuItem5A,
                ToolStripMenuItem6A, ToolStripMenuItem7A, ToolStripMenuItem8A, ToolStripMenuItem9A, ToolStripMenuItem10A}
    End Function

    Private Sub ShowRefItems(ByVal Items() As ToolStripMenuItem, ByVal ThisRefIndex As Integer)
        For i As Integer = 0 To 9
            Items(i).Checked = (i = ThisRefIndex)
            ' Only zones before the current one can be chosen. For zone 4 that is items 1 to 3,
            ' indexes 0 to 2.
            Items(i).Enabled = i < CurrentBox - 1
        Next
    End Sub

    Private Sub RadialRefRtBoxIndexContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles RadialRefRtBoxIndexContextMenuStrip.Opening
        ShowRefItems(RadialRefItems(), TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex)
    End Sub

    Private Sub AngleRefRtBoxIndexContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AngleRefRtBoxIndexContextMenuStrip.Opening
        ShowRefItems(AngleRefItems(), TheTextFormatParam(CurrentBox - 1).RefAnglePartIndex)
    End Sub

    Private Sub ToolStripMenuItem01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem01.Click, ToolStripMenuItem02.Click, ToolStripMenuItem03.Click, ToolStripMenuItem04.Click,
            ToolStripMenuItem05.Click, ToolStripMenuItem06.Click, ToolStripMenuItem07.Click, ToolStripMenuItem08.Click, ToolStripMenuItem09.Click, ToolStripMenuItem10.Click
        Dim Index As Integer = Array.IndexOf(RadialRefItems(), sender)
        TheTextFormatParam(CurrentBox - 1).RefRadiaPartIndex = Index
        ' The label is 1-based; for example, index 2 shows "3区".
        LabelRadialRefRtBoxIndex.Text = (Index + 1).ToString + "区"
    End Sub

    Private Sub ToolStripMenuItem1A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem1A.Click, ToolStripMenuItem2A.Click, ToolStripMenuItem3A.Click, ToolStripMenuItem4A.Click,
            ToolStripMenuItem5A.Click, ToolStripMenuItem6A.Click, ToolStripMenuItem7A.Click, ToolStripMenuItem8A.Click, ToolStripMenuItem9A.Click, ToolStripMenuItem10A.Click
        Dim Index As Integer = Array.IndexOf(AngleRefItems(), sender)
        TheTextFormatParam(CurrentBox - 1).RefAnglePartIndex = Index
        LabelAngleRefRtBoxIndex.Text = (Index + 1).ToString + "区"
    End Sub

    ' 行间距0/1/2 of the current zone: the line spacing measured as modes 3, 1 and 2 of the layout.
    Private Sub LineDistTypeContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles LineDistTypeContextMenuStrip.Opening
        ' The check marks are read back from the label's suffix, because the label text carries
        ' the current choice.
        ToolStripMenuItem0.Checked = Label_012.Text.EndsWith("-0")
        ToolStripMenuItem1.Checked = Label_012.Text.EndsWith("-1")
        ToolStripMenuItem2.Checked = Label_012.Text.EndsWith("-2")
    End Sub

    Private Sub ToolStripMenuItem0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem0.Click, ToolStripMenuItem1.Click, ToolStripMenuItem2.Click
        ' Item 0 stores TypeLineDist 3, while items 1 and 2 store their own numbers.
        If sender Is ToolStripMenuItem0 Then
            TypeLineDist = 3
            Label_012.Text = "行间距-0"
            Label_012.ForeColor = RTBoxMainColor1
        ElseIf sender Is ToolStripMenuItem1 Then
            TypeLineDist = 1
            Label_012.Text = "行间距-1"
            Label_012.ForeColor = Color.Maroon
        Else
            TypeLineDist = 2
            Label_012.Text = "行间距-2"
            Label_012.ForeColor = RTBoxMainColor2
        End If
        ' The choice is written into TheLineDist(0) of the current zone as well as into
        ' TypeLineDist.
        TheTextFormatParam(CurrentBox - 1).TheLineDist(0) = TypeLineDist
    End Sub

    ' The tyre faces: shown highlighted for a moment, or let go.
    Private Sub HighlightFacesAWhile(ByVal ThisFaces() As Tag, ByVal ThisTimer As Timer)
        If ThisFaces Is Nothing OrElse ThisFaces.Length = 0 Then
            MsgBox("还没有选择曲面！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        For Each f As Tag In ThisFaces
            Try
                ' A face that cannot be highlighted is skipped, and the others are still tried.
                ufSess.Disp.SetHighlight(f, UFConstants.UF_DISP_HIGHLIGHT)
            Catch ex As Exception
            End Try
        Next
        ' Each face set passes its own timer, which is started only after the faces are
        ' highlighted.
        ThisTimer.Start()
    End Sub

    ' The side-mould bottom faces are those named when they were picked.
    Private Function SideMouldBottomFaces() As Tag()
        Dim Faces As New List(Of Tag)
        Do
            Dim ThisFace As Tag = NXOpen.Tag.Null
            ' Names are tried as the title plus _0, _1 and so on, and the search stops at the
            ' first name not found. For example, faces named _0, _1 and _3 give two faces.
            ufSess.Obj.CycleByName(TheSideMouldBotFaceTitle & "_" & Faces.Count.ToString, ThisFace)
            If ThisFace = NXOpen.Tag.Null Then Exit Do
            Faces.Add(ThisFace)
        Loop
        Return Faces.ToArray()
    End Function

    Private Sub HilightNowFaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HilightNowFaceToolStripMenuItem.Click
        ' A negative index passes Nothing, so the no-face message shows instead of a highlight.
        HighlightFacesAWhile(If(TheNowTireSideFaceIndex < 0, Nothing, TheNowTireSideFaceTag), TimerNowFace)
    End Sub

    Private Sub HilightFaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HilightFaceToolStripMenuItem.Click
        HighlightFacesAWhile(If(TheIniTireSideFaceIndex < 0, Nothing, TheIniTireSideFaceTag), TimerFace)
    End Sub

    Private Sub SideWallBotHilightToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SideWallBotHilightToolStripMenuItem.Click
        PickedBottomFaces = SideMouldBottomFaces()
        HighlightFacesAWhile(PickedBottomFaces, TimerBotFace)
    End Sub

    Private Sub ClearNowTireFaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearNowTireFaceToolStripMenuItem.Click, ClearAllFaceToolStripMenuItem.Click
        TheNowTireSideFaceIndex = -1
        TheNowTireSideFaceTag = Nothing
        ' The clear-all item also clears the initial tyre faces and the bottom faces.
        If sender Is ClearAllFaceToolStripMenuItem Then
            ClearTireFaceToolStripMenuItem_Click(sender, e)
            ClearSideBotFaceToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub ClearTireFaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearTireFaceToolStripMenuItem.Click
        TheIniTireSideFaceIndex = -1
        TheIniTireSideFaceTag = Nothing
        TheIniTireSideFace = Nothing
        TheTireSideFaceIndex = -1
        TheTireSideFaceTag = Nothing
        TheTireSideFace = Nothing
    End Sub

    Private Sub ClearSideBotFaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearSideBotFaceToolStripMenuItem.Click
        For Each f As Tag In SideMouldBottomFaces()
            ' Clearing a face's name takes it out of what SideMouldBottomFaces finds on its next
            ' call.
            ufSess.Obj.SetName(f, "")
        Next
        PickedBottomFaces = Nothing
    End Sub

#End Region

End Class
