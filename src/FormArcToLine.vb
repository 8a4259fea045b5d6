' Turns text curves laid out around a circle in NX into horizontal text that starts at a picked
' point. Picked curves are named and listed in text files, a GRIP program is run, and
' GripFontForVB.txt is then read back line by line and redrawn as new curves. Glyphs already bent
' to the circle are unrolled in one pass by DrawFontWithArcChange. In that pass
' ChangeArcPtToLinePt turns arc length into x and radial offset into y. Unbent glyphs are picked
' one character at a time, and DrawFontWithNoChange turns each one upright about its centre and
' shifts it by its arc distance from the first character. The form's boxes and the UG_Curve
' settings are synced by SetFormIniVar on load and by SetVarValue before each GRIP run and on
' close, and the fields below carry the baseline from the first character or point to all later
' ones.
Imports System.Windows
Imports NXOpen
Imports System.IO
Imports System.Text


Public Class FormArcToLine

    ''' <summary>
    ''' Scratch buffers. Each arc or line read from the file is decoded into these and then
    ''' transformed in place, so their values only mean something within one pass of a read loop.
    ''' </summary>
    Dim ThisArc As New Comput.ArcFormat        '定义未经过圆弧变形的原圆弧
    Dim ThisLine As New Comput.LineFormat      '定义未经过圆弧变形的原直线
    ''' <summary>
    ''' Set to -1 before each run. In single-character mode it is the index of the character being
    ''' processed, and 0 marks the one that fixes the baseline. In bent-text mode
    ''' ChangeArcPtToLinePt advances it on every point it maps, so the first mapped point fixes the
    ''' baseline instead.
    ''' </summary>
    Dim ThisLocalCharIndex As Integer = -1
    ''' <summary>
    ''' Baseline angle. For unbent text it is the first character centre's angle from +Y; in bent
    ''' mode it is the first mapped point's polar angle. It is set once per run together with
    ''' ThisLocalCenArcLen_Ini.
    ''' </summary>
    Dim ThislocalBaseFirstCharAngle As Double
    ''' <summary>
    ''' Arc length (angle times LocalFontRadius) of the baseline character or point. Horizontal
    ''' positions are measured from it, so the baseline lands exactly on the picked start point.
    ''' </summary>
    Dim ThisLocalCenArcLen_Ini As Double = 0.0
    ''' <summary>
    ''' Angle of the previous point mapped by ChangeArcPtToLinePt, kept so the next point can be
    ''' unwrapped to within π of it.
    ''' </summary>
    Dim ThisLocalLastAngle As Double = 0.0


    ''' <summary>
    ''' Copies the shared UG_Curve settings into the controls, so the form opens with the last used
    ''' values; called once from Load.
    ''' </summary>
    Private Sub SetFormIniVar()
        '基本设置
        RdbChange.Checked = UG_Curve.LocalArcFontType
        RdbNoChange.Checked = Not UG_Curve.LocalArcFontType
        RdbFontAuto.Checked = UG_Curve.LocalAutoCen
        RdbFontManu.Checked = Not UG_Curve.LocalAutoCen
        ChkLineChange.Checked = UG_Curve.LocalLineNoChange
        '
        TextBox_FontX.Text = UG_Curve.LocalFontCpt(0).ToString
        TextBox_FontY.Text = UG_Curve.LocalFontCpt(1).ToString
        TextBox_FontZ.Text = UG_Curve.LocalFontCpt(2).ToString
        '
        TextBoxCpt_X.Text = UG_Curve.LocalCpt(0).ToString
        TextBoxCpt_Y.Text = UG_Curve.LocalCpt(1).ToString
        TextBoxCpt_Z.Text = UG_Curve.LocalCpt(2).ToString
        '
        TextBox_sPtX.Text = UG_Curve.LocalSpt(0).ToString
        TextBox_sPtY.Text = UG_Curve.LocalSpt(1).ToString
        TextBox_sPtZ.Text = UG_Curve.LocalSpt(2).ToString
        '
        TextBoxR.Text = UG_Curve.LocalFontRadius.ToString
    End Sub

    ''' <summary>
    ''' Writes the controls back to UG_Curve. Text is converted implicitly to Double, so an empty or
    ''' non-numeric box makes these assignments throw.
    ''' </summary>
    Private Sub SetVarValue()
        Dim Temp_Angle As Double

        UG_Curve.LocalArcFontType = RdbChange.Checked
        UG_Curve.LocalAutoCen = RdbFontAuto.Checked
        UG_Curve.LocalLineNoChange = ChkLineChange.Checked


        UG_Curve.LocalFontCpt(0) = TextBox_FontX.Text
        UG_Curve.LocalFontCpt(1) = TextBox_FontY.Text
        UG_Curve.LocalFontCpt(2) = TextBox_FontZ.Text
        '
        UG_Curve.LocalCpt(0) = TextBoxCpt_X.Text
        UG_Curve.LocalCpt(1) = TextBoxCpt_Y.Text
        UG_Curve.LocalCpt(2) = TextBoxCpt_Z.Text
        '
        UG_Curve.LocalSpt(0) = TextBox_sPtX.Text
        UG_Curve.LocalSpt(1) = TextBox_sPtY.Text
        UG_Curve.LocalSpt(2) = TextBox_sPtZ.Text
        '
        UG_Curve.LocalFontRadius = TextBoxR.Text
        '这段程序的目的是，一般要求圆弧文字中心点在十字线上，以免用的过程中粗心大意。
        Temp_Angle = Math.Atan2(UG_Curve.LocalFontCpt(1) - UG_Curve.LocalCpt(1), UG_Curve.LocalFontCpt(0) - UG_Curve.LocalCpt(0))
        UG_Curve.LocalFontCpt(0) = UG_Curve.LocalCpt(0) + UG_Curve.LocalFontRadius * Math.Cos(Temp_Angle)
        UG_Curve.LocalFontCpt(1) = UG_Curve.LocalCpt(1) + UG_Curve.LocalFontRadius * Math.Sin(Temp_Angle)
        UG_Curve.LocalFontCpt(2) = UG_Curve.LocalCpt(2)

    End Sub

    ''' <summary>
    ''' Runs one whole conversion. It warns about auto centre on unbent glyphs, hides the form,
    ''' picks the start point, resets the per-run fields, then makes a single ProcessArcTextStart
    ''' call for bent glyphs or one call per character for unbent ones. Exceptions are swallowed,
    ''' and the form is always shown again.
    ''' </summary>
    Private Sub BtnSelectArcText_Click(sender As Object, e As EventArgs) Handles BtnSelectArcText.Click
        Dim ThisMenu As String = TheVBtoGripPathName
        Dim OK As Boolean = True
        If RdbFontAuto.Checked And RdbNoChange.Checked Then
            MsgBox("当字体没有经过圆弧化变形时，不建议自动寻找中心，误差较大。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示信息")
        End If
        Try
            Me.Enabled = False
            Me.Visible = False
            CloseShowMessageDialog = False
            If ShowTempMessageBoolean And (Not ThreadShowHasBeenStartID) Then ShowTempMessage("请选择展开后的排水平文字起点")
            ' Cancelling the start-point pick ends the run. The form is restored here and again by
            ' Finally, which also runs on Exit Sub.
            If Not SelectStartPoint("请选择展开后的排水平文字起点") Then
                Me.Visible = True
                Me.Enabled = True
                Me.BringToFront()
                Exit Sub
            End If
            ' Reset before each run, so the first character or point of this run (not of the
            ' previous one) becomes the baseline.
            ThisLocalCharIndex = -1
            ThislocalBaseFirstCharAngle = 0.0
            ThisLocalCenArcLen_Ini = 0.0

            ' Bent glyphs are handled in one pass over all picked curves. Unbent glyphs get one
            ' pass per character: ProcessArcTextStart returns False when the user cancels a pick
            ' or something throws, which ends the loop, so the user finishes by cancelling.
            If RdbChange.Checked Then               '如果是已经圆弧化变形的字体
                OK = ProcessArcTextStart(0)
            Else
                ' ThisLocalCharIndex goes 0, 1, 2 and so on; only index 0 fixes the baseline in
                ' DrawFontWithNoChange.
                Do While OK
                    ThisLocalCharIndex += 1
                    OK = ProcessArcTextStart(ThisLocalCharIndex)
                Loop
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
        End Try
    End Sub

    
    ''' <summary>
    ''' Handles one selection round: an optional per-character reference pick, the curve pick, file
    ''' preparation, the GRIP run and the redraw. Returns True once drawing has been reached.
    ''' Returns False on a cancelled pick or an exception, which BtnSelectArcText_Click uses to stop
    ''' its per-character loop.
    ''' </summary>
    Private Function ProcessArcTextStart(ThisCharIndex As Integer) As Boolean
        Dim ThisMask(5) As Selection.MaskTriple
        Dim ThisObjectList() As NXObject = Nothing
        Dim IncludeFeatures As Boolean = False
        Dim Sw As StreamWriter
        Dim NowTimeString As String
        Dim ThisTolearnce As Double
        Dim ThisMenu As String = TheVBtoGripPathName
        Try
            ProcessArcTextStart = False

            ' Per-character references are only asked for when glyphs are unbent and the centre is
            ' set by hand. Which one is asked depends on which label has the raised border, set by
            ' LabelHorLine_Click or LabelPoint_Click. With neither raised, the font-centre boxes
            ' are used as they stand.
            If RdbNoChange.Checked AndAlso RdbFontManu.Checked Then ' 如果字体是单个选择 且是手工指定字体中心，则！
                If LabelHorLine.BorderStyle = BorderStyle.Fixed3D Then  '如果指定了字体水平的参考线的话，就要指定字体水平方向参考线。
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And (Not ThreadShowHasBeenStartID) Then ShowTempMessage("请选择展开的字符中的水平参考线")
                    ' Any answer below ObjectSelected, including the 2 SelectHorReferLine returns
                    ' on cancel or error, ends the round and so the character loop.
                    If SelectHorReferLine() < Selection.Response.ObjectSelected Then
                        Return False
                    End If
                End If
                If LabelPoint.BorderStyle = BorderStyle.Fixed3D Then '如果指定了字体中心点, 就要指定

                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And (Not ThreadShowHasBeenStartID) Then ShowTempMessage("选择字体中心所在的径向线上任意一点")
                    If Not SelectFontCenPoint() Then
                        Return False
                    End If
                End If
            End If

            ' The mask allows lines, circles of subtype 2, splines and three conic subtypes, so
            ' every curve a glyph is made of can be picked in one selection.
            ThisMask(0).Type = UFConstants.UF_line_type
            ThisMask(0).Subtype = 0
            ThisMask(0).SolidBodySubtype = 0

            ThisMask(1).Type = UFConstants.UF_circle_type
            ThisMask(1).Subtype = 2
            ThisMask(1).SolidBodySubtype = 0

            '下面是字符中的样条  曲线:
            ThisMask(2).Type = UFConstants.UF_spline_type
            ThisMask(2).Subtype = 0
            ThisMask(2).SolidBodySubtype = 0

            ThisMask(3).Type = UFConstants.UF_conic_type
            ThisMask(3).Subtype = 3
            ThisMask(3).SolidBodySubtype = 0

            ThisMask(4).Type = UFConstants.UF_conic_type
            ThisMask(4).Subtype = 2
            ThisMask(4).SolidBodySubtype = 0

            ThisMask(5).Type = UFConstants.UF_conic_type
            ThisMask(5).Subtype = 4
            ThisMask(5).SolidBodySubtype = 0

            '选择展开的字符:
            If Not SelectNXObjects("请选择要展开的字体曲线", IncludeFeatures, ThisMask, ThisObjectList) Then Return False
            '给所选择的曲线命名，以便在查找的时候对应：
            Dim TotalIndex As Integer = ThisObjectList.Length - 1

            Dim j As Integer
            ' Each picked curve is named with one shared timestamp plus its index, and the same
            ' names are listed in FontCharCurveName.txt followed by END_OF_CURVE. The file is
            ' overwritten every round, so it only ever describes the current pick.
            Sw = New StreamWriter(ThisMenu + "\FontCharCurveName.txt", False, Encoding.Default)
            NowTimeString = SetNowTimeString()
            For j = 0 To TotalIndex
                ThisObjectList(j).SetName(NowTimeString + j.ToString)
                Sw.WriteLine(NowTimeString + j.ToString)
            Next
            Sw.WriteLine("END_OF_CURVE")
            Sw.Close()
            '确定是所需要的距离误差，按照用户关键字或者当前前东九关键字
            If UseCustomTolearnce Then
                ThisTolearnce = TheLineTolearnce
            Else
                ' Without a custom value, the session's modelling distance tolerance is used.
                ' Either value is written as the fourth line of FontCharInfo.txt.
                ufSess.Modl.AskDistanceTolerance(NX_Tolerance)
                ThisTolearnce = NX_Tolerance
            End If

            ' FontCharInfo.txt is rewritten each round with five lines in a fixed order. The count
            ' written is the number of picked curves, not of characters.
            Sw = New StreamWriter(ThisMenu + "\FontCharInfo.txt", False, Encoding.Default)
            Sw.WriteLine("A")                         '不同尺寸的字体类型    A----156       B-----234     C-----468    D-----936
            Sw.WriteLine("10")                        '字符缺省高度(实际字体大小 -- 20173月份更新 -- 此参数已经无效
            Sw.WriteLine(ThisObjectList.Length)        '字符数量
            Sw.WriteLine(ThisTolearnce)                 '字符精度距离值
            Sw.WriteLine("0")            '前台批量折弯时标识号
            Sw.Close()                               '关闭写入
            ' The old output is deleted first, so a GRIP run that writes nothing cannot leave a
            ' previous round's curves to be redrawn. In that case opening the file in the routines
            ' below throws, and the outer Catch returns False.
            If IO.File.Exists(ThisMenu + "\GripFontForVB.txt") Then IO.File.Delete(ThisMenu + "\GripFontForVB.txt")
            Try
                ' SetVarValue runs before the GRIP call, so the mode, centre, radius, start point
                ' and snapped font centre read below match the form, including any reference
                ' picked just above.
                SetVarValue()
                TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\creatalsfontforvb.grx", "0")
            Catch ex As Exception
                ProcessArcTextStart = False
            End Try
            ' Bent glyphs are unrolled directly. Unbent glyphs need a centre: in auto mode
            ' GetFontCenterPt overwrites LocalFontCpt from the curves' angular extent; otherwise
            ' the manual centre snapped by SetVarValue is used.
            If LocalArcFontType Then
                DrawFontWithArcChange(ThisMenu + "\GripFontForVB.txt")                          '平直化
            Else
                If LocalAutoCen Then GetFontCenterPt(ThisMenu + "\GripFontForVB.txt", LocalFontCpt)
                DrawFontWithNoChange(ThisMenu + "\GripFontForVB.txt", ThisCharIndex, LocalFontCpt) '镜像到水平面上
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '为了重新构造一个 水平轴线正对自己的文字，需要有这个函数 ，获取字体的中心点
    Private Sub GetFontCenterPt(ThisFileName As String, ByRef ThisCenPt() As Double)
        ' Estimates a character's centre for auto mode. Every spline point, sampled arc point and
        ' line end is turned into an angle about LocalCpt, and the smallest and largest angles are
        ' kept. The centre is then put on the layout circle at their mean angle, with Z from
        ' LocalCpt. Example: extents 80° and 100° give 90°, i.e. (cx, cy+R). With no curves read,
        ' both extremes stay 0 and the centre falls at (cx+R, cy). A read error leaves ThisCenPt
        ' unchanged.
        Dim ThisReader As StreamReader          '读取文件
        Dim Temp_Txt As String                  '读入的每行文字信息
        Dim Temp_CurveType As Integer = 0       'CurveType —线型，3—直线，5—圆弧，8 样条
        Dim TempCurveInfo(6) As Double          '读入的文字信息数组
        Dim CurrentIndex As Integer             '当前读取的行
        Dim ArcStartPtIndex As Integer          '圆弧起点
        Dim Max_CenAngle As Double = 0.0        '所有要素中 最大圆心角度，逆时针转正
        Dim Min_CenAngle As Double = 0.0        '所有要素中 最小圆心角度，逆时针转正
        Dim TempCenAngle As Double              '计算的临时角度
        Dim IsComput As Boolean = False         '是否已经计算字符的最大圆心角
        Dim ThisMaxArcExplodeAngle As Double    '每段子圆弧最大角度
        Dim SubArcNum As Integer = 1            '子圆弧段数
        Dim ThisSubStepLen As Double = 0.0      '子圆弧增加的步长
        Dim SubPt_x As Double                   '子直线的端点x
        Dim SubPt_y As Double                   '子直线的端点y

        Dim NewCpt(2) As Double

        '打开文件进行处理
        ThisReader = New StreamReader(ThisFileName, System.Text.Encoding.Default)
        Try
            Temp_Txt = ""
            ' The file holds one curve per line, decoded by Change into a type and values. It also
            ' holds spline blocks, opened by a line containing SplineStart whose leading number is
            ' the point count.
            Do While ThisReader.EndOfStream = False            '开始逐行读入，知道文件末尾为止
                Temp_Txt = ThisReader.ReadLine()                '从读入的信息中获取类型
                Dim FirstValueIndex As Integer = 0
                If Temp_Txt.Contains("SplineStart") Then
                    ' Val reads the leading number, so a count of 5 gives ThisNum 4 and up to five
                    ' point lines. A SplineEnd line stops the block early.
                    Dim ThisNum As Integer = CInt(Val(Temp_Txt)) - 1           '样条曲线中，点的总个数
                    For ArcStartPtIndex = 0 To ThisNum
                        Temp_Txt = ThisReader.ReadLine()
                        If Temp_Txt.Contains("SplineEnd") Then    '如果是样条结尾，则退出
                            Exit For                              '
                        End If
                        FirstValueIndex = 0
                        Change(Temp_Txt, TempCurveInfo, FirstValueIndex, Temp_CurveType)
                        NewCpt(0) = TempCurveInfo(0) - LocalCpt(0)
                        NewCpt(1) = TempCurveInfo(1) - LocalCpt(1)
                        NewCpt(2) = LocalCpt(2)

                        ' Turning by -π/2 and then adding π/2 back keeps the same direction but
                        ' moves where Atan2 wraps from the -X side to the -Y side. Angles
                        ' therefore come out in (-π/2, 3π/2], and text around the +Y side of the
                        ' centre gets continuous values.
                        Rot_z(NewCpt, -Math.PI / 2.0)
                        TempCenAngle = Math.Atan2(NewCpt(1), NewCpt(0)) + Math.PI / 2.0
                        ' The first sample of any kind seeds both extremes, so min and max do not
                        ' depend on their 0.0 starting values once anything has been read.
                        If Not IsComput Then
                            Min_CenAngle = TempCenAngle
                            Max_CenAngle = TempCenAngle
                            IsComput = True
                        End If
                        If Max_CenAngle < TempCenAngle Then Max_CenAngle = TempCenAngle
                        If Min_CenAngle > TempCenAngle Then Min_CenAngle = TempCenAngle
                        '
                    Next
                End If
                ' ====================================================================
                FirstValueIndex = 0
                ' After a spline block, Temp_Txt still holds the last line read inside it, and
                ' that line also goes through the type tests below.
                Change(Temp_Txt, TempCurveInfo, FirstValueIndex, Temp_CurveType)     '获取每行文本的数字信息，
                If Temp_CurveType = 5 Then                  '如果是弧，
                    '
                    ThisArc.stAngle = TempCurveInfo(0)         '获取圆弧信息：起点整周转角度
                    ThisArc.cPt_x = TempCurveInfo(1)           '、圆心x、y、z
                    ThisArc.cPt_y = TempCurveInfo(2)
                    ThisArc.cPt_z = 0.0#

                    ThisArc.edAngle = TempCurveInfo(3)         '、整周到达角度            
                    ThisArc.Radius = TempCurveInfo(4)          '、半径值
                    ThisArc.sPt_x = TempCurveInfo(1) + TempCurveInfo(4) * Math.Cos(TempCurveInfo(0))      '圆弧起点坐标
                    ThisArc.sPt_y = TempCurveInfo(2) + TempCurveInfo(4) * Math.Sin(TempCurveInfo(0))
                    ThisArc.sPt_z = 0.0#
                    ThisArc.ePt_x = TempCurveInfo(1) + TempCurveInfo(4) * Math.Cos(TempCurveInfo(3))      '圆弧在 逆时针转角度下的结束点
                    ThisArc.ePt_y = TempCurveInfo(2) + TempCurveInfo(4) * Math.Sin(TempCurveInfo(3))
                    ThisArc.ePt_z = 0.0#

                    ' Arcs are sampled instead of using their ends, since an arc's angle about the
                    ' layout centre can reach beyond its end points. The span in degrees divided
                    ' by ArcMaxExplodeAngle, rounded by CInt, gives the segment count, which is at
                    ' least 1. For example, a 90° arc with a 10° limit gives 9 segments and 10
                    ' samples, because j runs from 0 to SubArcNum inclusive.
                    SubArcNum = CInt((ThisArc.edAngle - ThisArc.stAngle) * RadianToDegree / ArcMaxExplodeAngle)     '获取理论最大角度下，要分成的段数
                    If SubArcNum < 1 Then SubArcNum = 1                                                            '至少不能小于1
                    ThisSubStepLen = (ThisArc.edAngle - ThisArc.stAngle) / SubArcNum                               '等分圆心角，获取每段跨度，以便创建样条
                    Dim j As Integer
                    For j = 0 To SubArcNum                                                                         '创建圆弧细分的样条
                        SubPt_x = ThisArc.cPt_x + ThisArc.Radius * Math.Cos(ThisArc.stAngle + ThisSubStepLen * j)
                        SubPt_y = ThisArc.cPt_y + ThisArc.Radius * Math.Sin(ThisArc.stAngle + ThisSubStepLen * j)
                        NewCpt(0) = SubPt_x - LocalCpt(0)
                        NewCpt(1) = SubPt_y - LocalCpt(1)
                        NewCpt(2) = LocalCpt(2)

                        Rot_z(NewCpt, -Math.PI / 2.0)
                        TempCenAngle = Math.Atan2(NewCpt(1), NewCpt(0)) + Math.PI / 2.0
                        If Not IsComput Then
                            Min_CenAngle = TempCenAngle
                            Max_CenAngle = TempCenAngle
                            IsComput = True
                        End If
                        If Max_CenAngle < TempCenAngle Then Max_CenAngle = TempCenAngle
                        If Min_CenAngle > TempCenAngle Then Min_CenAngle = TempCenAngle

                    Next
                End If
                '=============================================================================================
                If Temp_CurveType = 4 Then                                                                         '如果是直线
                    ' For a line that does not pass through the centre, the angle changes
                    ' monotonically along it, so its two ends bound its extent.
                    ThisLine.sPt_x = TempCurveInfo(0)                                                                    '获取当前文本行所对应的直线的起点
                    ThisLine.sPt_y = TempCurveInfo(1)
                    ThisLine.sPt_z = 0.0#

                    ThisLine.ePt_x = TempCurveInfo(2)                                       '获取每行文本读出来整数数值后，获取直线的终点
                    ThisLine.ePt_y = TempCurveInfo(3)
                    ThisLine.ePt_z = 0.0#

                    NewCpt(0) = ThisLine.sPt_x - LocalCpt(0)
                    NewCpt(1) = ThisLine.sPt_y - LocalCpt(1)
                    NewCpt(2) = LocalCpt(2)

                    Rot_z(NewCpt, -Math.PI / 2.0)
                    TempCenAngle = Math.Atan2(NewCpt(1), NewCpt(0)) + Math.PI / 2.0
                    If Not IsComput Then
                        Min_CenAngle = TempCenAngle
                        Max_CenAngle = TempCenAngle
                        IsComput = True
                    End If
                    If Max_CenAngle < TempCenAngle Then Max_CenAngle = TempCenAngle
                    If Min_CenAngle > TempCenAngle Then Min_CenAngle = TempCenAngle

                    ' The end point relies on the extremes already seeded by the start point just
                    ' above.
                    NewCpt(0) = ThisLine.ePt_x - LocalCpt(0)
                    NewCpt(1) = ThisLine.ePt_y - LocalCpt(1)
                    NewCpt(2) = LocalCpt(2)
                    Rot_z(NewCpt, -Math.PI / 2.0)
                    TempCenAngle = Math.Atan2(NewCpt(1), NewCpt(0)) + Math.PI / 2.0

                    If Max_CenAngle < TempCenAngle Then Max_CenAngle = TempCenAngle
                    If Min_CenAngle > TempCenAngle Then Min_CenAngle = TempCenAngle
                End If
            Loop
            ' Mean of the two extremes, placed at LocalFontRadius from the centre; only the
            ' glyph's direction matters here, not its own distance from the centre.
            ThisCenPt(0) = LocalCpt(0) + LocalFontRadius * Math.Cos((Max_CenAngle + Min_CenAngle) * 0.5)
            ThisCenPt(1) = LocalCpt(1) + LocalFontRadius * Math.Sin((Max_CenAngle + Min_CenAngle) * 0.5)
            ThisCenPt(2) = LocalCpt(2)
        Catch ex As Exception
        Finally
            ThisReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Redraws one unbent character upright on the horizontal line. Each point is taken relative to
    ''' ThisCenPt and turned by -NewCptAngle so that the character's radial direction points to +Y.
    ''' It is then placed at LocalSpt, moved by DeltaLenAfterMirro, the arc distance from the
    ''' baseline character's centre. Arcs keep their radius, so shapes are rotated rigidly, not
    ''' bent. The file is opened outside the Try, so a missing file throws to ProcessArcTextStart.
    ''' </summary>
    Private Sub DrawFontWithNoChange(ThisFileName As String, ThisCharIndex As Integer, ByRef ThisCenPt() As Double)
        Dim ThisReader As StreamReader          '读取文件
        Dim Temp_Txt As String                  '读入的每行文字信息
        Dim Temp_CurveType As Integer = 0       'CurveType —线型，3—直线，5—圆弧，8 样条
        Dim TempCurveInfo(6) As Double          '读入的文字信息数组
        Dim CurrentIndex As Integer             '当前读取的行
        Dim ArcStartPtIndex As Integer          '圆弧起点
        Dim SplineNum As Integer                '
        Dim NewCptAngle As Double
        Dim DeltaLenAfterMirro As Double

        Dim LastPt(2) As Double
        Dim NewPt(2) As Double
        Dim TempVect(2) As Double
        Dim LocalNewFontCpt(2) As Double
        Dim NewCpt(2) As Double
        Dim SplineCurveTag As NXOpen.Tag = Nothing
        Dim LineCurveTag As NXOpen.Tag = Nothing
        Dim ArcCurveTag As NXOpen.Tag = Nothing
        ThisReader = New StreamReader(ThisFileName, System.Text.Encoding.Default)

        Try
            ' Character centre relative to the layout centre, which is taken from the text boxes.
            LocalNewFontCpt(0) = ThisCenPt(0) - Val(TextBoxCpt_X.Text)
            LocalNewFontCpt(1) = ThisCenPt(1) - Val(TextBoxCpt_Y.Text)
            LocalNewFontCpt(2) = ThisCenPt(2) - Val(TextBoxCpt_Z.Text)
            ' Only the first character sets the baseline: its angle from +Y (Atan2 minus π/2),
            ' kept within [-π, π], and the matching arc length.
            If ThisCharIndex = 0 Then    '是第1个字符， 就记录第个字符中心的弧度
                ThislocalBaseFirstCharAngle = Math.Atan2(LocalNewFontCpt(1), LocalNewFontCpt(0)) - Math.PI / 2.0
                If ThislocalBaseFirstCharAngle > Math.PI Then ThislocalBaseFirstCharAngle = ThislocalBaseFirstCharAngle - Math.PI - Math.PI
                If ThislocalBaseFirstCharAngle < -Math.PI Then ThislocalBaseFirstCharAngle = PI_2 + ThislocalBaseFirstCharAngle
                ThisLocalCenArcLen_Ini = ThislocalBaseFirstCharAngle * LocalFontRadius
            End If

            ' Rotating and then calling Atan2 gives the same angle from +Y, wrapped into (-π, π],
            ' so for the first character DeltaLenAfterMirro is 0. Example: radius 50, first centre
            ' 10° left of +Y, this one 10° right: Delta = (-0.1745 - 0.1745) × 50 ≈ -17.45. This
            ' character is therefore placed 17.45 to the right of the start point.
            Rot_z(LocalNewFontCpt, -Math.PI / 2.0)
            NewCptAngle = Math.Atan2(LocalNewFontCpt(1), LocalNewFontCpt(0))         '当前字符水平化后的中心角度
            DeltaLenAfterMirro = NewCptAngle * LocalFontRadius - ThisLocalCenArcLen_Ini
            Temp_Txt = ""

            Do While ThisReader.EndOfStream = False               '开始逐行读入，知道文件末尾为止
                Temp_Txt = ThisReader.ReadLine                  '从读入的信息中获取类型
                '对于样条曲线，其格式为：
                If Temp_Txt.Contains("SplineStart") Then
                    Dim ThisNum As Integer = CInt(Val(Temp_Txt)) - 1              '样条曲线中，点的总个数
                    ' SplinePtSlopeUgCurve is a shared buffer that CreateSpline_ug_Curve reads,
                    ' with ThisNum as its last index. It is reallocated for every spline.
                    ReDim SplinePtSlopeUgCurve(ThisNum)          '样条信息
                    For ArcStartPtIndex = 0 To ThisNum
                        Temp_Txt = ThisReader.ReadLine()
                        If Temp_Txt.Contains("SplineEnd") Then    '如果是样条结尾，则退出
                            Exit For                              '之所以有这个是防止有些样条最后多读了空行
                        End If
                        Dim PointFirstValueIndex As Integer = 0
                        Change(Temp_Txt, TempCurveInfo, PointFirstValueIndex, Temp_CurveType)   '坐标点、切矢量转换
                        LastPt(0) = TempCurveInfo(0)
                        LastPt(1) = TempCurveInfo(1)
                        LastPt(2) = TempCurveInfo(2)

                        ' Point relative to the character centre, rotated, then shifted so the
                        ' centre lands at LocalSpt minus DeltaLenAfterMirro in x.
                        TempVect(0) = TempCurveInfo(0) - ThisCenPt(0)
                        TempVect(1) = TempCurveInfo(1) - ThisCenPt(1)
                        TempVect(2) = TempCurveInfo(2) - ThisCenPt(2)

                        Rot_z(TempVect, -NewCptAngle)
                        LastPt(0) = TempVect(0) + LocalSpt(0) - DeltaLenAfterMirro
                        LastPt(1) = TempVect(1) + LocalSpt(1)
                        LastPt(2) = TempVect(2) + LocalSpt(2)

                        ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0) = LastPt(0)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1) = LastPt(1)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2) = LastPt(2)


                        ' The tangent is turned the same way: the point one unit along it is
                        ' mapped, and the unit difference of the two mapped points is taken. For
                        ' this rigid rotation, that equals rotating the tangent itself.
                        TempVect(0) = TempCurveInfo(3)
                        TempVect(1) = TempCurveInfo(4)
                        TempVect(2) = TempCurveInfo(5)
                        UnitVect(TempVect)
                        TempVect(0) = TempVect(0) + TempCurveInfo(0)
                        TempVect(1) = TempVect(1) + TempCurveInfo(1)
                        TempVect(2) = TempVect(2) + TempCurveInfo(2)
                        TempVect(0) = TempVect(0) - ThisCenPt(0)
                        TempVect(1) = TempVect(1) - ThisCenPt(1)
                        TempVect(2) = TempVect(2) - ThisCenPt(2)

                        Rot_z(TempVect, -NewCptAngle)
                        TempVect(0) = TempVect(0) + LocalSpt(0) - DeltaLenAfterMirro
                        TempVect(1) = TempVect(1) + LocalSpt(1)
                        TempVect(2) = TempVect(2) + LocalSpt(2)

                        TempVect(0) = TempVect(0) - LastPt(0)
                        TempVect(1) = TempVect(1) - LastPt(1)
                        TempVect(2) = TempVect(2) - LastPt(2)
                        UnitVect(TempVect)
                        ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(0) = TempVect(0)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(1) = TempVect(1)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2) = TempVect(2)
                    Next
                    SplineCurveTag = Nothing
                    CreateSpline_ug_Curve(ThisNum, SplineCurveTag)
                End If
                '下面是圆弧
                Dim FirstValueIndex As Integer = 0
                Change(Temp_Txt, TempCurveInfo, FirstValueIndex, Temp_CurveType)     '获取每行文本的数字信息，
                If Temp_CurveType = 5 Then                  '如果是弧，
                    ThisArc.stAngle = TempCurveInfo(0)         '获取圆弧信息：起点整周转角度
                    ThisArc.cPt_x = TempCurveInfo(1)           '、圆心x、y、z
                    ThisArc.cPt_y = TempCurveInfo(2)
                    ThisArc.cPt_z = 0.0#

                    ThisArc.edAngle = TempCurveInfo(3)         '、整周到达角度            
                    ThisArc.Radius = TempCurveInfo(4)          '、半径值
                    ThisArc.sPt_x = TempCurveInfo(1) + TempCurveInfo(4) * Math.Cos(TempCurveInfo(0))      '圆弧起点坐标
                    ThisArc.sPt_y = TempCurveInfo(2) + TempCurveInfo(4) * Math.Sin(TempCurveInfo(0))
                    ThisArc.sPt_z = 0.0#
                    ThisArc.ePt_x = TempCurveInfo(1) + TempCurveInfo(4) * Math.Cos(TempCurveInfo(3))      '圆弧在 逆时针转角度下的结束点
                    ThisArc.ePt_y = TempCurveInfo(2) + TempCurveInfo(4) * Math.Sin(TempCurveInfo(3))
                    ThisArc.ePt_z = 0.0#    '以上这几步，创建了平直化前的圆弧

                    ' Only the arc centre moves. The start and end angles are reduced by
                    ' NewCptAngle and passed in degrees, which matches the rotation applied to
                    ' every other point.
                    TempVect(0) = ThisArc.cPt_x - ThisCenPt(0)
                    TempVect(1) = ThisArc.cPt_y - ThisCenPt(1)
                    TempVect(2) = ThisArc.cPt_z - ThisCenPt(2)
                    Rot_z(TempVect, -NewCptAngle)
                    ThisArc.cPt_x = TempVect(0) + LocalSpt(0) - DeltaLenAfterMirro
                    ThisArc.cPt_y = TempVect(1) + LocalSpt(1)
                    ThisArc.cPt_z = TempVect(2) + LocalSpt(2)
                    CreateArc_ug_Curve(ThisArc.cPt_x, ThisArc.cPt_y, ThisArc.cPt_z, ThisArc.Radius, (ThisArc.stAngle - NewCptAngle) * 180.0 / Math.PI, (ThisArc.edAngle - NewCptAngle) * 180.0 / Math.PI, ArcCurveTag)

                End If
                '=============================================================================================
                If Temp_CurveType = 4 Then                                                                         '如果是直线
                    ThisLine.sPt_x = TempCurveInfo(0)                                                                    '获取当前文本行所对应的直线的起点
                    ThisLine.sPt_y = TempCurveInfo(1)
                    ThisLine.sPt_z = 0.0#

                    ' Both line ends go through the same rotate-and-shift as the other curves,
                    ' with Z taken as 0 before the shift.
                    TempVect(0) = ThisLine.sPt_x - ThisCenPt(0)
                    TempVect(1) = ThisLine.sPt_y - ThisCenPt(1)
                    TempVect(2) = ThisLine.sPt_z - ThisCenPt(2)
                    Rot_z(TempVect, -NewCptAngle)
                    ThisLine.sPt_x = TempVect(0) + LocalSpt(0) - DeltaLenAfterMirro
                    ThisLine.sPt_y = TempVect(1) + LocalSpt(1)
                    ThisLine.sPt_z = TempVect(2) + LocalSpt(2)

                    ThisLine.ePt_x = TempCurveInfo(2)                                       '获取每行文本读出来整数数值后，获取直线的终点
                    ThisLine.ePt_y = TempCurveInfo(3)
                    ThisLine.ePt_z = 0.0#

                    TempVect(0) = ThisLine.ePt_x - ThisCenPt(0)
                    TempVect(1) = ThisLine.ePt_y - ThisCenPt(1)
                    TempVect(2) = ThisLine.ePt_z - ThisCenPt(2)
                    Rot_z(TempVect, -NewCptAngle)
                    ThisLine.ePt_x = TempVect(0) + LocalSpt(0) - DeltaLenAfterMirro
                    ThisLine.ePt_y = TempVect(1) + LocalSpt(1)
                    ThisLine.ePt_z = TempVect(2) + LocalSpt(2)

                    CreateLine_ug_Curve(ThisLine.sPt_x, ThisLine.sPt_y, ThisLine.sPt_z, ThisLine.ePt_x, ThisLine.ePt_y, ThisLine.ePt_z, LineCurveTag)
                End If
            Loop
        Catch ex As Exception
        Finally
            ThisReader.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Unrolls text already bent along the layout circle by sending every point through
    ''' ChangeArcPtToLinePt. That covers each spline point, each sampled arc point and, unless
    ''' LocalLineNoChange is set, each sampled line point. Unrolling bends arcs and lines, so they
    ''' are rebuilt as splines through enough samples. Tangents are carried over by mapping a point
    ''' one unit further along the source tangent. All picked curves arrive in one call, so the
    ''' first point mapped fixes the baseline for all of them.
    ''' </summary>
    Private Sub DrawFontWithArcChange(ThisFileName As String)
        Dim ThisReader As StreamReader          '读取文件
        Dim Temp_Txt As String                  '读入的每行文字信息
        Dim Temp_CurveType As Integer = 0       'CurveType —线型，3—直线，5—圆弧，8 样条
        Dim TempCurveInfo(6) As Double          '读入的文字信息数组
        Dim CurrentIndex As Integer             '当前读取的行
        Dim ArcStartPtIndex As Integer          '圆弧起点
        Dim SplineNum As Integer                '
        Dim Slope(2) As Double                  '
        Dim TempSlope(2) As Double
        Dim LastPt(2) As Double
        Dim NewPt(2) As Double
        Dim SubArcNum As Integer = 1            '每行文字拆分的段落
        Dim SubLineNum As Integer = 1           '水平线段拆分的段落=
        Dim StepAngle As Double = 0.0           '每段圆弧的角度步长
        Dim StepLen As Double = 0.0             '每段水平直线步长

        Dim IndexArcPtX As Double               '子圆弧
        Dim IndexArcPtY As Double               '
        Dim TempArcHorVectx As Double           '
        Dim TempArcHorVecty As Double           '
        Dim SplineCurveTag As NXOpen.Tag = Nothing
        Dim LineCurveTag As NXOpen.Tag = Nothing

        ThisReader = New StreamReader(ThisFileName, System.Text.Encoding.Default)

        Try
            Temp_Txt = ""

            Do While ThisReader.EndOfStream = False               '开始逐行读入，知道文件末尾为止
                Temp_Txt = ThisReader.ReadLine                  '从读入的信息中获取类型
                '对于样条曲线，其格式为：
                If Temp_Txt.Contains("SplineStart") Then
                    Dim ThisNum As Integer = CInt(Val(Temp_Txt)) - 1              '样条曲线中，点的总个数
                    ReDim SplinePtSlopeUgCurve(ThisNum)          '样条信息
                    For ArcStartPtIndex = 0 To ThisNum
                        Temp_Txt = ThisReader.ReadLine()
                        If Temp_Txt.Contains("SplineEnd") Then    '如果是样条结尾，则退出
                            Exit For                              '之所以有这个是防止有些样条最后多读了空行
                        End If
                        Dim PointFirstValueIndex As Integer = 0
                        Change(Temp_Txt, TempCurveInfo, PointFirstValueIndex, Temp_CurveType)   '坐标点、切矢量转换
                        NewPt(0) = TempCurveInfo(0)
                        NewPt(1) = TempCurveInfo(1)
                        NewPt(2) = TempCurveInfo(2)

                        LastPt(0) = NewPt(0)
                        LastPt(1) = NewPt(1)
                        LastPt(2) = NewPt(2)
                        ' Each ChangeArcPtToLinePt call also advances the shared counter and the
                        ' last angle. The order of calls (the point, then its tangent helper) is
                        ' therefore part of the unwrapping.
                        ChangeArcPtToLinePt(LastPt(0), LastPt(1), LastPt(2))

                        NewPt(0) = LastPt(0)
                        NewPt(1) = LastPt(1)
                        NewPt(2) = LastPt(2)
                        ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0) = NewPt(0)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1) = NewPt(1)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2) = NewPt(2)
                        Slope(0) = TempCurveInfo(3)
                        Slope(1) = TempCurveInfo(4)
                        Slope(2) = TempCurveInfo(5)
                        UnitVect(Slope)
                        ' Helper point one unit along the source tangent. Its mapped position
                        ' minus the mapped point gives the tangent after unrolling.
                        LastPt(0) = Slope(0) + TempCurveInfo(0)
                        LastPt(1) = Slope(1) + TempCurveInfo(1)
                        LastPt(2) = Slope(2) + TempCurveInfo(2)
                        ChangeArcPtToLinePt(LastPt(0), LastPt(1), LastPt(2))
                        Slope(0) = LastPt(0) - NewPt(0)
                        Slope(1) = LastPt(1) - NewPt(1)
                        Slope(2) = LastPt(2) - NewPt(2)
                        UnitVect(Slope)
                        ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(0) = Slope(0)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(1) = Slope(1)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2) = Slope(2)
                    Next
                    SplineCurveTag = Nothing
                    CreateSpline_ug_Curve(ThisNum, SplineCurveTag)
                End If
                '下面是圆弧
                Dim FirstValueIndex As Integer = 0
                Change(Temp_Txt, TempCurveInfo, FirstValueIndex, Temp_CurveType)     '获取每行文本的数字信息，
                If Temp_CurveType = 5 Then                  '如果是弧，
                    ThisArc.stAngle = TempCurveInfo(0)         '获取圆弧信息：起点整周转角度
                    ThisArc.cPt_x = TempCurveInfo(1)           '、圆心x、y、z
                    ThisArc.cPt_y = TempCurveInfo(2)
                    ThisArc.cPt_z = 0.0#

                    ThisArc.edAngle = TempCurveInfo(3)         '、整周到达角度            
                    ThisArc.Radius = TempCurveInfo(4)          '、半径值
                    ThisArc.sPt_x = TempCurveInfo(1) + TempCurveInfo(4) * Math.Cos(TempCurveInfo(0))      '圆弧起点坐标
                    ThisArc.sPt_y = TempCurveInfo(2) + TempCurveInfo(4) * Math.Sin(TempCurveInfo(0))
                    ThisArc.sPt_z = 0.0#
                    ThisArc.ePt_x = TempCurveInfo(1) + TempCurveInfo(4) * Math.Cos(TempCurveInfo(3))      '圆弧在 逆时针转角度下的结束点
                    ThisArc.ePt_y = TempCurveInfo(2) + TempCurveInfo(4) * Math.Sin(TempCurveInfo(3))
                    ThisArc.ePt_z = 0.0#

                    ' Same segment count rule as in GetFontCenterPt; here the arc becomes a spline
                    ' through SubArcNum + 1 samples.
                    SubArcNum = CInt((ThisArc.edAngle - ThisArc.stAngle) * RadianToDegree / ArcMaxExplodeAngle)     '获取理论最大角度下，要分成的段数
                    If SubArcNum < 1 Then SubArcNum = 1                                                            '至少不能小于1
                    StepAngle = (ThisArc.edAngle - ThisArc.stAngle) / SubArcNum                               '等分圆心角，获取每段跨度，以便创建样条
                    ReDim SplinePtSlopeUgCurve(SubArcNum)
                    For ArcStartPtIndex = 0 To SubArcNum                                                                         '创建圆弧细分的样条
                        Slope(0) = Math.Cos(ThisArc.stAngle + StepAngle * ArcStartPtIndex)
                        Slope(1) = Math.Sin(ThisArc.stAngle + StepAngle * ArcStartPtIndex)
                        IndexArcPtX = ThisArc.cPt_x + ThisArc.Radius * Slope(0)
                        IndexArcPtY = ThisArc.cPt_y + ThisArc.Radius * Slope(1)
                        ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0) = IndexArcPtX
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1) = IndexArcPtY
                        SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2) = ThisArc.cPt_z

                        ChangeArcPtToLinePt(SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0), SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1), SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2))

                        ' (-sin, cos) is the unit tangent of the arc at this sample, in the
                        ' direction of increasing angle from start to end.
                        TempArcHorVectx = Slope(0)
                        TempArcHorVecty = Slope(1)
                        Slope(0) = -TempArcHorVecty
                        Slope(1) = TempArcHorVectx
                        Slope(2) = 0.0

                        LastPt(0) = IndexArcPtX + Slope(0)
                        LastPt(1) = IndexArcPtY + Slope(1)
                        LastPt(2) = ThisArc.cPt_z

                        ChangeArcPtToLinePt(LastPt(0), LastPt(1), LastPt(2))

                        Slope(0) = LastPt(0) - SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0)
                        Slope(1) = LastPt(1) - SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1)
                        Slope(2) = LastPt(2) - SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2)

                        UnitVect(Slope)
                        ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(0) = Slope(0)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(1) = Slope(1)
                        SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2) = Slope(2)

                    Next
                    SplineCurveTag = Nothing
                    CreateSpline_ug_Curve(SubArcNum, SplineCurveTag)

                End If


                '=============================================================================================
                If Temp_CurveType = 4 Then                                                                         '如果是直线
                    ThisLine.sPt_x = TempCurveInfo(0)                                                                    '获取当前文本行所对应的直线的起点
                    ThisLine.sPt_y = TempCurveInfo(1)
                    ThisLine.sPt_z = 0.0#

                    ThisLine.ePt_x = TempCurveInfo(2)                                       '获取每行文本读出来整数数值后，获取直线的终点
                    ThisLine.ePt_y = TempCurveInfo(3)
                    ThisLine.ePt_z = 0.0#

                    ' When set, only the two ends are mapped and joined straight, so any bending
                    ' the unrolling would put between them is dropped.
                    If LocalLineNoChange Then '如果原直线没有变形
                        ChangeArcPtToLinePt(ThisLine.sPt_x, ThisLine.sPt_y, ThisLine.sPt_z)
                        ChangeArcPtToLinePt(ThisLine.ePt_x, ThisLine.ePt_y, ThisLine.ePt_z)
                        CreateLine_ug_Curve(ThisLine.sPt_x, ThisLine.sPt_y, ThisLine.sPt_z, ThisLine.ePt_x, ThisLine.ePt_y, ThisLine.ePt_z, LineCurveTag)
                        '上面一句话创建直线
                    Else '如果有变形的话
                        Dim ThisLen, ThisDistOfTwoPt As Double
                        ThisDistOfTwoPt = DistOfTwoPt(ThisLine.sPt_x, ThisLine.sPt_y, ThisLine.sPt_z, ThisLine.ePt_x, ThisLine.ePt_y, ThisLine.ePt_z)
                        ' Sample count is length divided by ArcMaxExplodeLength, rounded by CInt
                        ' and raised to at least MinSplinePtIndex. For example, a 12-long line
                        ' with a limit of 2 gives 6 segments, StepLen 2 and 7 samples.
                        SubLineNum = CInt(ThisDistOfTwoPt / ArcMaxExplodeLength)
                        If SubLineNum < MinSplinePtIndex Then SubLineNum = MinSplinePtIndex
                        Slope(0) = ThisLine.ePt_x - ThisLine.sPt_x
                        Slope(1) = ThisLine.ePt_y - ThisLine.sPt_y
                        Slope(2) = 0.0
                        UnitVect(Slope)

                        ReDim SplinePtSlopeUgCurve(SubLineNum)
                        StepLen = ThisDistOfTwoPt / SubLineNum
                        '直线弯曲化，需要创建足够密度的样条
                        For ArcStartPtIndex = 0 To SubLineNum

                            ThisLen = ArcStartPtIndex * StepLen
                            IndexArcPtX = ThisLine.sPt_x + ThisLen * Slope(0)
                            IndexArcPtY = ThisLine.sPt_y + ThisLen * Slope(1)
                            ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2)
                            SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0) = IndexArcPtX
                            SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1) = IndexArcPtY
                            SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2) = ThisLine.sPt_z

                            ChangeArcPtToLinePt(SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0), SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1), SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2))
                            ' Helper point one unit along the line, mapped to get the direction
                            ' after unrolling.
                            LastPt(0) = IndexArcPtX + Slope(0)
                            LastPt(1) = IndexArcPtY + Slope(1)
                            LastPt(2) = ThisLine.sPt_z

                            ChangeArcPtToLinePt(LastPt(0), LastPt(1), LastPt(2))

                            TempSlope(0) = LastPt(0) - SplinePtSlopeUgCurve(ArcStartPtIndex).pt(0)
                            TempSlope(1) = LastPt(1) - SplinePtSlopeUgCurve(ArcStartPtIndex).pt(1)
                            TempSlope(2) = LastPt(2) - SplinePtSlopeUgCurve(ArcStartPtIndex).pt(2)

                            UnitVect(TempSlope)
                            ReDim SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2)
                            SplinePtSlopeUgCurve(ArcStartPtIndex).slope(0) = TempSlope(0)
                            SplinePtSlopeUgCurve(ArcStartPtIndex).slope(1) = TempSlope(1)
                            SplinePtSlopeUgCurve(ArcStartPtIndex).slope(2) = TempSlope(2)
                        Next
                        SplineCurveTag = Nothing
                        CreateSpline_ug_Curve(SubLineNum, SplineCurveTag)
                    End If
                End If
            Loop
        Catch ex As Exception
        Finally
            ThisReader.Close()
        End Try
    End Sub

    '将圆弧转成直线，就只需要关注 水平方向的值，垂直方向的值不能修改。即只需要对三个坐标值中的第一个进行修改.处理完之后，第一个是水平化后的值
    Private Sub ChangeArcPtToLinePt(ByRef ThisPt_x As Double, ByRef ThisPt_y As Double, ByRef ThisPt_z As Double)
        ' Maps one point from around the layout circle onto the horizontal line. Its arc length
        ' along the circle of radius LocalFontRadius becomes x, measured from the baseline and
        ' growing clockwise. Its distance from LocalCpt minus the radius becomes y; both are
        ' offset by LocalSpt. Example: centre (0,0), radius 50, start (0,0). A first point (0,55)
        ' sets the baseline at π/2 and maps to (0,5). A later point at 80° and distance 55 maps to
        ' about (8.73, 5).
        Dim ThisLenOfYVal As Double
        Dim ThisAngle As Double
        Dim NewX_Val As Double
        Dim TempPt(2) As Double
        TempPt(0) = ThisPt_x - LocalCpt(0)
        TempPt(1) = ThisPt_y - LocalCpt(1)
        TempPt(2) = LocalCpt(2)
        ThisAngle = Math.Atan2(TempPt(1), TempPt(0))            '当前点的圆心角度

        ' Here the field counts mapped points. It must be -1 before a run, so that the first call
        ' sets the baseline.
        ThisLocalCharIndex += 1

        If ThisLocalCharIndex = 0 Then   '是第1个字符
            ThislocalBaseFirstCharAngle = ThisAngle
            ThisLocalCenArcLen_Ini = ThisAngle * LocalFontRadius
            ThisLocalLastAngle = ThisAngle
        End If
        If ThisLocalCharIndex > 0 Then '是后续的字符，就要考虑上一个字符的角度
            ' Keeps consecutive angles within π of each other by adding or subtracting 2π. Text
            ' crossing the -X direction, where Atan2 jumps from π to -π, then stays continuous.
            ' For example, previous 3.10 and current -3.10 gives 3.18.
            If ThisAngle - ThisLocalLastAngle > Math.PI Then ThisAngle = ThisAngle - PI_2   '去除掉 可能导致大于180度的跃变
            If ThisAngle - ThisLocalLastAngle < -Math.PI Then ThisAngle = Math.PI * 2.0 + ThisAngle
        End If
        ThisLenOfYVal = ThisAngle * LocalFontRadius - ThisLocalCenArcLen_Ini                                        '当前圆心角度对应的水平位置
        ' Uses the full 3D distance to LocalCpt, so a Z offset from the centre also raises the
        ' height value.
        NewX_Val = DistOfTwoPt(ThisPt_x, ThisPt_y, ThisPt_z, LocalCpt(0), LocalCpt(1), LocalCpt(2)) - LocalFontRadius    '当前点的 垂直值
        ThisPt_x = -ThisLenOfYVal + LocalSpt(0)                                                                         '当前点的水平数值
        ThisPt_y = NewX_Val + LocalSpt(1)                                                                             '当前点的垂直数值    
        ThisPt_z = LocalSpt(2)
        ThisLocalLastAngle = ThisAngle
    End Sub

    ''' <summary>
    ''' Brings the main form back when this one closes; Load hid it.
    ''' </summary>
    Private Sub FormArcToLine_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TheMainForm.Visible = True
        TheMainForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Saves the form values into UG_Curve on every close, so they reappear next time through
    ''' SetFormIniVar.
    ''' </summary>
    Private Sub FormArcToLine_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SetVarValue()
    End Sub

    ''' <summary>
    ''' Calling RdbFontAuto_CheckedChanged brings the enabled state of the manual-centre controls in
    ''' line with the loaded setting. It also shows that handler's warning when auto is on.
    ''' </summary>
    Private Sub FormArcToLine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TheMainForm.Visible = False
        Me.BringToFront()
        SetFormIniVar()
        RdbFontAuto_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Panel_Font1 is only usable for unbent glyphs, and ChkLineChange only for bent ones, since
    ''' only DrawFontWithArcChange reads LocalLineNoChange. Both radio handlers do the same thing,
    ''' so either event keeps the controls right.
    ''' </summary>
    Private Sub RdbNoChange_CheckedChanged(sender As Object, e As EventArgs) Handles RdbNoChange.CheckedChanged
        Panel_Font1.Enabled = RdbNoChange.Checked
        ChkLineChange.Enabled = RdbChange.Checked
    End Sub

    Private Sub RdbChange_CheckedChanged(sender As Object, e As EventArgs) Handles RdbChange.CheckedChanged
        Panel_Font1.Enabled = RdbNoChange.Checked
        ChkLineChange.Enabled = RdbChange.Checked
    End Sub

    ''' <summary>
    ''' Picks the layout centre in work coordinates into the centre boxes; the form is hidden while
    ''' the pick runs. A cancelled pick leaves the boxes as they were.
    ''' </summary>
    Private Sub LabelSelectcPt_Click(sender As Object, e As EventArgs) Handles LabelSelectcPt.Click
        Dim ThisPoint(2) As Double
        Me.Visible = False
        Me.Enabled = False
        If SelectWcsPosition("请选择排布中心点", ThisPoint) Then
            TextBoxCpt_X.Text = ThisPoint(0)
            TextBoxCpt_Y.Text = ThisPoint(1)
            TextBoxCpt_Z.Text = ThisPoint(2)
        End If
        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Same pick as SelectStartPoint, but without reporting the outcome.
    ''' </summary>
    Private Sub LabelSelectStPt_Click(sender As Object, e As EventArgs) Handles LabelSelectStPt.Click
        Dim ThisPoint(2) As Double
        Me.Visible = False
        Me.Enabled = False
        If SelectWcsPosition("请选择展开后的排水平文字起点", ThisPoint) Then
            TextBox_sPtX.Text = ThisPoint(0)
            TextBox_sPtY.Text = ThisPoint(1)
            TextBox_sPtZ.Text = ThisPoint(2)
        End If
        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Fills the start-point boxes only when the pick succeeds, and returns that result;
    ''' SetVarValue later copies the boxes into LocalSpt.
    ''' </summary>
    Private Function SelectStartPoint(ThisMessage As String) As Boolean
        Dim ThisPoint(2) As Double
        SelectStartPoint = False
        If SelectWcsPosition(ThisMessage, ThisPoint) Then
            TextBox_sPtX.Text = ThisPoint(0)
            TextBox_sPtY.Text = ThisPoint(1)
            TextBox_sPtZ.Text = ThisPoint(2)
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Closing raises FormClosing, which saves the settings.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        MsgBox("采用手动逐字定义中心点时，只需捕捉中心点所在的径向线上任意点，或者捕捉每个字体的水平参考线即可。精确展开时，建议手工逐字定义字体中心", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示信息")

    End Sub

    ''' <summary>
    ''' Also runs from Load. The font-centre boxes and both reference labels are enabled only for a
    ''' manual centre, since auto mode replaces the centre in GetFontCenterPt.
    ''' </summary>
    Private Sub RdbFontAuto_CheckedChanged(sender As Object, e As EventArgs) Handles RdbFontAuto.CheckedChanged
        If RdbFontAuto.Checked Then
            MsgBox("没有变形的字体，不建议采用自动寻找中心！", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End If
        TextBox_FontX.Enabled = RdbFontManu.Checked
        TextBox_FontY.Enabled = RdbFontManu.Checked
        TextBox_FontZ.Enabled = RdbFontManu.Checked
        LabelPoint.Enabled = RdbFontManu.Checked
        LabelHorLine.Enabled = RdbFontManu.Checked
    End Sub

    ''' <summary>
    ''' Mirrors RdbFontAuto_CheckedChanged without the warning, so switching either radio button
    ''' updates the same controls.
    ''' </summary>
    Private Sub RdbFontManu_CheckedChanged(sender As Object, e As EventArgs) Handles RdbFontManu.CheckedChanged
        TextBox_FontX.Enabled = RdbFontManu.Checked
        TextBox_FontY.Enabled = RdbFontManu.Checked
        TextBox_FontZ.Enabled = RdbFontManu.Checked
        LabelPoint.Enabled = RdbFontManu.Checked
        LabelHorLine.Enabled = RdbFontManu.Checked
    End Sub

    ''' <summary>
    ''' Reads the radius and centre from one picked arc. The centre is mapped from absolute to work
    ''' coordinates, because the boxes hold work coordinates like every other pick here. Exit Sub
    ''' inside the Try still runs Finally, which unlocks NX access and restores the form.
    ''' </summary>
    Private Sub LabelGetArcCenAndRad_Click(sender As Object, e As EventArgs) Handles LabelGetArcCenAndRad.Click
        Dim message As String = "选择字体排列中心圆弧，获得圆弧半径以及排布中心点坐标"
        Dim title As String = "选择字体排布圆弧对话框"
        Dim includeFeatures As Boolean = False
        Dim selectObject As TaggedObject = Nothing
        Dim SelectedArc As Arc
        Dim ArcCenterPt(2) As Double
        Dim mask_triple(0) As Selection.MaskTriple
        mask_triple(0).Type = UFConstants.UF_circle_type
        mask_triple(0).Subtype = 2
        mask_triple(0).SolidBodySubtype = 0

        Try
            Me.Enabled = False
            Me.Visible = False
            If SelectSingleObj(title, message, includeFeatures, mask_triple, selectObject) < Selection.Response.ObjectSelected Then Exit Sub
            ' The mask only lets circle-type curves through, and an exception from the cast or a
            ' read is shown in a message box.
            SelectedArc = selectObject
            TextBoxR.Text = (SelectedArc.Radius).ToString
            ArcCenterPt(0) = SelectedArc.CenterPoint.X
            ArcCenterPt(1) = SelectedArc.CenterPoint.Y
            ArcCenterPt(2) = SelectedArc.CenterPoint.Z
            MapACS_to_WCS(ArcCenterPt)
            TextBoxCpt_X.Text = (ArcCenterPt(0)).ToString
            TextBoxCpt_Y.Text = (ArcCenterPt(1)).ToString
            TextBoxCpt_Z.Text = (ArcCenterPt(2)).ToString
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ufSess.Ui.UnlockUgAccess(1)
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        MsgBox("提示：在获取半径后，排布中心点坐标可同时得到！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示信息")
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        MsgBox("展开后的字体，全部由样条曲线组成。建议手工使用直线和圆弧修整后，再创建为字库！不建议采用复杂样条曲线创建字库。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' The raised border is the flag ProcessArcTextStart reads to choose the per-character pick;
    ''' clicking one label lowers the other.
    ''' </summary>
    Private Sub LabelHorLine_Click(sender As Object, e As EventArgs) Handles LabelHorLine.Click
        LabelHorLine.BorderStyle = BorderStyle.Fixed3D
        LabelPoint.BorderStyle = BorderStyle.None
    End Sub

    Private Sub LabelPoint_Click(sender As Object, e As EventArgs) Handles LabelPoint.Click
        LabelHorLine.BorderStyle = BorderStyle.None
        LabelPoint.BorderStyle = BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' Any point on the character's radial line will do, because SetVarValue snaps the font centre
    ''' onto the layout circle along the direction from the layout centre.
    ''' </summary>
    Private Function SelectFontCenPoint() As Boolean
        Dim ThisPoint(2) As Double
        SelectFontCenPoint = SelectWcsPosition("选择字体中心所在的径向线上任意一点", ThisPoint)
        If SelectFontCenPoint Then
            TextBox_FontX.Text = ThisPoint(0)
            TextBox_FontY.Text = ThisPoint(1)
            TextBox_FontZ.Text = ThisPoint(2)
        End If
    End Function

    ''' <summary>
    ''' Derives a font-centre direction from a picked reference line under the character. The line's
    ''' normal, pointed away from the layout centre, gives the radial direction, and the point 100
    ''' units along it from the centre goes into the font-centre boxes. SetVarValue later snaps that
    ''' point onto the layout circle, so only the direction counts.
    ''' </summary>
    Private Function SelectHorReferLine() As Selection.Response
        '选择字体 
        Dim message As String = "选择当前字体的水平参考线"
        Dim title As String = "选择字体水平参考线对话框"
        Dim includeFeatures As Boolean = False
        Dim selectObject As TaggedObject = Nothing
        Dim HorReferDir(2) As Double         ' 水平参考线的方向 ，未单位化
        Dim OrgPoint(2) As Double           ' 水平参考线上的一个点
        Dim TempV1(2) As Double             ' 水平参考线的方向向量，单位化
        Dim LocFontCpt(2) As Double         ' 排布圆弧的中心点
        Dim Pt0(2) As Double
        Dim Pt1(2) As Double
        '定义选择条件
        Dim mask_triple(0) As Selection.MaskTriple
        mask_triple(0).Type = UFConstants.UF_line_type
        mask_triple(0).Subtype = 4
        mask_triple(0).SolidBodySubtype = 0
        Try
            ' Returns 2 until a pick succeeds. A pick answers ObjectSelected or ObjectSelectedByName.
            SelectHorReferLine = 2
            SelectHorReferLine = SelectSingleObj(title, message, includeFeatures, mask_triple, selectObject)
            If SelectHorReferLine < Selection.Response.ObjectSelected Then Exit Function
            ' Parameters 0 and 1 give the two ends, which are mapped to work coordinates to match
            ' the centre boxes.
            AskCurvePt(selectObject.Tag, 0.0, Pt0)
            AskCurvePt(selectObject.Tag, 1.0, Pt1)
            MapACS_to_WCS(Pt0)
            MapACS_to_WCS(Pt1)
            HorReferDir(0) = Pt1(0) - Pt0(0)
            HorReferDir(1) = Pt1(1) - Pt0(1)
            HorReferDir(2) = Pt1(2) - Pt0(2)
            UnitVect(HorReferDir)

            ' A quarter turn about Z gives the line's normal in the XY plane.
            Rot_z(HorReferDir, Math.PI / 2.0)

            OrgPoint(0) = (Pt0(0) + Pt1(0)) * 0.5
            OrgPoint(1) = (Pt0(1) + Pt1(1)) * 0.5
            OrgPoint(2) = (Pt0(2) + Pt1(2)) * 0.5

            LocFontCpt(0) = TextBoxCpt_X.Text
            LocFontCpt(1) = TextBoxCpt_Y.Text
            LocFontCpt(2) = TextBoxCpt_Z.Text

            TempV1(0) = OrgPoint(0) - LocFontCpt(0)
            TempV1(1) = OrgPoint(1) - LocFontCpt(1)
            TempV1(2) = OrgPoint(2) - LocFontCpt(2)
            UnitVect(TempV1)
            ' The flip makes the result independent of which end the line starts at. Example:
            ' centre (0,0), line from (5,60) to (-5,60). The direction (-1,0) turns to (0,-1),
            ' which is 180° from the midpoint direction (0,1), so it is flipped to (0,1) and the
            ' font centre becomes (0,100).
            If VectAngle(HorReferDir, TempV1) > Math.PI / 2 Then
                HorReferDir(0) = -HorReferDir(0)
                HorReferDir(1) = -HorReferDir(1)
                HorReferDir(2) = -HorReferDir(2)
            End If

            TextBox_FontX.Text = (LocFontCpt(0) + 100.0 * HorReferDir(0)).ToString
            TextBox_FontY.Text = (LocFontCpt(1) + 100.0 * HorReferDir(1)).ToString
            TextBox_FontZ.Text = (LocFontCpt(2) + 100.0 * HorReferDir(2)).ToString

        Catch ex As Exception
            ' An error counts as a failed pick, so the caller ends the round. Finally releases the
            ' NX UI lock whether or not the pick worked.
            SelectHorReferLine = 2
            MessageBox.Show(ex.ToString)
        Finally
            ufSess.Ui.UnlockUgAccess(1)
        End Try
    End Function

End Class
