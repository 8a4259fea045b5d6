' Turns the characters typed into a form's rich text box into outline geometry and appends that
' geometry to a text font library file. StartCreatFont traces each character as a GDI+
' GraphicsPath and splits every subpath into runs of line points and Bezier points through
' NextPathTypeRun. CreateLinearPath and CreateSplinePath collect those runs into the shared
' TheLine and TheSpline arrays. StartCreatFontByUGNX fills the same arrays from NX curve objects
' through GetLineData_UGNX and GetSplineData_UGNX. SaveFontData then writes the arrays through the
' shared TheWriter, so the arrays, LineNum, SplineNum, ScaleHeigth and Origin must already hold
' the current character when it runs.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports NXOpen
Imports NXOpen.UF


Module DrawText
    ''' <summary>
    ''' One straight segment in library coordinates, as a start point and an end point.
    ''' </summary>
    Public Structure LineStructure
        Dim sPt_x As Double
        Dim sPt_y As Double
        Dim ePt_x As Double
        Dim ePt_y As Double
    End Structure
    ''' <summary>
    ''' One cubic Bezier segment, sized by its fillers to four points by two coordinates:
    ''' SplPt(point, 0) is x and SplPt(point, 1) is y.
    ''' </summary>
    Public Structure SplineStructure
        Dim SplPt(,) As Double
    End Structure
    Public TheCharString As String
    Public TheCharCount As Integer
    Public TheWriter As StreamWriter
    Public ResponseVal As Selection.Response
    ''' <summary>
    ''' Factor applied to every GDI+ coordinate. StartCreatFont sets it so that the height of "H"
    ''' becomes 10 units.
    ''' </summary>
    Public ScaleHeigth As Double = 1
    ''' <summary>
    ''' Library file that both start routines open in append mode, so each run adds entries after
    ''' any already in the file.
    ''' </summary>
    Public FontLibrary As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\GALROTEC_Soft\ArcText\Temp\myFont.flb"
    Public TheHeigth As Double = 10#
    Public TheMakeForm As MakeFontForm = Nothing
    Public AutoCreatFont As Boolean = True
    ''' <summary>
    ''' Pre-sized upper index of TheLine and TheSpline for one character. Past it, the arrays grow
    ''' by one element per added curve.
    ''' </summary>
    Public TheCharCurveBoundary As Integer = 5000
    Public TheNoFoundCharInLibStr As String = ""
    Public TheNoFoundFontLibFile As String = ""
    Public TheNoReadFontLibFile As String = ""
    Public TheLine() As LineStructure
    Public TheSpline() As SplineStructure
    Public ThePath As GraphicsPath
    Public TheCurrentFont As Font
    ''' <summary>
    ''' Index of the last filled TheLine entry, where -1 means none. SplineNum works the same way
    ''' for TheSpline.
    ''' </summary>
    Public LineNum As Integer = -1
    Public SplineNum As Integer = -1
    ''' <summary>
    ''' Offset added to raw path coordinates before scaling: x centres the glyph bounds and y
    ''' centres the height of "H".
    ''' </summary>
    Public Origin(2) As Double
    Public TheFontToChange As Font
    ''' <summary>
    ''' Adds one segment for each consecutive pair of points from startIndex to endIndex. A run
    ''' spanning points 2 to 4 gives segments 2-3 and 3-4.
    ''' </summary>
    Public Sub CreateLinearPath(ByVal startIndex As Integer, ByVal endIndex As Integer)
        Dim myPointIndex As Integer
        For myPointIndex = startIndex To (endIndex - 1)
            LineNum = LineNum + 1
            ' Indices up to TheCharCurveBoundary are already allocated, so the array is only grown
            ' once a character needs more segments.
            If LineNum > TheCharCurveBoundary Then
                ReDim Preserve TheLine(LineNum)
            End If
            TheLine(LineNum).sPt_x = ScaleHeigth * (ThePath.PathPoints(myPointIndex).X + Origin(0))
            ' Y is negated because GDI+ y grows downwards. For example, with Y = 3, Origin(1) = 8
            ' and ScaleHeigth = 0.5, the stored y is 0.5 * (-3 + 8) = 2.5.
            TheLine(LineNum).sPt_y = ScaleHeigth * (-ThePath.PathPoints(myPointIndex).Y + Origin(1))
            TheLine(LineNum).ePt_x = ScaleHeigth * (ThePath.PathPoints(myPointIndex + 1).X + Origin(0))
            TheLine(LineNum).ePt_y = ScaleHeigth * (-ThePath.PathPoints(myPointIndex + 1).Y + Origin(1))
        Next
    End Sub

    ''' <summary>
    ''' The run of one point type that follows RunEnd in a subpath ending at SubEnd, as
    ''' GraphicsPathIterator.NextPathType gives it with Windows GDI+: a run starts at the last point
    ''' of the run before it. (libgdiplus, under Mono, loses the line run that follows a Bezier run.)
    ''' </summary>
    Public Sub NextPathTypeRun(ByVal ThisTypes() As Byte, ByVal SubEnd As Integer, ByRef RunType As Byte, ByRef RunStart As Integer, ByRef RunEnd As Integer)
        ' Consecutive runs share an endpoint, so the new run begins at the point where the
        ' previous run ended.
        RunStart = RunEnd
        ' If the run is empty, the Start type is returned, which matches neither the Line case nor
        ' the Bezier case in the caller.
        RunType = CByte(PathPointType.Start)
        ' A subpath of a single point has no run.
        If RunStart >= SubEnd Then Exit Sub
        ' The type of a run is read from its second point, because the first point belongs to the
        ' previous run or is the subpath start. The mask strips the close and marker flags.
        RunType = ThisTypes(RunStart + 1) And CByte(PathPointType.PathTypeMask)
        RunEnd = RunStart + 1
        While RunEnd < SubEnd AndAlso (ThisTypes(RunEnd + 1) And CByte(PathPointType.PathTypeMask)) = RunType
            RunEnd += 1
        End While
    End Sub

    ''' <summary>
    ''' ThisLineIndex is the last index, not a count. All entries from 0 to ThisLineIndex are read,
    ''' and -1 leaves an empty array.
    ''' </summary>
    Public Sub GetLineData_UGNX(ThisLineTag() As Tag, ByVal ThisLineIndex As Integer)
        Dim LineIndex As Integer
        Dim pnt1(2) As Double, pnt2(2) As Double
        ReDim TheLine(ThisLineIndex)
        For LineIndex = 0 To ThisLineIndex
            ' The point fetched with 0 is stored as the segment start and the point fetched with 1
            ' as its end. Only x and y are kept.
            Comput.AskCurvePt(ThisLineTag(LineIndex), 0, pnt1)
            Comput.AskCurvePt(ThisLineTag(LineIndex), 1, pnt2)
            TheLine(LineIndex).sPt_x = pnt1(0)
            TheLine(LineIndex).sPt_y = pnt1(1)
            TheLine(LineIndex).ePt_x = pnt2(0)
            TheLine(LineIndex).ePt_y = pnt2(1)
            ' The NX object is only queued here. It is deleted when StartCreatFontByUGNX calls
            ' DoUpdate with its undo mark.
            gate.TheSess.UpdateManager.AddToDeleteList(CType(NXOpen.Utilities.NXObjectManager.Get(ThisLineTag(LineIndex)), NXObject))
        Next
    End Sub
    Public Sub CreateSplinePath(ByVal startIndex As Integer, ByVal endIndex As Integer)
        Dim myPointIndex As Integer
        ' A step of 3 is used because adjacent cubic segments share an endpoint. The Bezier run 2
        ' to 5 gives one spline from points 2, 3, 4 and 5.
        For myPointIndex = startIndex To (endIndex - 1) Step 3
            SplineNum = SplineNum + 1
            If SplineNum > TheCharCurveBoundary Then
                ReDim Preserve TheSpline(SplineNum)
            End If
            ReDim TheSpline(SplineNum).SplPt(3, 1)
            Dim tmPt_xy(3, 3) As Double
            For PtLoopIndex As Integer = 0 To 3
                ' Uses the same shift, y flip and scale as CreateLinearPath, so lines and splines
                ' of a glyph line up.
                tmPt_xy(PtLoopIndex, 0) = ScaleHeigth * (ThePath.PathPoints(myPointIndex + PtLoopIndex).X + Origin(0))
                tmPt_xy(PtLoopIndex, 1) = ScaleHeigth * (-ThePath.PathPoints(myPointIndex + PtLoopIndex).Y + Origin(1))
                TheSpline(SplineNum).SplPt(PtLoopIndex, 0) = tmPt_xy(PtLoopIndex, 0)
                TheSpline(SplineNum).SplPt(PtLoopIndex, 1) = tmPt_xy(PtLoopIndex, 1)
                tmPt_xy(PtLoopIndex, 2) = 0#
                tmPt_xy(PtLoopIndex, 3) = 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Keeps only the first four poles, in x and y, of each NX spline, so every entry is stored as
    ''' a four-point cubic whatever the degree of the curve.
    ''' </summary>
    Public Sub GetSplineData_UGNX(ThisSplineTag() As Tag, ByVal ThisSplineIndex As Integer)
        Dim SplineIndex As Integer
        Dim mySpline As New UFCurve.Spline
        Dim PointIndex As Integer
        ReDim TheSpline(ThisSplineIndex)
        For SplineIndex = 0 To ThisSplineIndex
            gate.ufSess.Curve.AskSplineData(ThisSplineTag(SplineIndex), mySpline)
            ReDim TheSpline(SplineIndex).SplPt(3, 1)
            For PointIndex = 0 To 3
                TheSpline(SplineIndex).SplPt(PointIndex, 0) = mySpline.poles(PointIndex, 0)
                TheSpline(SplineIndex).SplPt(PointIndex, 1) = mySpline.poles(PointIndex, 1)
            Next
            gate.TheSess.UpdateManager.AddToDeleteList(CType(NXOpen.Utilities.NXObjectManager.Get(ThisSplineTag(SplineIndex)), NXObject))
        Next
    End Sub


    ''' <summary>
    ''' 获得标准字符高度
    ''' </summary>
    Public Function AskStandardHeigth(ByRef ThisTop As Double, ByRef ThisBottom As Double) As Double
        ' Traces "H" in TheFontToChange and returns its bounds height. The top and bottom are
        ' returned through ThisTop and ThisBottom, and StartCreatFont uses them as the vertical
        ' reference for every glyph.
        Dim TheBound As New RectangleF
        Dim myPointF As New System.Drawing.Point(0, 0)
        Dim myStringFormat As StringFormat = StringFormat.GenericTypographic
        ThePath = New GraphicsPath(Drawing2D.FillMode.Alternate)
        ThePath.AddString("H", TheFontToChange.FontFamily, TheFontToChange.Style, TheFontToChange.SizeInPoints, myPointF, myStringFormat)
        Dim MyPathIter As New GraphicsPathIterator(ThePath)
        TheBound = ThePath.GetBounds()
        MyPathIter.Rewind()
        ThisTop = TheBound.Top
        ThisBottom = TheBound.Bottom
        ThePath.Dispose()
        MyPathIter.Dispose()
        AskStandardHeigth = TheBound.Height
    End Function
    ''' <summary>
    ''' 开始制作字符
    ''' </summary>
    Public Sub StartCreatFont(ByVal Use10PolesSpline As Boolean)
        ' Traces every new character of TheCharString with GDI+, normalises it so that "H" is 10
        ' units high and appends one library entry per character.
        Dim TheBound As RectangleF
        Dim CharIndex As Integer = 0
        Dim TheChar As Char
        Dim myPointF As New System.Drawing.Point(0, 0)
        Dim myStringFormat As StringFormat = StringFormat.GenericTypographic
        Dim MyPathIter As GraphicsPathIterator = Nothing
        Dim BeCanSaveFontToHard As Boolean = False
        ' Space width used when the text contains a space before any SpaceCharDefaultWidthBy
        ' character, because the later branch then does not replace it.
        Dim TheSpaceCharWidth As Double = 6.18
        Dim Theheigth1 As Double
        Dim Theheigth2 As Double
        Dim BeFindSpace As Boolean = False
        ' Marks which character codes have already been written, so that a repeated character is
        ' stored only once per call. A code above TheWindowsCharUpBoundary raises an exception,
        ' which the Catch shows in a message box.
        Dim UnitFont(TheWindowsCharUpBoundary) As Comput.UnitFontFormat
        Dim ChartoIndex As Integer
        Dim Charto As Integer
        Try
            '初始化FontLibrary
            For ChartoIndex = 0 To TheWindowsCharUpBoundary
                UnitFont(ChartoIndex).BeInput = False   '未输入
                UnitFont(ChartoIndex).CharSlantAngle = 0
            Next
            ' The writer uses append mode and the system default encoding. BeCanSaveFontToHard
            ' only becomes True once the file has opened.
            TheWriter = New StreamWriter(FontLibrary, True, System.Text.Encoding.Default)
            BeCanSaveFontToHard = True
            TheHeigth = AskStandardHeigth(Theheigth1, Theheigth2)
            '归一化字符高度管理
            ScaleHeigth = 10 / TheHeigth   '标准化为高度10个单位
            TheMakeForm.RichTextBox1.WordWrap = False
            ' Lowers the shared count itself so that the loop runs from 0 to count - 1. The field
            ' therefore has to be set again before the next call.
            TheCharCount = TheCharCount - 1
            For CharIndex = 0 To TheCharCount '逐字符添加库，用多边形功能
                LineNum = -1
                SplineNum = -1
                ' Per-character state is cleared and the arrays are re-sized to
                ' TheCharCurveBoundary, because the previous character trimmed them.
                ReDim TheLine(TheCharCurveBoundary)
                ReDim TheSpline(TheCharCurveBoundary)
                Origin(0) = 0
                Origin(1) = 0
                Origin(2) = 0
                TheMakeForm.RichTextBox1.Select(CharIndex, 1)
                TheChar = TheCharString.Chars(CharIndex)
                Charto = AscW(TheChar)
                ' Line breaks get no entry but still take part in the array trimming at the end of
                ' the loop.
                If TheChar <> ControlChars.Lf And TheChar <> ControlChars.Cr Then
                    If Not UnitFont(Charto).BeInput Then
                        UnitFont(Charto).BeInput = True
                        ' Each entry starts with a backslash line naming the character, followed
                        ' by a line with its scaled width.
                        TheWriter.WriteLine("\" & TheChar)
                        ThePath = New GraphicsPath(Drawing2D.FillMode.Alternate)
                        ThePath.AddString(TheChar, TheFontToChange.FontFamily, TheFontToChange.Style, TheFontToChange.SizeInPoints, myPointF, myStringFormat)
                        '设置循环遍历
                        MyPathIter = New GraphicsPathIterator(ThePath)
                        TheBound = ThePath.GetBounds()
                        MyPathIter.Rewind()
                        '设置汉字中心
                        Dim Width, Right, Left As Double
                        Width = TheBound.Width
                        Right = TheBound.Right
                        Left = TheBound.Left
                        ' Centres the glyph horizontally on x = 0. Origin(1) places the middle of
                        ' "H" at y = 0, so "H" spans from -5 to +5 after scaling.
                        Origin(0) = -(Right + Left) / 2
                        Origin(1) = (Theheigth2 + Theheigth1) / 2
                        TheWriter.WriteLine(Math.Round(ScaleHeigth * Width, 15).ToString(System.Globalization.CultureInfo.InvariantCulture))
                        ' Once a space has been seen, its default width is kept. Otherwise, a
                        ' SpaceCharDefaultWidthBy character seen first supplies the space width.
                        If TheChar = " "c Then
                            BeFindSpace = True
                        End If
                        If TheChar = SpaceCharDefaultWidthBy Then
                            If Not BeFindSpace Then
                                TheSpaceCharWidth = ScaleHeigth * Width
                                BeFindSpace = True
                            End If
                        End If
                        Dim j As Integer
                        For j = 0 To MyPathIter.SubpathCount - 1
                            Dim BeEndSubPath As Boolean
                            Dim beginIndex As Integer, endIndex As Integer
                            Dim PointPt1(1), PointPt2(1) As Double
                            ' Walks each subpath run by run until the last run reaches the
                            ' subpath's end index.
                            MyPathIter.NextSubpath(beginIndex, endIndex, BeEndSubPath)
                            Dim typeStartIndex, typeEndIndex As Integer
                            typeEndIndex = beginIndex
                            Do
                                Dim pointType As Byte
                                ' The passed index is the previous run's end, so the first call
                                ' starts at beginIndex.
                                NextPathTypeRun(ThePath.PathTypes, endIndex, pointType, typeStartIndex, typeEndIndex)
                                Select Case CType(pointType, PathPointType)
                                    Case PathPointType.Line
                                        CreateLinearPath(typeStartIndex, typeEndIndex)
                                    Case PathPointType.Bezier
                                        CreateSplinePath(typeStartIndex, typeEndIndex)
                                End Select
                            Loop While endIndex <> typeEndIndex
                            ' A closed subpath gets an extra segment from its last point back to
                            ' its first. This is skipped when both coordinate gaps are within
                            ' Comput.LineMinLenInFontLib.
                            If BeEndSubPath Then
                                PointPt1(0) = ScaleHeigth * (ThePath.PathPoints(beginIndex).X + Origin(0))
                                PointPt1(1) = ScaleHeigth * (-ThePath.PathPoints(beginIndex).Y + Origin(1))
                                PointPt2(0) = ScaleHeigth * (ThePath.PathPoints(endIndex).X + Origin(0))
                                PointPt2(1) = ScaleHeigth * (-ThePath.PathPoints(endIndex).Y + Origin(1))
                                If (Math.Abs(PointPt1(0) - PointPt2(0)) > Comput.LineMinLenInFontLib) Or (Math.Abs(PointPt1(1) - PointPt2(1)) > Comput.LineMinLenInFontLib) Then
                                    LineNum = LineNum + 1
                                    If LineNum > TheCharCurveBoundary Then
                                        ReDim Preserve TheLine(LineNum)
                                    End If
                                    TheLine(LineNum).sPt_x = PointPt1(0)
                                    TheLine(LineNum).sPt_y = PointPt1(1)
                                    TheLine(LineNum).ePt_x = PointPt2(0)
                                    TheLine(LineNum).ePt_y = PointPt2(1)
                                End If
                            End If
                        Next
                        '释放PATH和BOUND
                        ThePath.Dispose()
                        MyPathIter.Dispose()
                        '绘制完成
                        If BeCanSaveFontToHard Then
                            ' Writes the line and spline records collected for this character,
                            ' then the closing "$" line ends the entry.
                            SaveFontData(Use10PolesSpline)
                            TheWriter.WriteLine("$" & TheChar)

                        End If
                    End If
                End If
                ' Trims the arrays to the entries actually used. A LineNum or SplineNum of -1
                ' leaves them empty.
                ReDim Preserve TheLine(LineNum)
                ReDim Preserve TheSpline(SplineNum)
            Next CharIndex
            ' Every library written here ends with a space entry. When no space or
            ' SpaceCharDefaultWidthBy character was seen, its width is measured from
            ' SpaceCharDefaultWidthBy.
            If BeCanSaveFontToHard Then
                If Not BeFindSpace Then
                    Dim TheSpaceOrigin As New System.Drawing.Point(0, 0)
                    Dim TheSpaceStringFormat As StringFormat = StringFormat.GenericTypographic
                    Dim TheSpacePath As GraphicsPath = New GraphicsPath(Drawing2D.FillMode.Alternate)
                    TheSpacePath.AddString(SpaceCharDefaultWidthBy, TheFontToChange.FontFamily, TheFontToChange.Style, TheFontToChange.SizeInPoints, TheSpaceOrigin, TheSpaceStringFormat)
                    Dim MyPathIterSpace As New GraphicsPathIterator(TheSpacePath)
                    Dim TheBoundSpace As New RectangleF
                    TheBoundSpace = TheSpacePath.GetBounds()
                    MyPathIterSpace.Rewind()
                    Dim TheSpaceWidth As Double = TheBoundSpace.Width
                    MyPathIterSpace.Dispose()
                    TheSpacePath.Dispose()

                    TheSpaceCharWidth = ScaleHeigth * TheSpaceWidth
                End If
                TheWriter.WriteLine("\ ")
                TheWriter.WriteLine(Math.Round(TheSpaceCharWidth, 15).ToString(System.Globalization.CultureInfo.InvariantCulture))
                TheWriter.WriteLine("$ ")
                TheWriter.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If TheWriter IsNot Nothing Then TheWriter.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same library entries from NX curves made by CreatFontOnline.GetCharDataByUGNX, in
    ''' the font of each character's selection in the rich text box.
    ''' </summary>
    Public Sub StartCreatFontByUGNX(ByVal Use10PolesSpline As Boolean)
        Dim TheWidth As Double
        Dim CharIndex As Integer = 0
        Dim TheChar As String
        Dim BeCanSaveFontToHard As Boolean = False
        Dim TheSpaceCharWidth As Double = 6.18
        Dim BeFindSpace As Boolean = False
        Dim UnitFont(TheWindowsCharUpBoundary) As Comput.UnitFontFormat
        Dim ChartoIndex As Integer
        Dim Charto As Integer

        ' All temporary curves are queued for deletion, and each DoUpdate with this invisible mark
        ' removes them.
        Dim TheUndoMarkName2 As Session.UndoMarkId = gate.TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
        '以下两变量，用于临时图展，将字符转入STL后进行临时显示观察，观察完，立即删除
        Dim TheCurFont As Font = Nothing
        Dim newLineTag() As Tag = Nothing, newSplineTag() As Tag = Nothing
        Dim thenewLineIndex As Integer, thenewSplineIndex As Integer
        Try
            '初始化FontLibrary
            For ChartoIndex = 0 To TheWindowsCharUpBoundary
                UnitFont(ChartoIndex).BeInput = False   '未输入
                UnitFont(ChartoIndex).CharSlantAngle = 0
            Next
            TheWriter = New StreamWriter(FontLibrary, True, System.Text.Encoding.Default)
            BeCanSaveFontToHard = True
            TheMakeForm.RichTextBox1.WordWrap = False
            TheCharCount = TheCharCount - 1
            For CharIndex = 0 To TheCharCount '逐字符添加库，用多边形功能
                LineNum = -1
                SplineNum = -1
                TheLine = Nothing
                TheSpline = Nothing
                TheMakeForm.RichTextBox1.Select(CharIndex, 1)
                ' Each character uses its own selection font. The last font read is also used for
                ' the closing space entry.
                TheCurFont = TheMakeForm.RichTextBox1.SelectionFont
                TheChar = TheCharString.Chars(CharIndex).ToString()
                Charto = AscW(TheChar)
                If TheChar <> vbLf And TheChar <> vbCr Then
                    If Not UnitFont(Charto).BeInput Then
                        UnitFont(Charto).BeInput = True
                        TheWriter.WriteLine("\" & TheChar)
                        CreatFontOnline.GetCharDataByUGNX(TheCurFont, TheChar, TheWidth, newSplineTag, thenewSplineIndex, newLineTag, thenewLineIndex)  '不用标准化，这个高度是1个单位的长度
                        TheWriter.WriteLine(TheWidth.ToString(System.Globalization.CultureInfo.InvariantCulture))
                        ' GetCharDataByUGNX returns last indexes, which become the LineNum and
                        ' SplineNum that SaveFontData loops up to.
                        SplineNum = thenewSplineIndex
                        LineNum = thenewLineIndex
                        GetLineData_UGNX(newLineTag, thenewLineIndex)
                        GetSplineData_UGNX(newSplineTag, thenewSplineIndex)
                        gate.TheSess.UpdateManager.DoUpdate(TheUndoMarkName2)
                        If AscW(TheChar) = 32 Then
                            BeFindSpace = True
                        End If
                        ' Unlike StartCreatFont, SpaceCharDefaultWidthBy replaces the space width
                        ' here even after a space has been seen.
                        If TheChar = SpaceCharDefaultWidthBy Then
                            TheSpaceCharWidth = TheWidth
                            BeFindSpace = True
                        End If
                        If BeCanSaveFontToHard Then
                            SaveFontData(Use10PolesSpline)
                            TheWriter.WriteLine("$" & TheChar)
                        End If
                    End If
                End If
            Next CharIndex
            ' TheCurFont stays Nothing when TheCharString is empty, and then no space entry is
            ' written.
            If BeCanSaveFontToHard And Not TheCurFont Is Nothing Then   '必须要有字符输入才行
                Dim I As Integer
                If Not BeFindSpace Then
                    CreatFontOnline.GetCharDataByUGNX(TheCurFont, SpaceCharDefaultWidthBy, TheWidth, newSplineTag, thenewSplineIndex, newLineTag, thenewLineIndex)    '标准化宽度
                    TheSpaceCharWidth = TheWidth
                    ' These curves are not passed through GetLineData_UGNX or GetSplineData_UGNX,
                    ' so they are queued for deletion here directly.
                    For I = 0 To thenewLineIndex
                        gate.TheSess.UpdateManager.AddToDeleteList(CType(NXOpen.Utilities.NXObjectManager.Get(newLineTag(I)), NXObject))
                    Next
                    For I = 0 To thenewSplineIndex
                        gate.TheSess.UpdateManager.AddToDeleteList(CType(NXOpen.Utilities.NXObjectManager.Get(newSplineTag(I)), NXObject))
                    Next
                    gate.TheSess.UpdateManager.DoUpdate(TheUndoMarkName2)
                End If
                TheWriter.WriteLine("\ ")
                TheWriter.WriteLine(Math.Round(TheSpaceCharWidth, 15).ToString(System.Globalization.CultureInfo.InvariantCulture))
                TheWriter.WriteLine("$ ")
                TheWriter.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If TheWriter IsNot Nothing Then TheWriter.Close()
        End Try
        UnitFont = Nothing
    End Sub
    Public Function A_Value(t0 As Double, t1 As Double, t2 As Double, t3 As Double) As Double
        ' Weights 13, 15, 3 and 1 add up to 32, giving a weighted point nearer the start. For
        ' control values 0, 0, 1 and 1, the result is 4/32 = 0.125.
        A_Value = (13 * t0 + 15 * t1 + 3 * t2 + t3) / 32
    End Function
    Public Function B_Value(t0 As Double, t1 As Double, t2 As Double, t3 As Double) As Double
        ' Weights 1, 3, 3 and 1 over 8 give the point of a cubic Bezier at its parameter midpoint.
        B_Value = (t0 + 3 * t1 + 3 * t2 + t3) / 8
    End Function

    Public Function C_Value(t0 As Double, t1 As Double, t2 As Double, t3 As Double) As Double
        ' Mirror image of A_Value, weighted towards the end point.
        C_Value = (t0 + 3 * t1 + 15 * t2 + 13 * t3) / 32
    End Function
    ''' <summary>
    ''' Weights -1, -1, 1 and 1 add up to zero, so this is a difference, not a position. Only its
    ''' direction is used, through Atan2, so the scale does not matter.
    ''' </summary>
    Public Function Vu_Value(t0 As Double, t1 As Double, t2 As Double, t3 As Double) As Double
        Vu_Value = (t2 + t3 - t0 - t1) / 4
    End Function
    ''' <summary>
    ''' Writes every TheLine entry up to LineNum as "sx,sy,ex,ey", then every TheSpline entry up to
    ''' SplineNum in one of two formats. All numbers use the invariant culture, so the decimal
    ''' separator is always a point.
    ''' </summary>
    Public Sub SaveFontData(ByVal Use10PolesSpline As Boolean)
        Dim i As Integer
        Dim a(1), b(1), c(1) As Double
        Dim myStr As String
        Dim a0 As Double = 1
        Dim a1 As Double = 0
        Dim TangentAngle As Double = 0
        For i = 0 To LineNum   '将Line数据存入Library
            TheWriter.WriteLine(TheLine(i).sPt_x.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & TheLine(i).sPt_y.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
            TheLine(i).ePt_x.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & TheLine(i).ePt_y.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next

        ' Writes thirteen comma-separated fields: the start point, the A, B and C points, the end
        ' point, and then the start, middle and end tangent angles scaled by RadianToDegree.
        If Use10PolesSpline Then '使用10个控制点的字符曲线数据
            For i = 0 To SplineNum
                a(0) = A_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))
                b(0) = B_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))
                c(0) = C_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))
                a(1) = A_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))
                b(1) = B_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))
                c(1) = C_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))

                myStr = TheSpline(i).SplPt(0, 0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & TheSpline(i).SplPt(0, 1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                            a(0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & a(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & b(0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & b(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                            c(0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & c(1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                myStr = myStr & TheSpline(i).SplPt(3, 0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & TheSpline(i).SplPt(3, 1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","

                ' Example: for points (0,0), (0,1), (1,1) and (1,0), the three angles come from
                ' directions (0,1), (0.5,0) and (0,-1), which give 90, 0 and -90 degrees.
                TangentAngle = RadianToDegree * Math.Atan2(TheSpline(i).SplPt(1, 1) - TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 0) - TheSpline(i).SplPt(0, 0))
                myStr = myStr & TangentAngle.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","

                a0 = Vu_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))
                a1 = Vu_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))

                TangentAngle = RadianToDegree * Math.Atan2(a1, a0)
                myStr = myStr & TangentAngle.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                TangentAngle = RadianToDegree * Math.Atan2(TheSpline(i).SplPt(3, 1) - TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 0) - TheSpline(i).SplPt(2, 0))
                myStr = myStr & TangentAngle.ToString(System.Globalization.CultureInfo.InvariantCulture)
                TheWriter.WriteLine(myStr)
            Next
        Else    '使用4个控制点的字符曲线数据
            ' Each spline becomes three lines: "2SplineStart", then the start point, a zero, the
            ' vector from the start to the second point and a zero, then the end point, a zero,
            ' the vector from the third point to the end and a zero.
            For i = 0 To SplineNum
                myStr = "2SplineStart" & vbCrLf
                myStr = myStr & TheSpline(i).SplPt(0, 0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & TheSpline(i).SplPt(0, 1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                       0 & "," & (TheSpline(i).SplPt(1, 0) - TheSpline(i).SplPt(0, 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (TheSpline(i).SplPt(1, 1) - TheSpline(i).SplPt(0, 1)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & 0 & vbCrLf
                myStr = myStr & TheSpline(i).SplPt(3, 0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & TheSpline(i).SplPt(3, 1).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                       0 & "," & (TheSpline(i).SplPt(3, 0) - TheSpline(i).SplPt(2, 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (TheSpline(i).SplPt(3, 1) - TheSpline(i).SplPt(2, 1)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & 0

                TheWriter.WriteLine(myStr)
                ' Each four-point spline block is closed by its own "SplineEnd" line.
                TheWriter.WriteLine("SplineEnd")
            Next
        End If
    End Sub
End Module
