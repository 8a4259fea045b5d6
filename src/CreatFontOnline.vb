' Converts the outline of each character in a RichTextBox into straight segments and cubic Bezier
' segments, and stores them in a character library indexed by the character's code. Only
' characters in the chosen colour that are not yet marked BeInput are converted.
' StartCreatFontOnline either traces GDI+ glyph paths itself or hands off to
' CreateFontCurveDataOnLineByUGNX, which builds an NX Text feature per character through
' GetCharDataByUGNX and reads back its curves. Both routes fill the shared TheLine/TheSpline
' buffers, using LocalLineNum/LocalSplineNum as the last used index. SaveFontDataOnline must then
' run, after the caller has sized LineObj and SplineObj, to copy the buffers into the library
' entry. A reference character's width is always recorded as the space width.
Option Strict Off
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Features
Imports NXOpen.GeometricUtilities
Imports NXOpen.Assemblies
Module CreatFontOnline
    Public TheCreatUserFontForm As CreatUserFontForm

    ''' <summary>
    ''' Last used index into TheSpline and TheLine for the character being converted. They are reset
    ''' to -1 before each character, so a count is always this value plus one.
    ''' </summary>
    Dim LocalSplineNum As Integer
    Dim LocalLineNum As Integer
    ''' <summary>
    ''' Initial upper bound for TheLine and TheSpline. Past it, the buffers grow one element at a
    ''' time with ReDim Preserve. They are never shrunk, so entries beyond the current Local*Num are
    ''' stale and are ignored.
    ''' </summary>
    Public Const The_CharCurve_Number As Integer = 7000
    Public TheSingleTempFontCurveTag() As Tag
    Public TheSingleTempFontIndex As Integer
    Public TheUseSingleTempFontID As Boolean = False
    ''' <summary>
    ''' Measures the GDI+ outline of "H" in TheCurrentFont and returns its bounding height. It also
    ''' returns the top and bottom edges through the ByRef arguments, which callers use as the
    ''' vertical reference for scaling and centring. It replaces and disposes the shared ThePath, so
    ''' it must not be called while a character path is being walked.
    ''' </summary>
    Private Function AskStandardHeigthOnline(ByRef ThisTop As Double, ByRef ThisBottom As Double) As Double
        Dim HRect As RectangleF = New RectangleF
        Dim TheCharPoint As System.Drawing.Point = New System.Drawing.Point(0, 0)
        Dim TheFormat As StringFormat = StringFormat.GenericTypographic
        ' 创建字符路径。
        ThePath = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
        ' GenericTypographic omits the extra padding GDI+ adds around strings, so the bounds
        ' follow the glyph ink.
        ThePath.AddString("H", TheCurrentFont.FontFamily, TheCurrentFont.Style, TheCurrentFont.SizeInPoints, TheCharPoint, TheFormat)
        Dim ThePathIterator As Drawing2D.GraphicsPathIterator = New Drawing2D.GraphicsPathIterator(ThePath)
        HRect = ThePath.GetBounds()
        ThePathIterator.Rewind()
        ThisTop = HRect.Top
        ThisBottom = HRect.Bottom
        ThePath.Dispose()
        ThePathIterator.Dispose()
        AskStandardHeigthOnline = HRect.Height
    End Function
    ''' <summary>
    ''' Appends one straight segment for each consecutive pair of path points from startIndex to
    ''' endIndex. A run with points 3..6 therefore yields the three segments 3-4, 4-5 and 5-6. Each
    ''' point is shifted by Origin and multiplied by ScaleHeigth.
    ''' </summary>
    Private Sub CreateLinearPathOnline(ByVal startIndex As Integer, ByVal endIndex As Integer)
        Dim i As Integer

        For i = startIndex To endIndex - 1
            LocalLineNum = LocalLineNum + 1
            ' LocalLineNum is only ever one past the current bound here, so growing by exactly
            ' that index keeps the write in range.
            If LocalLineNum > The_CharCurve_Number Then
                ReDim Preserve TheLine(LocalLineNum)
            End If
            TheLine(LocalLineNum).sPt_x = ScaleHeigth * (ThePath.PathPoints(i).X + Origin(0))
            ' Y is negated because GDI+ points downward and the library uses Y up. With an "H" top
            ' of 5 and bottom of 25, Origin(1) is 15 and ScaleHeigth is 0.5. The top maps to
            ' 0.5*(-5+15)=5 and the bottom maps to -5.
            TheLine(LocalLineNum).sPt_y = ScaleHeigth * (-ThePath.PathPoints(i).Y + Origin(1))
            TheLine(LocalLineNum).ePt_x = ScaleHeigth * (ThePath.PathPoints(i + 1).X + Origin(0))
            TheLine(LocalLineNum).ePt_y = ScaleHeigth * (-ThePath.PathPoints(i + 1).Y + Origin(1))

        Next i
    End Sub
    ''' <summary>
    ''' Splits a run of Bezier path points into cubic segments of four control points each.
    ''' Neighbouring segments share an end point, which is why the index advances by 3. For points
    ''' 0..6 this gives segments 0-3 and 3-6. The points are scaled and shifted exactly as the
    ''' straight segments are.
    ''' </summary>
    Private Sub CreateSplinePathOnline(ByVal startIndex As Integer, ByVal endIndex As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim SplineTemp(3, 3) As Double
        For i = startIndex To endIndex - 1 Step (3)

            LocalSplineNum = LocalSplineNum + 1
            If LocalSplineNum > The_CharCurve_Number Then
                ReDim Preserve TheSpline(LocalSplineNum)
            End If
            ' Each segment gets a fresh 4x2 array of control points, holding X in column 0 and Y
            ' in column 1.
            ReDim TheSpline(LocalSplineNum).SplPt(3, 1)
            For j = 0 To 3
                SplineTemp(j, 0) = ScaleHeigth * (ThePath.PathPoints(i + j).X + Origin(0))
                SplineTemp(j, 1) = ScaleHeigth * (-ThePath.PathPoints(i + j).Y + Origin(1))
                TheSpline(LocalSplineNum).SplPt(j, 0) = SplineTemp(j, 0)
                TheSpline(LocalSplineNum).SplPt(j, 1) = SplineTemp(j, 1)
                SplineTemp(j, 2) = 0.0
                SplineTemp(j, 3) = 1.0
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Entry point. When ThisUseUGNX_Font is set, the work goes entirely to the NX route. Otherwise
    ''' every character is traced through GDI+ with one scale factor for the whole text, and each
    ''' new character's curves are saved into ThisCharLib. Any exception is shown in a message box,
    ''' and the remaining characters and the space fallback are then skipped.
    ''' </summary>
    Sub StartCreatFontOnline(ByRef ThisCharLib() As UnitFontFormat, ByRef ThisRtBox As RichTextBox, ByVal RecivedColor As System.Drawing.Color, ByVal ThisUseUGNX_Font As Boolean)
        If ThisUseUGNX_Font = True Then
            CreateFontCurveDataOnLineByUGNX(ThisCharLib, ThisRtBox, RecivedColor)
            Exit Sub
        End If

        Dim CharPoint As System.Drawing.Point = New System.Drawing.Point(0, 0)

        Dim TheFormat As StringFormat = StringFormat.GenericTypographic

        Dim ThePathIterator As Drawing2D.GraphicsPathIterator = Nothing
        Dim HRect As RectangleF = New RectangleF
        Dim UnitCharWitdh As Double
        Dim W As Double
        Dim Lf, Rf As Double
        Dim CharX, CharY As Double
        Dim i As Integer = 0
        Dim SingleChar As Char
        Dim spaWitdh As Double = 6.18
        Dim SpaBeInput As Boolean = False
        Dim AscNumber As Integer = -1
        Dim SelectionColor As System.Drawing.Color = RTBoxMainColor1
        Dim ThisCharHeigh As Double = 1
        '取出文字
        Try
            TheCharString = ThisRtBox.Text
            TheCharCount = TheCharString.Length
            ' Empty text leaves the library untouched. TheCharCount then becomes the last valid
            ' index.
            If TheCharCount <= 0 Then Exit Sub
            TheCharCount = TheCharCount - 1
            Dim IsClosed As Boolean
            Dim StartIndex, EndIndex As Integer
            Dim TheEndPoint(), TheEndPointTemp() As Double
            Dim startIndex1, endIndex1 As Integer
            Dim PathType As Byte
            Dim p As Integer
            Dim ThisHRect As RectangleF
            Dim ThisPath As Drawing2D.GraphicsPath
            Dim ThisCharPoint As System.Drawing.Point
            Dim ThisFormat As StringFormat
            '给出单位长度的高度

            For i = 0 To TheCharCount
                ' Only the first character in RecivedColor sets the scale. Every later character
                ' uses the same ScaleHeigth and vertical reference, so one drawn in a font twice
                ' as large comes out twice as tall. If no character has the colour, ScaleHeigth
                ' keeps its earlier value and CharX/CharY stay 0.
                ThisRtBox.Select(i, 1)
                SelectionColor = ThisRtBox.SelectionColor
                If SelectionColor = RecivedColor Then
                    TheCurrentFont = ThisRtBox.SelectionFont
                    ' CharY receives the top and CharX the bottom of "H". Their mean later becomes
                    ' the vertical origin.
                    ThisCharHeigh = AskStandardHeigthOnline(CharY, CharX)
                    ' Scales so that the "H" height becomes 10 units. An "H" 20 units tall gives
                    ' ScaleHeigth 0.5.
                    ScaleHeigth = 10 / ThisCharHeigh   '全部转换为高度10的基准
                    Exit For
                End If
            Next i
            ReDim TheEndPoint(1)
            ReDim TheEndPointTemp(1)
            ThisHRect = New RectangleF
            ThisCharPoint = New System.Drawing.Point(0, 0)
            ThisFormat = Nothing
            ' Both buffers are reallocated once per call rather than per character. Per-character
            ' reuse is governed only by the reset indexes.
            ReDim TheLine(The_CharCurve_Number)
            ReDim TheSpline(The_CharCurve_Number)
            '转换文字为曲线
            For i = 0 To TheCharCount
                ' Reset per character so that each character's curves start at index 0 and are
                ' centred independently.
                LocalLineNum = -1
                LocalSplineNum = -1
                Origin(0) = 0.0
                Origin(1) = 0.0
                Origin(2) = 0.0
                ThisRtBox.Select(i, 1)
                SingleChar = TheCharString.Chars(i)
                AscNumber = AscW(SingleChar)
                ' The slant angle is cleared for every character read, including those skipped
                ' below.
                ThisCharLib(AscNumber).CharSlantAngle = 0.0
                TheCurrentFont = ThisRtBox.SelectionFont
                SelectionColor = ThisRtBox.SelectionColor

                ' A character already marked BeInput is skipped, whether from an earlier call or
                ' earlier in this text. A repeated letter is therefore traced only once. Line
                ' feeds and carriage returns never produce curves.
                If ThisCharLib(AscNumber).BeInput = False And SelectionColor = RecivedColor Then
                    If SingleChar <> vbLf And SingleChar <> vbCr Then
                        ' 创建字符路径。
                        ThePath = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
                        ThePath.AddString(SingleChar, TheCurrentFont.FontFamily, TheCurrentFont.Style, TheCurrentFont.SizeInPoints, CharPoint, TheFormat)

                        ThePathIterator = New Drawing2D.GraphicsPathIterator(ThePath)

                        HRect = ThePath.GetBounds()
                        ThePathIterator.Rewind()

                        UnitCharWitdh = HRect.Width
                        Rf = HRect.Right
                        Lf = HRect.Left
                        ' Centres the glyph horizontally on its own bounds. With Left 2 and Right
                        ' 10, Origin(0) is -6, so X runs from -4 to 4 before scaling. Vertically,
                        ' every glyph is centred on the "H" reference rather than on its own
                        ' bounds, so baselines stay aligned.
                        Origin(0) = -(Rf + Lf) / 2.0
                        Origin(1) = (CharY + CharX) / 2.0

                        ' When the reference character itself appears, its scaled width becomes
                        ' the space width. This also sets SpaBeInput, so the fallback after the
                        ' loop does not run.
                        If SingleChar = SpaceCharDefaultWidthBy Then
                            spaWitdh = ScaleHeigth * UnitCharWitdh
                            SpaBeInput = True
                            ThisCharLib(AscW(SpaceCharDefaultWidthBy)).BeInput = True
                            ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitHeigh = 10
                            ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitWith = spaWitdh
                        End If
                        ' Each closed contour of the glyph is a subpath. Within it,
                        ' NextPathTypeRun yields runs of one point type. endIndex1 starts at the
                        ' subpath start, and the loop stops once a run ends on the subpath's last
                        ' point.
                        For p = 0 To ThePathIterator.SubpathCount - 1
                            ThePathIterator.NextSubpath(StartIndex, EndIndex, IsClosed)
                            endIndex1 = StartIndex
                            Do
                                NextPathTypeRun(ThePath.PathTypes, EndIndex, PathType, startIndex1, endIndex1)
                                Select Case CType(PathType, Drawing2D.PathPointType)
                                    Case Drawing2D.PathPointType.Line
                                        CreateLinearPathOnline(startIndex1, endIndex1)
                                    Case Drawing2D.PathPointType.Bezier
                                        ' Draw Bezier curves for the path points from 
                                        '  startIndex to endIndex - 1.
                                        CreateSplinePathOnline(startIndex1, endIndex1)
                                End Select
                            Loop While EndIndex <> endIndex1
                            ' For a closed contour, a straight segment is added from its last
                            ' point back to its first. This is done only if the two points differ
                            ' by more than LineMinLenInFontLib in X or in Y, which avoids
                            ' near-zero segments when the outline already returns to its start.
                            If IsClosed = True Then
                                TheEndPoint(0) = ScaleHeigth * (ThePath.PathPoints(StartIndex).X + Origin(0))
                                TheEndPoint(1) = ScaleHeigth * (-ThePath.PathPoints(StartIndex).Y + Origin(1))
                                TheEndPointTemp(0) = ScaleHeigth * (ThePath.PathPoints(EndIndex).X + Origin(0))
                                TheEndPointTemp(1) = ScaleHeigth * (-ThePath.PathPoints(EndIndex).Y + Origin(1))
                                If Math.Abs(TheEndPoint(0) - TheEndPointTemp(0)) > LineMinLenInFontLib Or Math.Abs(TheEndPoint(1) - TheEndPointTemp(1)) > LineMinLenInFontLib Then
                                    LocalLineNum = LocalLineNum + 1

                                    If LocalLineNum > The_CharCurve_Number Then
                                        ReDim Preserve TheLine(LocalLineNum)
                                    End If

                                    TheLine(LocalLineNum).sPt_x = TheEndPoint(0)
                                    TheLine(LocalLineNum).sPt_y = TheEndPoint(1)
                                    TheLine(LocalLineNum).ePt_x = TheEndPointTemp(0)
                                    TheLine(LocalLineNum).ePt_y = TheEndPointTemp(1)

                                End If

                            End If
                        Next p
                        ThePath.Dispose()
                        ThePathIterator.Dispose()
                        ' Marking BeInput here is what makes repeats of this character skip later.
                        ' UnitWith is the scaled ink width of the glyph.
                        ThisCharLib(AscNumber).BeInput = True
                        ThisCharLib(AscNumber).UnitWith = ScaleHeigth * UnitCharWitdh
                        ThisCharLib(AscNumber).NumLine = LocalLineNum + 1
                        ' LineObj and SplineObj are sized so indexes 1..count are usable. For
                        ' example, three segments give LocalLineNum 2, NumLine 3 and
                        ' LineObj(0..3). SaveFontDataOnline fills from index 1 and relies on this
                        ' sizing having been done first.
                        ReDim ThisCharLib(AscNumber).LineObj(LocalLineNum + 1)

                        ThisCharLib(AscNumber).NumSpline = LocalSplineNum + 1
                        ReDim ThisCharLib(AscNumber).SplineObj(LocalSplineNum + 1)
                        ThisCharLib(AscNumber).UnitHeigh = 10


                        ThisCharLib(AscNumber).NumLineBak = ThisCharLib(AscNumber).NumLine
                        ' NumArc is not changed by this routine, so its backup copies whatever
                        ' count the entry already held.
                        ThisCharLib(AscNumber).NumArcBak = ThisCharLib(AscNumber).NumArc
                        ThisCharLib(AscNumber).NumSplineBak = ThisCharLib(AscNumber).NumSpline

                        SaveFontDataOnline(ThisCharLib, AscNumber)
                    End If
                End If
            Next i
            ' If the reference character never appeared, the space width is measured from its
            ' outline in the last font read. Only width and height are stored, with no curves. The
            ' entry is still marked BeInput, so later calls skip tracing it.
            If SpaBeInput = False Then
                ThisCharPoint.X = 0
                ThisCharPoint.Y = 0
                ThisFormat = StringFormat.GenericTypographic
                ThisPath = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
                ThisPath.AddString(SpaceCharDefaultWidthBy, TheCurrentFont.FontFamily, TheCurrentFont.Style, TheCurrentFont.SizeInPoints, ThisCharPoint, ThisFormat)
                Dim ThisThePathIterator As Drawing2D.GraphicsPathIterator = New Drawing2D.GraphicsPathIterator(ThisPath)
                ThisHRect = ThisPath.GetBounds()
                ThisThePathIterator.Rewind()
                W = ThisHRect.Width
                ThisThePathIterator.Dispose()
                ThisPath.Dispose()
                spaWitdh = ScaleHeigth * W
                ThisCharLib(AscW(SpaceCharDefaultWidthBy)).BeInput = True
                ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitHeigh = 10
                ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitWith = spaWitdh
            End If
        Catch es As Exception
            MsgBox(es.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' NX route. For each new character in RecivedColor, it builds an NX Text feature of height 10
    ''' centred on the origin, copies the resulting lines and splines into the shared buffers, and
    ''' queues those NX curves on the session delete list. Because NX already produces the target
    ''' size and position, no scaling or centring is applied. Spaces, carriage returns and line
    ''' feeds are not traced.
    ''' </summary>
    Sub CreateFontCurveDataOnLineByUGNX(ByRef ThisCharLib() As UnitFontFormat, ByRef ThisRtBox As RichTextBox, ByVal RecivedColor As System.Drawing.Color)
        Dim UnitCharWitdh As Double
        Dim i As Integer = 0
        Dim SingleChar As Char
        Dim spaWitdh As Double = 6.18
        Dim AscNumber As Integer = -1
        Dim SelectionColor As System.Drawing.Color = RTBoxMainColor1
        Dim j As Integer
        Dim BeginPoint() As Tag = Nothing
        Dim BeginIndex As Integer = -1
        Dim EndPoint() As Tag = Nothing
        Dim EndIndex As Integer = -1
        Dim SingleLineTemp(2) As Double
        Dim SingleLinePoint(2) As Double
        Dim SingleSplineTemp As UFCurve.Spline
        Dim SpaBeInput As Boolean = False
        TheSess.UpdateManager.InterpartDelay = True
        '取出文字
        Try
            TheCharString = ThisRtBox.Text
            TheCharCount = TheCharString.Length
            If TheCharCount <= 0 Then Exit Sub
            TheCharCount = TheCharCount - 1
            '给出单位长度的高度
            ScaleHeigth = 1
            ReDim TheLine(The_CharCurve_Number)
            ReDim TheSpline(The_CharCurve_Number)
            '转换文字为曲线
            For i = 0 To TheCharCount
                LocalLineNum = -1
                LocalSplineNum = -1
                Origin(0) = 0.0
                Origin(1) = 0.0
                Origin(2) = 0.0
                If i < TheCharCount Then ThisRtBox.Select(i, 1)
                SingleChar = TheCharString.Chars(i)
                AscNumber = AscW(SingleChar)
                ThisCharLib(AscNumber).CharSlantAngle = 0.0
                TheCurrentFont = ThisRtBox.SelectionFont
                SelectionColor = ThisRtBox.SelectionColor
                If ThisCharLib(AscNumber).BeInput = False And SelectionColor = RecivedColor Then
                    If SingleChar <> vbCr And SingleChar <> vbLf And SingleChar <> " " Then
                        ' The positional arguments make BeginPoint and EndIndex receive the spline
                        ' tags and their last index, while EndPoint and BeginIndex receive the
                        ' line tags and their last index. The loops below use them in that sense.
                        ' When a character yields no curves, both indexes are -1 and the loops do
                        ' not run.
                        GetCharDataByUGNX(TheCurrentFont, SingleChar, UnitCharWitdh, BeginPoint, EndIndex, EndPoint, BeginIndex)
                        For j = 0 To BeginIndex
                            LocalLineNum = LocalLineNum + 1
                            If LocalLineNum > The_CharCurve_Number Then
                                ReDim Preserve TheLine(LocalLineNum)
                            End If
                            ' Each NX line is stored by its points at curve parameters 0.0 and
                            ' 1.0, read through AskCurvePt.
                            AskCurvePt(EndPoint(j), 0.0, SingleLinePoint)
                            TheLine(LocalLineNum).sPt_x = SingleLinePoint(0)
                            TheLine(LocalLineNum).sPt_y = SingleLinePoint(1)
                            AskCurvePt(EndPoint(j), 1.0, SingleLinePoint)
                            TheLine(LocalLineNum).ePt_x = SingleLinePoint(0)
                            TheLine(LocalLineNum).ePt_y = SingleLinePoint(1)
                            ' The temporary NX curve is queued for deletion once its geometry has
                            ' been copied.
                            TheSess.UpdateManager.AddToDeleteList(NXObjectManager.Get(EndPoint(j)))
                        Next j


                        For j = 0 To EndIndex
                            LocalSplineNum = LocalSplineNum + 1
                            If LocalSplineNum > The_CharCurve_Number Then
                                ReDim Preserve TheSpline(LocalSplineNum)
                            End If

                            ReDim TheSpline(LocalSplineNum).SplPt(3, 1)
                            ' Only the first four poles, X and Y, are copied into the four-point
                            ' control array. Each text spline is therefore kept as a single cubic
                            ' segment, and Z and weights are dropped.
                            ufSess.Curve.AskSplineData(BeginPoint(j), SingleSplineTemp)
                            Dim k As Integer
                            For k = 0 To 3
                                TheSpline(LocalSplineNum).SplPt(k, 0) = SingleSplineTemp.poles(k, 0)
                                TheSpline(LocalSplineNum).SplPt(k, 1) = SingleSplineTemp.poles(k, 1)
                            Next k
                            TheSess.UpdateManager.AddToDeleteList(NXObjectManager.Get(BeginPoint(j)))
                        Next j
                        ThisCharLib(AscNumber).BeInput = True
                        ThisCharLib(AscNumber).UnitWith = ScaleHeigth * UnitCharWitdh
                        ThisCharLib(AscNumber).NumLine = LocalLineNum + 1
                        ReDim ThisCharLib(AscNumber).LineObj(LocalLineNum + 1)

                        ThisCharLib(AscNumber).NumSpline = LocalSplineNum + 1
                        ReDim ThisCharLib(AscNumber).SplineObj(LocalSplineNum + 1)
                        ThisCharLib(AscNumber).UnitHeigh = 10

                        ThisCharLib(AscNumber).NumLineBak = ThisCharLib(AscNumber).NumLine
                        ThisCharLib(AscNumber).NumArcBak = ThisCharLib(AscNumber).NumArc
                        ThisCharLib(AscNumber).NumSplineBak = ThisCharLib(AscNumber).NumSpline
                        ' When the reference character is traced here, its width also becomes the
                        ' space width, and the fallback below is skipped.
                        If SingleChar = SpaceCharDefaultWidthBy Then
                            spaWitdh = ScaleHeigth * UnitCharWitdh
                            SpaBeInput = True
                            ThisCharLib(AscW(SpaceCharDefaultWidthBy)).BeInput = True
                            ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitHeigh = 10
                            ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitWith = spaWitdh
                        End If
                        SaveFontDataOnline(ThisCharLib, AscNumber)
                    End If
                End If
            Next i

            ' Fallback when the reference character was not in the text. A text feature is built
            ' for it only to read its width, and all curves it produced are queued for deletion
            ' unused.
            If SpaBeInput = False Then
                SingleChar = SpaceCharDefaultWidthBy
                GetCharDataByUGNX(TheCurrentFont, SingleChar, UnitCharWitdh, BeginPoint, EndIndex, EndPoint, BeginIndex)
                '删除掉已经创建的曲线，
                For j = 0 To BeginIndex

                    TheSess.UpdateManager.AddToDeleteList(NXObjectManager.Get(EndPoint(j)))
                Next j
                For j = 0 To EndIndex

                    TheSess.UpdateManager.AddToDeleteList(NXObjectManager.Get(BeginPoint(j)))
                Next j
                spaWitdh = ScaleHeigth * UnitCharWitdh
                ThisCharLib(AscW(SpaceCharDefaultWidthBy)).BeInput = True
                ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitHeigh = 10
                ThisCharLib(AscW(SpaceCharDefaultWidthBy)).UnitWith = spaWitdh
            End If
        Catch es As Exception
            MsgBox(es.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the parameters of the object with this tag using a RemoveParametersBuilder. The
    ''' builder is committed and then destroyed.
    ''' </summary>
    Sub RemoveObjectParam(ByVal ThisObjTag As Tag)
        Dim removeParametersBuilder2 As RemoveParametersBuilder
        removeParametersBuilder2 = TheWorkPart.Features.CreateRemoveParametersBuilder()
        removeParametersBuilder2.Objects.Add(NXObjectManager.Get(ThisObjTag))
        removeParametersBuilder2.Commit()
        removeParametersBuilder2.Destroy()
    End Sub
    ''' <summary>
    ''' Same as the tag overload, but it takes the NX object directly instead of looking it up by
    ''' tag.
    ''' </summary>
    Sub RemoveObjectParam(ByVal ThisObjTag As NXObject)
        Dim removeParametersBuilder2 As RemoveParametersBuilder
        removeParametersBuilder2 = TheWorkPart.Features.CreateRemoveParametersBuilder()
        removeParametersBuilder2.Objects.Add(ThisObjTag)
        removeParametersBuilder2.Commit()
        removeParametersBuilder2.Destroy()
    End Sub
    ''' <summary>
    ''' Creates an associative NX Text feature for one character on the absolute XY plane at the
    ''' origin. It returns the frame length as the width, plus the feature's line and spline curve
    ''' tags in two trimmed arrays. Curves of any other type are dropped. The builder and plane are
    ''' destroyed before returning, but the feature and its curves stay in the work part for the
    ''' caller to use and delete.
    ''' </summary>
    Sub GetCharDataByUGNX(ByVal ThisFont As Font, ByVal ThisCharName As String, ByRef ThisCharWidth As Double, ByRef ThisSplineTag() As Tag, ByRef ThisSplineIndex As Integer, ByRef ThisLineTag() As Tag, ByRef ThisLineIndex As Integer)
        Dim textBuilder1 As Features.Text = Nothing

        Dim UnitTempX(2) As Double
        Dim UnitTempY(2) As Double
        Dim UnitTempZ(2) As Double
        Dim AbsOriginPt(2) As Double
        Dim objectTags() As Tag = Nothing
        AbsOriginPt(0) = 0.0
        AbsOriginPt(1) = 0.0
        AbsOriginPt(2) = 0.0

        UnitTempX(0) = 1.0
        UnitTempX(1) = 0.0
        UnitTempX(2) = 0.0

        UnitTempY(0) = 0.0
        UnitTempY(1) = 1.0
        UnitTempY(2) = 0.0

        UnitTempZ(0) = 0.0
        UnitTempZ(1) = 0.0
        UnitTempZ(2) = 1.0
        Dim FeatureTagTemp As Tag

        Dim textBuilder2 As TextBuilder
        textBuilder2 = TheWorkPart.Features.CreateTextBuilder(textBuilder1)

        Dim point1 As Point3d = New Point3d(AbsOriginPt(0), AbsOriginPt(1), AbsOriginPt(2))
        Dim vector1 As Vector3d = New Vector3d(UnitTempZ(0), UnitTempZ(1), UnitTempZ(2))
        Dim plane1 As Plane = TheWorkPart.Planes.CreatePlane(point1, vector1, SmartObject.UpdateOption.WithinModeling)
        plane1.Evaluate()
        textBuilder2.SectionPlane = plane1
        textBuilder2.TextString = ThisCharName
        textBuilder2.IsAssociative = True
        textBuilder2.CanJoinCurves = False
        ' MidCenter anchoring places the frame centre at the origin, matching the centring the
        ' GDI+ route does by hand.
        textBuilder2.PlanarFrame.AnchorLocation = NXOpen.GeometricUtilities.RectangularFrameBuilder.AnchorLocationType.MidCenter

        Dim vector2 As Vector3d = New Vector3d(UnitTempX(0), UnitTempX(1), UnitTempX(2))
        Dim vector3 As Vector3d = New Vector3d(UnitTempY(0), UnitTempY(1), UnitTempY(2))
        Dim xform1 As Xform = TheWorkPart.Xforms.CreateXform(point1, vector2, vector3, SmartObject.UpdateOption.WithinModeling, 1.0)

        Dim csys1 As CartesianCoordinateSystem = TheWorkPart.CoordinateSystems.CreateCoordinateSystem(xform1, SmartObject.UpdateOption.WithinModeling)

        textBuilder2.PlanarFrame.CoordinateSystem = csys1
        textBuilder2.PlanarFrame.UpdateOnCoordinateSystem()
        textBuilder2.SelectFont(ThisFont.Name, NXOpen.Features.TextBuilder.ScriptOptions.Western)
        textBuilder2.CanUseKerningSpaces = False
        ' Frame height 10 matches the unit height used throughout the library.
        textBuilder2.PlanarFrame.Height.RightHandSide = "10.0"
        textBuilder2.PlanarFrame.WScale = 100.0


        ' Only exact style values match. For example, Bold combined with Italic is a different
        ' value from both, so it falls to Else and becomes Regular, as do underline and strikeout.
        Select Case ThisFont.Style

            Case System.Drawing.FontStyle.Bold
                textBuilder2.FontStyle = NXOpen.Features.TextBuilder.FontStyleOptions.Bold

            Case System.Drawing.FontStyle.Italic
                textBuilder2.FontStyle = Features.TextBuilder.FontStyleOptions.Italic
            Case System.Drawing.FontStyle.Regular
                textBuilder2.FontStyle = Features.TextBuilder.FontStyleOptions.Regular
            Case Else
                textBuilder2.FontStyle = Features.TextBuilder.FontStyleOptions.Regular

        End Select

        textBuilder2.Commit()


        ' The width is read from the committed frame, so it reflects NX's layout of the character.
        ThisCharWidth = textBuilder2.PlanarFrame.Length.Value

        Try
            Dim TypeGet As Integer = -1
            Dim SubTypeGet As Integer = -1
            Dim SplineTagLen As Integer = -1
            ' The feature just committed is taken as the work part's current feature, and its
            ' curves are queried from it.
            ufSess.Modl.AskCurrentFeature(TheWorkPart.Tag, FeatureTagTemp)
            ufSess.Curve.AskFeatureCurves(FeatureTagTemp, SplineTagLen, objectTags)
            SplineTagLen = SplineTagLen - 1
            ThisSplineIndex = -1
            ThisLineIndex = -1
            ' With no curves, both indexes stay -1 and the output tag arrays are left as passed
            ' in.
            If SplineTagLen < 0 Then
                textBuilder2.Destroy()
                plane1.DestroyPlane()
                Exit Sub
            Else
                ' Both arrays start at the total curve count because the mix of lines and splines
                ' is unknown. They are cut to size after sorting.
                ReDim ThisSplineTag(SplineTagLen)
                ReDim ThisLineTag(SplineTagLen)
                Dim LL As Integer
                For LL = 0 To SplineTagLen
                    ufSess.Obj.AskTypeAndSubtype(objectTags(LL), TypeGet, SubTypeGet)
                    If TypeGet = UFConstants.UF_line_type Then
                        ThisLineIndex = ThisLineIndex + 1
                        ThisLineTag(ThisLineIndex) = objectTags(LL)
                    End If
                    If TypeGet = UFConstants.UF_spline_type Then
                        ThisSplineIndex = ThisSplineIndex + 1
                        ThisSplineTag(ThisSplineIndex) = objectTags(LL)
                    End If
                Next LL
                ' If a type has no members its index is -1, and ReDim Preserve to -1 leaves an
                ' empty array.
                ReDim Preserve ThisSplineTag(ThisSplineIndex)
                ReDim Preserve ThisLineTag(ThisLineIndex)
            End If
        Catch es As Exception
            MsgBox(es.ToString)
        End Try
        textBuilder2.Destroy()
        plane1.DestroyPlane()

    End Sub

    ''' <summary>
    ''' Copies the current character's buffers into the library entry at ThisAsc, using 1-based
    ''' indexes, with Z always 0. Lines are copied unchanged. Each cubic segment becomes either a
    ''' five-point record with tangents, when AddSplineKnockPoint is set, or a two-point record
    ''' using only its end points and end tangents. The caller must already have sized LineObj and
    ''' SplineObj to count+1.
    ''' </summary>
    Private Sub SaveFontDataOnline(ByRef ThisCharLib() As UnitFontFormat, ByVal ThisAsc As Integer)
        Dim i As Integer
        Dim xCoeff(1) As Double 'from A_Value() of spline coeff
        Dim yCoeff(1) As Double 'from B_Value() of spline coeff
        Dim xTangent(1) As Double
        Dim vu As Double = 1.0
        Dim vu2 As Double = 0.0
        Dim SplinePoles(12) As Double
        Dim TempAngle As Double = 0.0
        ' Buffer entry i goes to LineObj(i+1). Only entries up to LocalLineNum are read, so stale
        ' entries left from earlier characters are never copied.
        For i = 0 To LocalLineNum
            ThisCharLib(ThisAsc).LineObj(i + 1).sPt_x = TheLine(i).sPt_x
            ThisCharLib(ThisAsc).LineObj(i + 1).sPt_y = TheLine(i).sPt_y
            ThisCharLib(ThisAsc).LineObj(i + 1).sPt_z = 0.0
            ThisCharLib(ThisAsc).LineObj(i + 1).ePt_x = TheLine(i).ePt_x
            ThisCharLib(ThisAsc).LineObj(i + 1).ePt_y = TheLine(i).ePt_y
            ThisCharLib(ThisAsc).LineObj(i + 1).ePt_z = 0.0
            ThisCharLib(ThisAsc).LineObj(i + 1).FontDefault = 1
            ThisCharLib(ThisAsc).LineObj(i + 1).ColorDefault = 0
        Next i
        If AddSplineKnockPoint = True Then
            For i = 0 To LocalSplineNum
                ' Despite their names, xCoeff, yCoeff and xTangent each hold an (X, Y) pair. Index
                ' 0 comes from the X control values and index 1 from the Y control values. They
                ' become the second, third and fourth points of the record, between P0 and P3.
                xCoeff(0) = A_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))
                yCoeff(0) = B_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))
                xTangent(0) = C_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))
                xCoeff(1) = A_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))
                yCoeff(1) = B_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))
                xTangent(1) = C_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))
                SplinePoles(0) = TheSpline(i).SplPt(0, 0)
                SplinePoles(1) = TheSpline(i).SplPt(0, 1)
                SplinePoles(2) = xCoeff(0)
                SplinePoles(3) = xCoeff(1)
                SplinePoles(4) = yCoeff(0)
                SplinePoles(5) = yCoeff(1)
                SplinePoles(6) = xTangent(0)
                SplinePoles(7) = xTangent(1)
                SplinePoles(8) = TheSpline(i).SplPt(3, 0)
                SplinePoles(9) = TheSpline(i).SplPt(3, 1)
                ' RadianToDegree is degrees per radian. The angle is turned back into radians
                ' with PiDivBy180 further down, so the start tangent becomes the unit
                ' direction of P1 - P0. When P1 equals P0, Atan2(0, 0) is 0 and the tangent is (1,
                ' 0).
                TempAngle = RadianToDegree * Math.Atan2(TheSpline(i).SplPt(1, 1) - TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 0) - TheSpline(i).SplPt(0, 0))
                SplinePoles(10) = TempAngle
                ' The middle tangent's direction is the angle of the vector built from Vu_Value
                ' over the X and the Y control values.
                vu = Vu_Value(TheSpline(i).SplPt(0, 0), TheSpline(i).SplPt(1, 0), TheSpline(i).SplPt(2, 0), TheSpline(i).SplPt(3, 0))

                vu2 = Vu_Value(TheSpline(i).SplPt(0, 1), TheSpline(i).SplPt(1, 1), TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 1))
                TempAngle = RadianToDegree * Math.Atan2(vu2, vu)
                SplinePoles(11) = TempAngle
                ' End tangent: the direction of P3 - P2. For P2 (1,1) and P3 (1,3), Atan2(2,0)
                ' gives 90 degrees, so xTan(5) is about 0 and yTan(5) is 1.
                TempAngle = RadianToDegree * Math.Atan2(TheSpline(i).SplPt(3, 1) - TheSpline(i).SplPt(2, 1), TheSpline(i).SplPt(3, 0) - TheSpline(i).SplPt(2, 0))
                SplinePoles(12) = TempAngle
                ' NumPoint 5 matches the xPt..zTan arrays sized 0..5, of which indexes 1..5 are
                ' used.
                ThisCharLib(ThisAsc).SplineObj(i + 1).NumPoint = 5
                ThisCharLib(ThisAsc).SplineObj(i + 1).NewSpline = False
                ThisCharLib(ThisAsc).SplineObj(i + 1).FontDefault = 1
                ThisCharLib(ThisAsc).SplineObj(i + 1).ColorDefault = 0
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(5)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(5)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(5)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(5)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(5)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(5)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(1) = SplinePoles(0)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(2) = SplinePoles(2)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(3) = SplinePoles(4)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(4) = SplinePoles(6)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(5) = SplinePoles(8)

                ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(1) = SplinePoles(1)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(2) = SplinePoles(3)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(3) = SplinePoles(5)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(4) = SplinePoles(7)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(5) = SplinePoles(9)

                ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(1) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(2) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(3) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(4) = 0.0

                ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(5) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(1) = Math.Cos(PiDivBy180 * SplinePoles(10))
                ' The second and fourth tangents are chords, from P0 to the third point and from
                ' the third point to P3, rather than angles. That is why they also go through
                ' UnitVect below.
                ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(2) = SplinePoles(4) - SplinePoles(0)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(3) = Math.Cos(PiDivBy180 * SplinePoles(11))
                ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(4) = SplinePoles(8) - SplinePoles(4)

                ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(5) = Math.Cos(PiDivBy180 * SplinePoles(12))

                ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(1) = Math.Sin(PiDivBy180 * SplinePoles(10))
                ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(2) = SplinePoles(5) - SplinePoles(1)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(3) = Math.Sin(PiDivBy180 * SplinePoles(11))
                ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(4) = SplinePoles(9) - SplinePoles(5)

                ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(5) = Math.Sin(PiDivBy180 * SplinePoles(12))

                ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(1) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(2) = 0.0

                ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(3) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(4) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(5) = 0.0
                UnitVect(ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(1), ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(1), ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(1))
                UnitVect(ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(2), ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(2), ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(2))
                UnitVect(ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(3), ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(3), ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(3))
                UnitVect(ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(4), ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(4), ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(4))
                UnitVect(ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(5), ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(5), ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(5))
            Next i
        Else '如果用于创建特征，简化插入的字体数据，使得字体三维渲染更加流畅平滑
            ' Simplified form: only P0 and P3 are kept, with tangents P1 - P0 and P3 - P2. These
            ' are the directions the cubic leaves its start and enters its end.
            For i = 0 To LocalSplineNum
                SplinePoles(0) = TheSpline(i).SplPt(0, 0)
                SplinePoles(1) = TheSpline(i).SplPt(0, 1)
                ThisCharLib(ThisAsc).SplineObj(i + 1).NumPoint = 2
                ThisCharLib(ThisAsc).SplineObj(i + 1).NewSpline = False
                ThisCharLib(ThisAsc).SplineObj(i + 1).FontDefault = 1
                ThisCharLib(ThisAsc).SplineObj(i + 1).ColorDefault = 0
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(2)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(2)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(2)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(2)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(2)
                ReDim ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(2)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(1) = TheSpline(i).SplPt(0, 0)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xPt(2) = TheSpline(i).SplPt(3, 0)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(1) = TheSpline(i).SplPt(0, 1)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yPt(2) = TheSpline(i).SplPt(3, 1)
                ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(1) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zPt(2) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(1) = TheSpline(i).SplPt(1, 0) - TheSpline(i).SplPt(0, 0)
                ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(2) = TheSpline(i).SplPt(3, 0) - TheSpline(i).SplPt(2, 0)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(1) = TheSpline(i).SplPt(1, 1) - TheSpline(i).SplPt(0, 1)
                ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(2) = TheSpline(i).SplPt(3, 1) - TheSpline(i).SplPt(2, 1)
                ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(1) = 0.0
                ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(2) = 0.0
                UnitVect(ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(1), ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(1), ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(1))
                UnitVect(ThisCharLib(ThisAsc).SplineObj(i + 1).xTan(2), ThisCharLib(ThisAsc).SplineObj(i + 1).yTan(2), ThisCharLib(ThisAsc).SplineObj(i + 1).zTan(2))
            Next i
        End If
    End Sub
End Module
