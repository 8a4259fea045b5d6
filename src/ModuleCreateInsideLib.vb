' Moves stroke-font data between library text files and NX part geometry. ReadOutFontLibrary fills
' a UnitFontFormat array indexed by character code from either a compact format ("\" header,
' width, comma-separated curve records, "$" end) or a verbose listing parsed by ReadLineObj,
' ReadArcObj and ReadSplineObj through the shared TheLibReader and per-letter counters.
' GetInsideFontLibrary and ReadTheInsideCharByFontNameOnLine rebuild each character's curve tags
' from part attributes holding handle strings. WriteOutSideFontLib writes those curves back in the
' compact format, passing splines to a GRIP program and appending its output file, with the WCS
' moved per character and restored at the end.
Option Compare Text
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.GeometricUtilities
Imports System.Drawing
Imports System.Math
Imports System.Text
Imports System.Windows.Forms
Imports NXOpen.Features

Module ModuleCreateInsideLib
    ''' <summary>
    ''' Copied from TheVBtoGripPathName when the module's fields are initialized, so a later change
    ''' to that variable does not update this path; the temp library name below is built the same
    ''' way.
    ''' </summary>
    Public TheInsideFontLibFilePath As String = TheVBtoGripPathName
    Public TheInsideTempFontLibFileName As String = TheVBtoGripPathName & "\InsideTempFontOnline.flb"
    ''' <summary>
    ''' Shared cursor into the library being read. ReadOutFontLibrary opens it, and ReadLineObj,
    ''' ReadArcObj and ReadSplineObj continue from its current position. Those helpers therefore
    ''' only work while ReadOutFontLibrary has it open and positioned just after an object's type
    ''' line.
    ''' </summary>
    Public TheLibReader As System.IO.StreamReader
    ''' <summary>
    ''' Holds the ten digits, punctuation including one space, then the lower-case and upper-case
    ''' Latin letters.
    ''' </summary>
    Public Const TheDefaultLibChars = "0123456789()-=+_@#$%^&*{}[]:;'<,>.?/\ |abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
    ''' <summary>
    ''' Writes at least one decimal and at most twelve, so 3 becomes "3.0". WriteOutSideFontLib
    ''' formats with the invariant culture, so the comma-separated output lines always have a
    ''' point as the decimal separator.
    ''' </summary>
    Public FormatStrInsideFont As String = "0.0###########"
    Public TheWcsOption As Integer = 1
    Public TheInsideFont_xVect(2) As Double
    Public TheInsideFont_yVect(2) As Double
    Public TheCharDist As Double = 6.0#
    Public TheLineDist As Double = 10.0#
    Public TheCharCurveEndType As String = "LB"
    ''' <summary>
    ''' Reused as a scratch attribute record: Call_Grip_Program_By_step fills its Title and
    ''' StringValue and passes it to SetUserAttribute on the work part.
    ''' </summary>
    Public TheAttribInfo As NXObject.AttributeInformation
    Public TheAttribInfo2 As NXObject.AttributeInformation
    Public TheAttribInfo3 As NXObject.AttributeInformation
    Public TheAttribInfo4 As NXObject.AttributeInformation
    Public TheAttribCamInfo As NXObject.AttributeInformation

    ''' <summary>
    ''' Describes one font library kept in the work part. GetInsideFontLibrary fills LibName from an
    ''' attribute and sets CenterLineIndex to the last valid index of CenterLineTag, which is not a
    ''' count. It fills each tag by resolving a stored handle string, and an entry that cannot be
    ''' resolved stays 0.
    ''' </summary>
    Public Structure FontLibStruct
        Public LibName As String ''字体库名字
        Public CenterLineTag() As Tag
        Public CenterLineIndex As Integer
    End Structure

    ''' <summary>
    ''' Filled by GetInsideFontLibrary when ReadTheInsideCharByFontNameOnLine runs. The index below
    ''' receives the last filled slot of this array, or -1 when the part holds no usable library.
    ''' </summary>
    Public TheInsideFontLibOnLine() As FontLibStruct
    Public TheInsideFontLibIndexOnLine As Integer '字体库个数
    ''' <summary>
    ''' Holds one character's geometry as found in the part. It stores the center line tag and arc
    ''' length, the X and Y axis components read from attributes, and packed tag arrays for points,
    ''' lines, arcs and splines. Each ...Index field is the last valid array index, with -1 meaning
    ''' none, so loops run from 0 to the index inclusive.
    ''' </summary>
    Public Structure InsideCharCurveStruct
        Public CharName As String '关于CharName说明:当中是英文输入法的冒号,在用户属性中,只要单引号时，会自动提示注释输入，而不是文本输入
        Public CenterLineName As String
        Public CenterLineTag As Tag
        Public CenterLineLen As Double
        Public Xx As Double
        Public Xy As Double
        Public Xz As Double
        Public Yx As Double
        Public Yy As Double
        Public Yz As Double
        Public PointTag() As Tag
        Public PointIndex As Integer
        Public LineTag() As Tag
        Public LineIndex As Integer
        Public ArcTag() As Tag
        Public ArcIndex As Integer
        Public SplineTag() As Tag
        Public SplineIndex As Integer
    End Structure
    ''' <summary>
    ''' Each array is indexed by character code from 0 to TheWindowsCharUpBoundary.
    ''' WriteOutSideFontLib skips any slot whose CenterLineTag is 0, treating it as having no
    ''' character.
    ''' </summary>
    Public TheInsideCharCurve1(TheWindowsCharUpBoundary) As InsideCharCurveStruct
    Public TheInsideCharCurve2(TheWindowsCharUpBoundary) As InsideCharCurveStruct
    Public TheInsideCharCurveOnLine(TheWindowsCharUpBoundary) As InsideCharCurveStruct

    Public Structure SplineDataStruct
        Public xPt As Double
        Public yPt As Double
        Public zPt As Double
        Public xVect As Double
        Public yVect As Double
        Public zVect As Double
        Public VectOri_x As Double
        Public VectOri_y As Double
        Public VectOri_z As Double
    End Structure
    Public Const SplineDataBoundary As Integer = 2000
    Public TheSplneData() As SplineDataStruct
    Public RtboxInsideLibZoom As Double

    ''' <summary>
    ''' Finds the circle through three points in the XY plane and returns it as a counterclockwise
    ''' arc from stAngle to edAngle, in degrees. A center equally far from s and m satisfies
    ''' 2(m-s)·c = |m|²-|s|², a linear equation; the pair m and e gives a second one, and
    ''' GetValueOfLineEquationsSet receives both and writes the center. Example: s=(1,0), m=(0,1),
    ''' e=(-1,0) give -2x+2y=0 and 2x+2y=0, so the center is (0,0), the radius 1, stAngle 0 and
    ''' edAngle 180. Only x and y of the inputs are used.
    ''' </summary>
    Public Sub GetArcDateBy3Point_On_2D_Plan(ByVal sPt() As Double, ByVal mPt() As Double, ByVal ePt() As Double, ByRef cPt() As Double, ByRef ThisRadius As Double, ByRef stAngle As Double, ByRef edAngle As Double, ByRef ThisSpt_Change_Ept As Boolean)
        Dim TheM, Theh, ThJ, Thk, [Then], ThQ As Double
        Dim theTmpVect(2) As Double
        Dim TheVxy, TheAngle1, TheAngle2 As Double

        ThisSpt_Change_Ept = False
        ' Coefficients of the first equation, TheM*x + Theh*y = ThJ, where ThJ is |m|²-|s|²
        ' written as a product of sums and differences.
        TheM = 2.0# * (mPt(0) - sPt(0))
        Theh = 2.0# * (mPt(1) - sPt(1))
        ThJ = (mPt(0) + sPt(0)) * (mPt(0) - sPt(0)) + (mPt(1) + sPt(1)) * (mPt(1) - sPt(1))
        ' Second equation, from the pair m and e, in the same form: Thk*x + Then*y = ThQ.
        Thk = 2.0# * (mPt(0) - ePt(0))
        [Then] = 2.0# * (mPt(1) - ePt(1))
        ThQ = (mPt(0) + ePt(0)) * (mPt(0) - ePt(0)) + (mPt(1) + ePt(1)) * (mPt(1) - ePt(1))
        Call GetValueOfLineEquationsSet(TheM, Theh, ThJ, Thk, [Then], ThQ, cPt(0), cPt(1))
        ' The center is forced onto z = 0 and the radius is measured from sPt. By construction,
        ' the distances to mPt and ePt are the same.
        cPt(2) = 0.0
        ThisRadius = AskTwoPointDistance(sPt, cPt)
        Call Vect1XtoVect2(mPt(0) - sPt(0), mPt(1) - sPt(1), 0.0, ePt(0) - mPt(0), ePt(1) - mPt(1), 0.0, theTmpVect(0), theTmpVect(1), theTmpVect(2))
        ' The z of the cross product (m-s) x (e-m) is positive when s, m and e follow each other
        ' counterclockwise on the circle, so the arc starts at sPt. Otherwise the counterclockwise
        ' arc starts at ePt, and the flag tells the caller to swap the endpoints.
        If theTmpVect(2) > 0.0 Then
            stAngle = RadianToDegree * System.Math.Atan2(sPt(1) - cPt(1), sPt(0) - cPt(0))
            ThisSpt_Change_Ept = False
        Else
            stAngle = RadianToDegree * System.Math.Atan2(ePt(1) - cPt(1), ePt(0) - cPt(0))
            ThisSpt_Change_Ept = True
        End If
        If ThisSpt_Change_Ept Then
            ' TheAngle1 is the angle of whichever endpoint was not chosen as the start.
            TheAngle1 = RadianToDegree * System.Math.Atan2(sPt(1) - cPt(1), sPt(0) - cPt(0))
        Else
            TheAngle1 = RadianToDegree * System.Math.Atan2(ePt(1) - cPt(1), ePt(0) - cPt(0))
        End If
        ' The sweep is the counterclockwise turn from the start angle to the other endpoint, in
        ' degrees, kept in the range (0, 360].
        TheAngle2 = TheAngle1 - stAngle
        If TheAngle2 <= 0.0 Then TheAngle2 += 360.0
        ' edAngle is not wrapped, so it can exceed 360. With stAngle 170 and the other endpoint at
        ' 10, TheAngle2 is -160 + 360 = 200 and edAngle is 370.
        edAngle = stAngle + TheAngle2
    End Sub

    ''' <summary>
    ''' Maps an RGB triple in 0..255 to the nearest color index of the NX display palette. Each
    ''' channel is divided by 255.0 as a Double, so 255, 128, 0 becomes 1.0, about 0.502 and 0.0
    ''' before AskClosestColor picks the index. ReadOutFontLibrary uses it for the R|G|B part of a
    ''' record's "/" suffix.
    ''' </summary>
    Public Function GetNXColorFromRGB(ByVal R_This As Integer, ByVal G_This As Integer, ByVal B_This As Integer) As Integer
        Dim ThisNXColor As Integer
        Dim TheRGBColor(2) As Double

        TheRGBColor(0) = R_This / 255.0
        TheRGBColor(1) = G_This / 255.0
        TheRGBColor(2) = B_This / 255.0
        ufSess.Disp.AskClosestColor(0, TheRGBColor, 1, ThisNXColor)
        Return ThisNXColor
    End Function
    ''' <summary>
    ''' Parses one line object from the verbose listing into the next LineObj slot of character
    ''' Index, reading TheLibReader until a line starting with ten dashes. ReadOutFontLibrary resets
    ''' TheCharLineNum to 0 and sizes LineObj to TheCharObjNumBoundary for each letter, so slots
    ''' start at 1 and NumLine ends as the last filled slot. Fields are recognised by prefix,
    ''' case-insensitively. Values are taken with Val from a fixed column: 20 for color, font and
    ''' layer, 23 after "=", and 26 for coordinates.
    ''' </summary>
    Public Sub ReadLineObj(ByRef ThisChar() As UnitFontFormat, ByVal Index As Integer)
        Dim LineInformationReader As String = ""
        ' Slot numbers are pre-incremented, so slot 0 is never filled. Past the initial bound, the
        ' array grows by one slot per object and keeps the earlier ones.
        TheCharLineNum += 1
        If TheCharLineNum > TheCharObjNumBoundary Then
            ReDim Preserve ThisChar(Index).LineObj(TheCharLineNum)
        End If
        ThisChar(Index).NumLine = TheCharLineNum
        ' Each block must end with a line starting with ten dashes. The loop also ends at the end
        ' of the file.
        While LineInformationReader IsNot Nothing AndAlso (InStr(LineInformationReader, "----------", CompareMethod.Text) <> 1)

            ' At end of file ReadLine returns Nothing; InStr then gives 0, no case matches, and
            ' the loop test stops on Nothing.
            LineInformationReader = TheLibReader.ReadLine()
            ' Select Case True runs only the first case whose prefix test is true. The labels
            ' carry their padding spaces, so a line must match the exact column layout of the
            ' listing.
            Select Case True
                Case InStr(LineInformationReader, "Color                ", CompareMethod.Text) = 1
                    ' Val returns 0 when the column holds no number, so a missing or shifted value
                    ' becomes 0 without any error.
                    ThisChar(Index).LineObj(TheCharLineNum).ColorDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "LineFont             ", CompareMethod.Text) = 1
                    ThisChar(Index).LineObj(TheCharLineNum).FontDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "Layer                ", CompareMethod.Text) = 1
                    ThisChar(Index).LineObj(TheCharLineNum).LayerDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "Angle                =", CompareMethod.Text) = 1
                    ThisChar(Index).LineObj(TheCharLineNum).Angle = Val(Mid(LineInformationReader, 23))
                Case InStr(LineInformationReader, "Length               =", CompareMethod.Text) = 1
                    ThisChar(Index).LineObj(TheCharLineNum).Length = Val(Mid(LineInformationReader, 23))
                ' The two lines after the XC line are read without checking their labels and are
                ' taken as y and z from the same column 26. The three coordinates must therefore
                ' be on consecutive lines.
                Case InStr(LineInformationReader, "Start Point          XC =", CompareMethod.Text) = 1
                    ThisChar(Index).LineObj(TheCharLineNum).sPt_x = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).LineObj(TheCharLineNum).sPt_y = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).LineObj(TheCharLineNum).sPt_z = Val(Mid(LineInformationReader, 26))
                Case InStr(LineInformationReader, "End Point            XC =", CompareMethod.Text) = 1
                    ThisChar(Index).LineObj(TheCharLineNum).ePt_x = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).LineObj(TheCharLineNum).ePt_y = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).LineObj(TheCharLineNum).ePt_z = Val(Mid(LineInformationReader, 26))
            End Select
        End While
    End Sub
    ''' <summary>
    ''' Same scheme as ReadLineObj, for an arc: fills the next ArcObj slot using TheCharArcNum,
    ''' which ReadOutFontLibrary resets per letter. Radius, arc length and the start and end angles
    ''' are stored exactly as listed. Center, start and end points each take three consecutive lines
    ''' read from column 26. The point labels here end at "XC" without the "=".
    ''' </summary>
    Public Sub ReadArcObj(ByRef ThisChar() As UnitFontFormat, ByVal Index As Integer)
        Dim LineInformationReader As String = ""
        TheCharArcNum += 1
        If TheCharArcNum > TheCharObjNumBoundary Then
            ReDim Preserve ThisChar(Index).ArcObj(TheCharArcNum)
        End If
        ThisChar(Index).NumArc = TheCharArcNum
        ' Stops at the ten-dash separator, or at end of file where ReadLine returns Nothing.
        While LineInformationReader IsNot Nothing AndAlso (InStr(LineInformationReader, "----------", CompareMethod.Text) <> 1)
            LineInformationReader = TheLibReader.ReadLine()
            Select Case True
                Case InStr(LineInformationReader, "Color                ", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).ColorDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "LineFont             ", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).FontDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "Layer                ", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).LayerDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "Radius               =", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).Radius = Val(Mid(LineInformationReader, 23))
                Case InStr(LineInformationReader, "Arc Length           =", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).Length = Val(Mid(LineInformationReader, 23))
                Case InStr(LineInformationReader, "Start Angle          =", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).stAngle = Val(Mid(LineInformationReader, 23))
                Case InStr(LineInformationReader, "End Angle            =", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).edAngle = Val(Mid(LineInformationReader, 23))
                Case InStr(LineInformationReader, "Center Point         XC", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).cPt_x = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).ArcObj(TheCharArcNum).cPt_y = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).ArcObj(TheCharArcNum).cPt_z = Val(Mid(LineInformationReader, 26))
                Case InStr(LineInformationReader, "Start Point          XC", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).sPt_x = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).ArcObj(TheCharArcNum).sPt_y = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).ArcObj(TheCharArcNum).sPt_z = Val(Mid(LineInformationReader, 26))
                Case InStr(LineInformationReader, "End Point            XC", CompareMethod.Text) = 1
                    ThisChar(Index).ArcObj(TheCharArcNum).ePt_x = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).ArcObj(TheCharArcNum).ePt_y = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).ArcObj(TheCharArcNum).ePt_z = Val(Mid(LineInformationReader, 26))
            End Select
        End While
    End Sub
    ''' <summary>
    ''' Parses one spline from the verbose listing into the next SplineObj slot. The "Number of
    ''' CtrlPoint" line must come before any point line, because it allocates the point and tangent
    ''' arrays 0..NumPoint; points use slots 1..NumPoint. The start point goes to slot 1 and middle
    ''' points to slot 2 onward. The end point and tangent go to the last slot, which moves down
    ''' when middle points are dropped. MaxSplineNumber and MaxPointNumber keep the largest declared
    ''' count, taken before any drop.
    ''' </summary>
    Public Sub ReadSplineObj(ByRef ThisChar() As UnitFontFormat, ByVal Index As Integer)
        Dim Loop1, Loop2 As Integer
        Dim LineInformationReader As String = ""
        Dim TheNumPoint As Integer '每个曲线中的点数
        Dim Theax, Theay, Theaz As Double
        TheCharSplineNum += 1
        If TheCharSplineNum > TheCharObjNumBoundary Then
            ReDim Preserve ThisChar(Index).SplineObj(TheCharSplineNum)
        End If
        ThisChar(Index).NumSpline = TheCharSplineNum
        ' NewSpline starts False for every spline read from a listing.
        ThisChar(Index).SplineObj(TheCharSplineNum).NewSpline = False
        While LineInformationReader IsNot Nothing AndAlso (InStr(LineInformationReader, "----------", CompareMethod.Text) <> 1)
            LineInformationReader = TheLibReader.ReadLine()
            Select Case True
                Case InStr(LineInformationReader, "Color                ", CompareMethod.Text) = 1
                    ThisChar(Index).SplineObj(TheCharSplineNum).ColorDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "LineFont             ", CompareMethod.Text) = 1
                    ThisChar(Index).SplineObj(TheCharSplineNum).FontDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "Layer                ", CompareMethod.Text) = 1
                    ThisChar(Index).SplineObj(TheCharSplineNum).LayerDefault = Val(Mid(LineInformationReader, 20))
                Case InStr(LineInformationReader, "Number of CtrlPoint", CompareMethod.Text) = 1
                    ' CInt, unlike Val, throws on text that is not a number. That exception
                    ' reaches the Catch in ReadOutFontLibrary, which shows it and stops reading.
                    ThisChar(Index).SplineObj(TheCharSplineNum).NumPoint = CInt(Mid(LineInformationReader, 21))
                    TheNumPoint = ThisChar(Index).SplineObj(TheCharSplineNum).NumPoint
                    If MaxSplineNumber < TheNumPoint Then
                        MaxSplineNumber = TheNumPoint
                    End If
                    If MaxPointNumber < TheNumPoint Then
                        MaxPointNumber = TheNumPoint
                    End If
                    ' ReDim without Preserve: a second "Number of CtrlPoint" line in the same
                    ' block would clear the points already read.
                    ReDim ThisChar(Index).SplineObj(TheCharSplineNum).xPt(TheNumPoint)
                    ReDim ThisChar(Index).SplineObj(TheCharSplineNum).yPt(TheNumPoint)
                    ReDim ThisChar(Index).SplineObj(TheCharSplineNum).zPt(TheNumPoint)
                    ReDim ThisChar(Index).SplineObj(TheCharSplineNum).xTan(TheNumPoint)
                    ReDim ThisChar(Index).SplineObj(TheCharSplineNum).yTan(TheNumPoint)
                    ReDim ThisChar(Index).SplineObj(TheCharSplineNum).zTan(TheNumPoint)
                Case InStr(LineInformationReader, "Start Point          XC", CompareMethod.Text) = 1
                    ' The start point and start tangent always fill slot 1. Each spans three
                    ' consecutive lines read from column 26.
                    ThisChar(Index).SplineObj(TheCharSplineNum).xPt(1) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).yPt(1) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).zPt(1) = Val(Mid(LineInformationReader, 26))
                Case InStr(LineInformationReader, "Start Tan Vect       IC", CompareMethod.Text) = 1
                    ThisChar(Index).SplineObj(TheCharSplineNum).xTan(1) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).yTan(1) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).zTan(1) = Val(Mid(LineInformationReader, 26))
                ' Each middle line holds six values after the labels XC, YC, ZC, IC, JC and KC.
                ' Each value is found by locating its label and reading with Val the number right
                ' after it, so the labels may appear in any order on the line.
                Case InStr(LineInformationReader, "Middle Point Begin", CompareMethod.Text) = 1
                    Dim IsReadNumPointNotOk As Boolean, Px, Py, Pz, Vx, Vy, Vz As Double
                    IsReadNumPointNotOk = False
                    ' Loop1 starts at 1 so that the first middle point lands in slot 2, after the
                    ' start point.
                    Loop1 = 1
                    ' The inner loop reads until "Middle Point End". That line is checked right
                    ' after ReadLine, so it is never parsed as a point.
                    While (InStr(LineInformationReader, "Middle Point End", CompareMethod.Text) <> 1)
                        Loop1 += 1
                        LineInformationReader = TheLibReader.ReadLine()
                        If InStr(LineInformationReader, "Middle Point End", CompareMethod.Text) = 1 Then
                            Exit While
                        End If
                        Px = Val(Mid(LineInformationReader, InStr(LineInformationReader, "XC", CompareMethod.Text) + 2))
                        Vx = Val(Mid(LineInformationReader, InStr(LineInformationReader, "IC", CompareMethod.Text) + 2))
                        Py = Val(Mid(LineInformationReader, InStr(LineInformationReader, "YC", CompareMethod.Text) + 2))
                        Vy = Val(Mid(LineInformationReader, InStr(LineInformationReader, "JC", CompareMethod.Text) + 2))
                        Pz = Val(Mid(LineInformationReader, InStr(LineInformationReader, "ZC", CompareMethod.Text) + 2))
                        Vz = Val(Mid(LineInformationReader, InStr(LineInformationReader, "KC", CompareMethod.Text) + 2))
                        ' Loop1 is 2 for the first middle point, which has nothing to compare
                        ' with. A later point equal to the last accepted middle point after
                        ' rounding to 10 decimals is marked as a repeat.
                        If Loop1 > 2 Then
                            If Round(Theax, 10) = Round(Px, 10) And Round(Theay, 10) = Round(Py, 10) And Round(Theaz, 10) = Round(Pz, 10) Then
                                IsReadNumPointNotOk = True
                            End If
                        End If
                        ' A repeated point, or a zero tangent (all three components 0 after
                        ' rounding to 10 decimals), is dropped. Loop1 steps back so the next point
                        ' reuses the slot, and NumPoint and all six arrays shrink by one. Example:
                        ' NumPoint 5 with middle points A, A, B puts A in slot 2, drops the second
                        ' A (NumPoint becomes 4), puts B in slot 3 and the end point in slot 4.
                        If IsReadNumPointNotOk Or (Round(Vx, 10) = 0.0 And Round(Vy, 10) = 0.0 And Round(Vz, 10) = 0.0) Then
                            IsReadNumPointNotOk = False
                            Loop1 -= 1
                            TheNumPoint -= 1
                            ThisChar(Index).SplineObj(TheCharSplineNum).NumPoint = TheNumPoint
                            ReDim Preserve ThisChar(Index).SplineObj(TheCharSplineNum).xPt(TheNumPoint)
                            ReDim Preserve ThisChar(Index).SplineObj(TheCharSplineNum).yPt(TheNumPoint)
                            ReDim Preserve ThisChar(Index).SplineObj(TheCharSplineNum).zPt(TheNumPoint)
                            ReDim Preserve ThisChar(Index).SplineObj(TheCharSplineNum).xTan(TheNumPoint)
                            ReDim Preserve ThisChar(Index).SplineObj(TheCharSplineNum).yTan(TheNumPoint)
                            ReDim Preserve ThisChar(Index).SplineObj(TheCharSplineNum).zTan(TheNumPoint)
                        Else
                            ThisChar(Index).SplineObj(TheCharSplineNum).xPt(Loop1) = Px
                            ThisChar(Index).SplineObj(TheCharSplineNum).yPt(Loop1) = Py
                            ThisChar(Index).SplineObj(TheCharSplineNum).zPt(Loop1) = Pz
                            ThisChar(Index).SplineObj(TheCharSplineNum).xTan(Loop1) = Vx
                            ThisChar(Index).SplineObj(TheCharSplineNum).yTan(Loop1) = Vy
                            ThisChar(Index).SplineObj(TheCharSplineNum).zTan(Loop1) = Vz
                            ' Only accepted points update the comparison point, so each point is
                            ' compared with the last kept one, not with a dropped one.
                            Theax = Px
                            Theay = Py
                            Theaz = Pz
                        End If
                    End While
                ' TheNumPoint has already been reduced by any dropped middle points, so the end
                ' point lands directly after the last kept one.
                Case InStr(LineInformationReader, "End Point            XC", CompareMethod.Text) = 1
                    ThisChar(Index).SplineObj(TheCharSplineNum).xPt(TheNumPoint) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).yPt(TheNumPoint) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).zPt(TheNumPoint) = Val(Mid(LineInformationReader, 26))
                Case InStr(LineInformationReader, "End Tan Vect         IC", CompareMethod.Text) = 1
                    ThisChar(Index).SplineObj(TheCharSplineNum).xTan(TheNumPoint) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).yTan(TheNumPoint) = Val(Mid(LineInformationReader, 26))
                    LineInformationReader = TheLibReader.ReadLine()
                    ThisChar(Index).SplineObj(TheCharSplineNum).zTan(TheNumPoint) = Val(Mid(LineInformationReader, 26))
            End Select
        End While
    End Sub

    ''' <summary>
    ''' Reads a font library file into ThisChar, which is indexed by character code and must be
    ''' sized for every code in the file; ThisReady becomes True once any character is loaded. Lines
    ''' are routed by how they start: "CharSlantAngle/" sets the slant for later compact characters,
    ''' "\" opens a compact block, and "Start Letter Type" opens a verbose block. Other lines are
    ''' skipped. Each character's object arrays are sized to TheCharObjNumBoundary, grown one slot
    ''' at a time past it, and trimmed to the final counts when the block ends.
    ''' </summary>
    Public Sub ReadOutFontLibrary(ByRef ThisChar() As UnitFontFormat, ByVal ThisFile As String, ByRef ThisReady As Boolean)
        Dim LineInformationReader As String
        Dim TheSplitFront As String
        Dim ThisAscW As Integer
        Dim UnitHeigh As Double
        Dim TheIndex As Integer
        Dim UnitWith As Double
        Dim NewSpline As Boolean
        Dim angle1, angle2 As Double
        Dim PointStruct1(2) As Double
        Dim PointStruct2(2) As Double
        Dim PointStruct4(2) As Double
        Dim VectorStruct(2) As Double
        Dim VectorEndAsOneCurve As Boolean = False
        Dim CgAngle As Double = 0.0#
        Dim NeedReadSlantAngle As Boolean = False
        Dim NumLine As Integer, NumArc As Integer
        Dim NumSpline As Integer, NumPoint As Integer
        Dim TheCurveType As Integer
        Dim tempValue As Integer
        Dim TheColorRePro As Integer = 1
        Dim TheFontRePro As Integer = 1
        Dim TheFontColorString As String
        Dim TheProObjAddi(5) As String
        Dim TheRGBAddi(8) As String
        Dim ListLineInfo(12) As Double
        Try
            ' The reader uses the system default encoding unless the file begins with a byte order
            ' mark, which this StreamReader constructor detects. The UTF-16 files written by
            ' WriteOutSideFontLib carry one.
            TheLibReader = New System.IO.StreamReader(ThisFile, System.Text.Encoding.Default)
            ' Each pass reads one line. The block branches below consume a whole character before
            ' returning here.
            While (TheLibReader.EndOfStream <> True)
                LineInformationReader = TheLibReader.ReadLine
                ' Only the first slant line is used. NeedReadSlantAngle makes later slant lines
                ' fall to the branch below, which ignores them.
                If NeedReadSlantAngle = False And LineInformationReader.StartsWith("CharSlantAngle/") Then
                    LineInformationReader = LineInformationReader.Replace("CharSlantAngle/", "")
                    CgAngle = Val(LineInformationReader)
                    NeedReadSlantAngle = True
                ElseIf LineInformationReader.Length > 0 Then
                    Dim NumPoint1, NumLine1, NumArc1, NumSpline1, TheChangeValue As Integer
                    ' Compact block: the character is the one right after the backslash, and the
                    ' next line is its width. The height is fixed at 10 and the slant comes from
                    ' CgAngle, so a slant line placed after a character does not apply to it.
                    If InStr(LineInformationReader, "\", CompareMethod.Text) = 1 Then
                        NumPoint1 = 0
                        NumLine1 = 0
                        NumArc1 = 0
                        NumSpline1 = 0
                        ' AscW of the second character gives the array index; for "\A" that is 65.
                        ThisAscW = AscW(Mid(LineInformationReader, 2, 1))
                        ThisChar(ThisAscW).CharSlantAngle = CgAngle
                        ThisChar(ThisAscW).UnitHeigh = 10.0
                        LineInformationReader = TheLibReader.ReadLine()
                        ThisChar(ThisAscW).UnitWith = Val(LineInformationReader)
                        ThisChar(ThisAscW).NumSpline = 0
                        ThisChar(ThisAscW).BeInput = True
                        ' Object arrays start with TheCharObjNumBoundary + 1 slots and grow one
                        ' slot at a time past that bound.
                        ReDim ThisChar(ThisAscW).ArcObj(TheCharObjNumBoundary)
                        ReDim ThisChar(ThisAscW).LineObj(TheCharObjNumBoundary)
                        ReDim ThisChar(ThisAscW).PointObj(TheCharObjNumBoundary)
                        ReDim ThisChar(ThisAscW).SplineObj(TheCharObjNumBoundary)
                        ThisReady = True
                        ' Each pass reads one record. The closing line starting with "$" is also
                        ' run through the parsing below once before this test sees it and ends the
                        ' block.
                        While Not LineInformationReader.StartsWith("$")
                            VectorEndAsOneCurve = False
                            LineInformationReader = TheLibReader.ReadLine()
                            ' A "SplineStart" line introduces a spline given point by point. Its
                            ' leading number is the point count, and each of the next that many
                            ' lines gives one point and tangent through Change.
                            If LineInformationReader.Contains("SplineStart") Then
                                VectorEndAsOneCurve = True
                                Dim TheSplit() As String = Nothing
                                TheSplitFront = LineInformationReader
                                TheColorRePro = 0
                                TheFontRePro = 1
                                ' The "/" suffix is only taken when the slash is past position 2,
                                ' so a slash among the first three characters is not treated as a
                                ' suffix. The text after "/" is read as R|G|B, with an optional
                                ' fourth field for the line font, clamped to 1..7. Example:
                                ' "12_3/255|0|0|2" gives 12 points, tag 3, the palette color
                                ' closest to pure red, and font 2.
                                If LineInformationReader.Contains("/") And LineInformationReader.IndexOf("/"c) > 2 Then
                                    TheSplit = LineInformationReader.Split("/"c)
                                    TheSplitFront = TheSplit(0)
                                    TheRGBAddi = TheSplit(1).Split("|"c)
                                    Dim RedLight As Integer = TheRGBAddi(0)
                                    Dim GreenLight As Integer = TheRGBAddi(1)
                                    Dim BlueLight As Integer = TheRGBAddi(2)
                                    TheColorRePro = GetNXColorFromRGB(RedLight, GreenLight, BlueLight)
                                    If TheRGBAddi.Length >= 4 AndAlso TheRGBAddi(3) <> "" Then
                                        TheFontRePro = TheRGBAddi(3)
                                        If TheFontRePro < 1 Then TheFontRePro = 1
                                        If TheFontRePro > 7 Then TheFontRePro = 7
                                    End If
                                End If
                                ' Val stops at the first character it cannot read, so "12_3" gives
                                ' 12; the "_N" ending is checked separately below.
                                NumPoint = Val(TheSplitFront)
                                NumSpline1 += 1
                                If NumSpline1 > TheCharObjNumBoundary Then
                                    ReDim Preserve ThisChar(ThisAscW).SplineObj(NumSpline1)
                                End If
                                ThisChar(ThisAscW).NumSpline = NumSpline1
                                ' NumPoint is the declared count: the arrays get slots
                                ' 0..NumPoint, and points fill slots 1..NumPoint.
                                ThisChar(ThisAscW).SplineObj(NumSpline1).NumPoint = NumPoint
                                ThisChar(ThisAscW).SplineObj(NumSpline1).NewSpline = False
                                ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 0
                                ThisChar(ThisAscW).SplineObj(NumSpline1).ColorDefault = TheColorRePro
                                ThisChar(ThisAscW).SplineObj(NumSpline1).FontDefault = TheFontRePro
                                ' Only a final "_1" to "_9" sets AdditionAttrib; with no such
                                ' ending it stays 0.
                                If TheSplitFront.EndsWith("_1") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 1
                                End If
                                If TheSplitFront.EndsWith("_2") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 2
                                End If
                                If TheSplitFront.EndsWith("_3") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 3
                                End If
                                If TheSplitFront.EndsWith("_4") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 4
                                End If
                                If TheSplitFront.EndsWith("_5") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 5
                                End If
                                If TheSplitFront.EndsWith("_6") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 6
                                End If
                                If TheSplitFront.EndsWith("_7") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 7
                                End If
                                If TheSplitFront.EndsWith("_8") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 8
                                End If
                                If TheSplitFront.EndsWith("_9") Then
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = 9
                                End If
                                ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(NumPoint)
                                ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(NumPoint)
                                ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(NumPoint)
                                ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(NumPoint)
                                ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(NumPoint)
                                ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(NumPoint)
                                ' If "SplineEnd" arrives before the declared count is reached,
                                ' Continue While returns to the record loop. The unread slots stay
                                ' 0 and NumPoint stays at the declared count.
                                For Loop1 As Integer = 1 To NumPoint
                                    LineInformationReader = TheLibReader.ReadLine()
                                    If LineInformationReader.Contains("SplineEnd") Then
                                        VectorEndAsOneCurve = False
                                        Continue While
                                    End If
                                    TheChangeValue = 0
                                    ' Change is given each point line and fills ListLineInfo.
                                    ' Entries 0 to 2 are taken as the point and entries 3 to 5 as
                                    ' its tangent.
                                    Change(LineInformationReader, ListLineInfo, TheChangeValue, TheCurveType)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(Loop1) = ListLineInfo(0)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(Loop1) = ListLineInfo(1)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(Loop1) = ListLineInfo(2)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(Loop1) = ListLineInfo(3)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(Loop1) = ListLineInfo(4)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(Loop1) = ListLineInfo(5)
                                Next
                            End If
                            ' After a complete SplineStart block, the last point line read also
                            ' arrives here. VectorEndAsOneCurve is still True in that case, which
                            ' stops a type 6 result from being stored again as an arc.
                            TheSplitFront = LineInformationReader
                            ' Defaults for a record without a suffix are color 0 and font 1;
                            ' tempValue 0 means no "_N" tag.
                            TheColorRePro = 0
                            TheFontRePro = 1
                            tempValue = 0
                            If LineInformationReader.Contains("/") And LineInformationReader.IndexOf("/"c) > 2 Then
                                Dim TheSplit() As String
                                TheSplit = LineInformationReader.Split("/"c)
                                TheSplitFront = TheSplit(0)
                                TheRGBAddi = TheSplit(1).Split("|"c)
                                Dim RedLight As Integer = TheRGBAddi(0)
                                Dim GreenLight As Integer = TheRGBAddi(1)
                                Dim BlueLight As Integer = TheRGBAddi(2)
                                TheColorRePro = GetNXColorFromRGB(RedLight, GreenLight, BlueLight)
                                If TheRGBAddi.Length >= 4 AndAlso TheRGBAddi(3) <> "" Then
                                    TheFontRePro = TheRGBAddi(3)
                                    If TheFontRePro < 1 Then TheFontRePro = 1
                                    If TheFontRePro > 7 Then TheFontRePro = 7
                                End If
                            End If
                            ' The tag is detected only at the end, but Replace removes every
                            ' occurrence of that two-character text, not only the final one.
                            Select Case True
                                Case TheSplitFront.EndsWith("_1")
                                    tempValue = 1
                                    TheSplitFront = TheSplitFront.Replace("_1", "")
                                Case TheSplitFront.EndsWith("_2")
                                    tempValue = 2
                                    TheSplitFront = TheSplitFront.Replace("_2", "")
                                Case TheSplitFront.EndsWith("_3")
                                    tempValue = 3
                                    TheSplitFront = TheSplitFront.Replace("_3", "")
                                Case TheSplitFront.EndsWith("_4")
                                    tempValue = 4
                                    TheSplitFront = TheSplitFront.Replace("_4", "")
                                Case TheSplitFront.EndsWith("_5")
                                    tempValue = 5
                                    TheSplitFront = TheSplitFront.Replace("_5", "")
                                Case TheSplitFront.EndsWith("_6")
                                    tempValue = 6
                                    TheSplitFront = TheSplitFront.Replace("_6", "")
                                Case TheSplitFront.EndsWith("_7")
                                    tempValue = 7
                                    TheSplitFront = TheSplitFront.Replace("_7", "")
                                Case TheSplitFront.EndsWith("_8")
                                    tempValue = 8
                                    TheSplitFront = TheSplitFront.Replace("_8", "")
                                Case TheSplitFront.EndsWith("_9")
                                    tempValue = 9
                                    TheSplitFront = TheSplitFront.Replace("_9", "")
                            End Select
                            TheChangeValue = 0
                            ' Change receives the record without its suffix and reports the curve
                            ' type in TheCurveType and the numbers in ListLineInfo. The cases
                            ' below read those numbers by position.
                            Change(TheSplitFront, ListLineInfo, TheChangeValue, TheCurveType)
                            Select Case True
                                ' Type 6 is a three-point arc: start (0,1), a point on the arc
                                ' (2,3) and end (4,5). GetArcDateBy3Point_On_2D_Plan derives the
                                ' center, radius and angles. When it reports that the
                                ' counterclockwise arc starts at the end point, start and end are
                                ' swapped so the stored arc runs from stAngle to edAngle.
                                Case TheCurveType = 6 And VectorEndAsOneCurve = False
                                    NumArc1 += 1
                                    Dim IsSptChangeEpt As Boolean
                                    If NumArc1 > TheCharObjNumBoundary Then
                                        ReDim Preserve ThisChar(ThisAscW).ArcObj(NumArc1)
                                    End If
                                    ' Every stored object takes the tag, color and font parsed
                                    ' from this record.
                                    ThisChar(ThisAscW).ArcObj(NumArc1).AdditionAttrib = tempValue
                                    ThisChar(ThisAscW).ArcObj(NumArc1).ColorDefault = TheColorRePro
                                    ThisChar(ThisAscW).ArcObj(NumArc1).FontDefault = TheFontRePro
                                    ThisChar(ThisAscW).NumArc = NumArc1
                                    ThisChar(ThisAscW).ArcObj(NumArc1).sPt_x = ListLineInfo(0)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).sPt_y = ListLineInfo(1)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).sPt_z = 0.0

                                    PointStruct2(0) = ThisChar(ThisAscW).ArcObj(NumArc1).sPt_x
                                    PointStruct2(1) = ThisChar(ThisAscW).ArcObj(NumArc1).sPt_y
                                    PointStruct2(2) = ThisChar(ThisAscW).ArcObj(NumArc1).sPt_z
                                    PointStruct1(0) = ListLineInfo(2)
                                    PointStruct1(1) = ListLineInfo(3)
                                    PointStruct1(2) = 0.0

                                    ThisChar(ThisAscW).ArcObj(NumArc1).ePt_x = ListLineInfo(4)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).ePt_y = ListLineInfo(5)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).ePt_z = 0.0
                                    PointStruct4(0) = ThisChar(ThisAscW).ArcObj(NumArc1).ePt_x
                                    PointStruct4(1) = ThisChar(ThisAscW).ArcObj(NumArc1).ePt_y
                                    PointStruct4(2) = 0.0

                                    IsSptChangeEpt = False

                                    ' PointStruct2 is the start, PointStruct1 the point on the
                                    ' arc, and PointStruct4 the end; VectorStruct receives the
                                    ' center.
                                    GetArcDateBy3Point_On_2D_Plan(PointStruct2, PointStruct1, PointStruct4, VectorStruct, ThisChar(ThisAscW).ArcObj(NumArc1).Radius, ThisChar(ThisAscW).ArcObj(NumArc1).stAngle, ThisChar(ThisAscW).ArcObj(NumArc1).edAngle, IsSptChangeEpt)
                                    If IsSptChangeEpt Then
                                        ThisChar(ThisAscW).ArcObj(NumArc1).sPt_x = PointStruct4(0)
                                        ThisChar(ThisAscW).ArcObj(NumArc1).sPt_y = PointStruct4(1)
                                        ThisChar(ThisAscW).ArcObj(NumArc1).sPt_z = 0.0
                                        ThisChar(ThisAscW).ArcObj(NumArc1).ePt_x = PointStruct2(0)
                                        ThisChar(ThisAscW).ArcObj(NumArc1).ePt_y = PointStruct2(1)
                                        ThisChar(ThisAscW).ArcObj(NumArc1).ePt_z = 0.0
                                    End If
                                    ThisChar(ThisAscW).ArcObj(NumArc1).cPt_x = VectorStruct(0)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).cPt_y = VectorStruct(1)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).cPt_z = 0.0
                                ' Type 5 gives start angle, center x, center y, end angle and
                                ' radius, with the angles in radians. Example: 0, 1, 1, PI/2, 2
                                ' stores stAngle 0, edAngle 90, start (3,1) and end (1,3).
                                Case TheCurveType = 5
                                    NumArc1 += 1
                                    If NumArc1 > TheCharObjNumBoundary Then
                                        ReDim Preserve ThisChar(ThisAscW).ArcObj(NumArc1)
                                    End If
                                    ThisChar(ThisAscW).ArcObj(NumArc1).AdditionAttrib = tempValue
                                    ThisChar(ThisAscW).ArcObj(NumArc1).ColorDefault = TheColorRePro
                                    ThisChar(ThisAscW).ArcObj(NumArc1).FontDefault = TheFontRePro
                                    ThisChar(ThisAscW).NumArc = NumArc1
                                    ThisChar(ThisAscW).ArcObj(NumArc1).stAngle = ListLineInfo(0) * 180.0 / PI
                                    ThisChar(ThisAscW).ArcObj(NumArc1).cPt_x = ListLineInfo(1)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).cPt_y = ListLineInfo(2)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).cPt_z = 0.0
                                    ThisChar(ThisAscW).ArcObj(NumArc1).edAngle = ListLineInfo(3) * 180.0 / PI
                                    ThisChar(ThisAscW).ArcObj(NumArc1).Radius = ListLineInfo(4)
                                    ThisChar(ThisAscW).ArcObj(NumArc1).sPt_x = ListLineInfo(1) + ListLineInfo(4) * Cos(ListLineInfo(0))
                                    ThisChar(ThisAscW).ArcObj(NumArc1).sPt_y = ListLineInfo(2) + ListLineInfo(4) * Sin(ListLineInfo(0))
                                    ThisChar(ThisAscW).ArcObj(NumArc1).sPt_z = 0.0
                                    ThisChar(ThisAscW).ArcObj(NumArc1).ePt_x = ListLineInfo(1) + ListLineInfo(4) * Cos(ListLineInfo(3))
                                    ThisChar(ThisAscW).ArcObj(NumArc1).ePt_y = ListLineInfo(2) + ListLineInfo(4) * Sin(ListLineInfo(3))
                                    ThisChar(ThisAscW).ArcObj(NumArc1).ePt_z = 0.0
                                ' Type 2 is a single point at (0,1).
                                Case TheCurveType = 2
                                    NumPoint1 += 1
                                    If NumPoint1 > TheCharObjNumBoundary Then
                                        ReDim Preserve ThisChar(ThisAscW).PointObj(NumPoint1)
                                    End If
                                    ThisChar(ThisAscW).PointObj(NumPoint1).AdditionAttrib = tempValue
                                    ThisChar(ThisAscW).PointObj(NumPoint1).ColorDefault = TheColorRePro
                                    ThisChar(ThisAscW).PointObj(NumPoint1).FontDefault = TheFontRePro
                                    ThisChar(ThisAscW).NumPoint = NumPoint1
                                    ThisChar(ThisAscW).PointObj(NumPoint1).PointValue_x = ListLineInfo(0)
                                    ThisChar(ThisAscW).PointObj(NumPoint1).PointValue_y = ListLineInfo(1)
                                    ThisChar(ThisAscW).PointObj(NumPoint1).PointValue_z = 0.0
                                ' Type 4 is a straight line from (0,1) to (2,3).
                                Case TheCurveType = 4
                                    NumLine1 += 1
                                    If NumLine1 > TheCharObjNumBoundary Then
                                        ReDim Preserve ThisChar(ThisAscW).LineObj(NumLine1)
                                    End If
                                    ThisChar(ThisAscW).LineObj(NumLine1).AdditionAttrib = tempValue
                                    ThisChar(ThisAscW).LineObj(NumLine1).ColorDefault = TheColorRePro
                                    ThisChar(ThisAscW).LineObj(NumLine1).FontDefault = TheFontRePro
                                    ThisChar(ThisAscW).NumLine = NumLine1
                                    ThisChar(ThisAscW).LineObj(NumLine1).sPt_x = ListLineInfo(0)
                                    ThisChar(ThisAscW).LineObj(NumLine1).sPt_y = ListLineInfo(1)
                                    ThisChar(ThisAscW).LineObj(NumLine1).sPt_z = 0.0
                                    ThisChar(ThisAscW).LineObj(NumLine1).ePt_x = ListLineInfo(2)
                                    ThisChar(ThisAscW).LineObj(NumLine1).ePt_y = ListLineInfo(3)
                                    ThisChar(ThisAscW).LineObj(NumLine1).ePt_z = 0.0
                                ' Type 8 gives four points and is stored as a two-point spline
                                ' from the first point to the fourth. Its tangents run from the
                                ' first point to the second and from the third to the fourth.
                                ' Example: (0,0), (1,0), (2,1), (3,1) yields ends (0,0) and (3,1),
                                ' with both tangents (1,0).
                                Case TheCurveType = 8
                                    NumSpline1 += 1
                                    If NumSpline1 > TheCharObjNumBoundary Then
                                        ReDim Preserve ThisChar(ThisAscW).SplineObj(NumSpline1)
                                    End If
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = tempValue
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).ColorDefault = TheColorRePro
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).FontDefault = TheFontRePro
                                    ThisChar(ThisAscW).NumSpline = NumSpline1
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).NumPoint = 2
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).NewSpline = False
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(2)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(2)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(2)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(2)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(2)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(2)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(1) = ListLineInfo(0)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(2) = ListLineInfo(6)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(1) = ListLineInfo(1)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(2) = ListLineInfo(7)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(1) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(2) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(1) = ListLineInfo(2) - ListLineInfo(0)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(2) = ListLineInfo(6) - ListLineInfo(4)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(1) = ListLineInfo(3) - ListLineInfo(1)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(2) = ListLineInfo(7) - ListLineInfo(5)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(1) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(2) = 0.0
                                ' Type 13 gives five points (entries 0..9) and three angles in
                                ' degrees (entries 10..12). Points 1, 3 and 5 get unit tangents
                                ' from those angles. Points 2 and 4 get the chord between their
                                ' neighbours; for example, point 2 uses point 3 minus point 1.
                                Case TheCurveType = 13
                                    NumSpline1 += 1
                                    If NumSpline1 > TheCharObjNumBoundary Then
                                        ReDim Preserve ThisChar(ThisAscW).SplineObj(NumSpline1)
                                    End If
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).AdditionAttrib = tempValue
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).ColorDefault = TheColorRePro
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).FontDefault = TheFontRePro
                                    ThisChar(ThisAscW).NumSpline = NumSpline1
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).NumPoint = 5
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).NewSpline = False
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(5)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(5)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(5)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(5)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(5)
                                    ReDim ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(5)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(1) = ListLineInfo(0)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(2) = ListLineInfo(2)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(3) = ListLineInfo(4)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(4) = ListLineInfo(6)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xPt(5) = ListLineInfo(8)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(1) = ListLineInfo(1)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(2) = ListLineInfo(3)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(3) = ListLineInfo(5)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(4) = ListLineInfo(7)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yPt(5) = ListLineInfo(9)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(1) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(2) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(3) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(4) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zPt(5) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(1) = System.Math.Cos(PiDivBy180 * ListLineInfo(10))
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(2) = ListLineInfo(4) - ListLineInfo(0)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(3) = System.Math.Cos(PiDivBy180 * ListLineInfo(11))
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(4) = ListLineInfo(8) - ListLineInfo(4)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).xTan(5) = System.Math.Cos(PiDivBy180 * ListLineInfo(12))
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(1) = System.Math.Sin(PiDivBy180 * ListLineInfo(10))
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(2) = ListLineInfo(5) - ListLineInfo(1)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(3) = System.Math.Sin(PiDivBy180 * ListLineInfo(11))
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(4) = ListLineInfo(9) - ListLineInfo(5)
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).yTan(5) = System.Math.Sin(PiDivBy180 * ListLineInfo(12))
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(1) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(2) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(3) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(4) = 0.0
                                    ThisChar(ThisAscW).SplineObj(NumSpline1).zTan(5) = 0.0
                            End Select
                            '20170902
                            ThisChar(ThisAscW).NumPointBak = ThisChar(ThisAscW).NumPoint
                            ' The Bak counters copy the current counts after every record, so they
                            ' hold the final counts when the block ends.
                            ThisChar(ThisAscW).NumArcBak = ThisChar(ThisAscW).NumArc
                            ThisChar(ThisAscW).NumSplineBak = ThisChar(ThisAscW).NumSpline
                            ThisChar(ThisAscW).NumLineBak = ThisChar(ThisAscW).NumLine
                            '20170902
                            If LineInformationReader.StartsWith("IR") Then
                                ' Records starting "IR" or "OR" set the character's inner or outer
                                ' radius from the number after the prefix. Change has already seen
                                ' these lines above.
                                LineInformationReader = LineInformationReader.Substring(2)
                                ThisChar(ThisAscW).Radius_In = Val(LineInformationReader)
                            End If
                            If LineInformationReader.StartsWith("OR") Then
                                LineInformationReader = LineInformationReader.Substring(2)
                                ThisChar(ThisAscW).Radius_Out = Val(LineInformationReader)
                            End If
                        End While
                        ' Trims each array to its final count. Slot 0 is kept but unused, because
                        ' counting starts at 1.
                        ReDim Preserve ThisChar(ThisAscW).ArcObj(ThisChar(ThisAscW).NumArc)
                        ReDim Preserve ThisChar(ThisAscW).LineObj(ThisChar(ThisAscW).NumLine)
                        ReDim Preserve ThisChar(ThisAscW).PointObj(ThisChar(ThisAscW).NumPoint)
                        ReDim Preserve ThisChar(ThisAscW).SplineObj(ThisChar(ThisAscW).NumSpline)
                    Else
                        ' Verbose block: the character is the first one from column 22 of the
                        ' header, and height and width come from column 23 of the next two lines.
                        ' A height below 0.1 shows a message and stops the whole read; the Finally
                        ' block still closes the reader.
                        If LineInformationReader <> "" AndAlso LineInformationReader <> "SplineEnd" AndAlso InStr(LineInformationReader, "Start Letter Type", CompareMethod.Text) = 1 Then
                            ThisAscW = AscW(Mid(LineInformationReader, 22).Substring(0, 1))
                            ThisChar(ThisAscW).BeInput = True
                            ThisReady = True
                            LineInformationReader = TheLibReader.ReadLine()
                            ThisChar(ThisAscW).UnitHeigh = Val(Mid(LineInformationReader, 23))
                            If ThisChar(ThisAscW).UnitHeigh < 0.1 Then
                                MsgBox("字库中ASCII码为" & Format(ThisAscW, "") & "的字符" & ChrW(ThisAscW) & ",其高度过小或为零。程序必须关闭", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "严重出错")
                                Exit Sub
                            End If
                            ReDim ThisChar(ThisAscW).ArcObj(TheCharObjNumBoundary)
                            ReDim ThisChar(ThisAscW).LineObj(TheCharObjNumBoundary)
                            ReDim ThisChar(ThisAscW).PointObj(TheCharObjNumBoundary)
                            ReDim ThisChar(ThisAscW).SplineObj(TheCharObjNumBoundary)

                            LineInformationReader = TheLibReader.ReadLine()
                            ThisChar(ThisAscW).UnitWith = Val(Mid(LineInformationReader, 23))
                            ' The helper counters are shared module state and must be zero here so
                            ' that each letter's objects start at slot 1.
                            TheCharLineNum = 0
                            TheCharArcNum = 0
                            TheCharSplineNum = 0
                            ' The block must end with a line starting with "End Letter Type". The
                            ' loop also stops at the end of the file.
                            While LineInformationReader IsNot Nothing AndAlso (InStr(LineInformationReader, "End Letter Type", CompareMethod.Text) <> 1)
                                LineInformationReader = TheLibReader.ReadLine
                                ' An object header is followed by its type line. Select Case 1
                                ' picks the case whose InStr is 1, that is, the type line that
                                ' starts with that label. The chosen helper then reads the
                                ' object's fields up to the dashed separator.
                                If InStr(LineInformationReader, "Information on object", CompareMethod.Text) = 1 Then
                                    LineInformationReader = TheLibReader.ReadLine
                                    Select Case 1
                                        Case InStr(LineInformationReader, "Type                 Line", CompareMethod.Text)
                                            ReadLineObj(ThisChar, ThisAscW)
                                        Case InStr(LineInformationReader, "Type                 Arc", CompareMethod.Text)
                                            ReadArcObj(ThisChar, ThisAscW)
                                        Case InStr(LineInformationReader, "Type                 Spline", CompareMethod.Text)
                                            ReadSplineObj(ThisChar, ThisAscW)
                                    End Select
                                    '20170214
                                    ThisChar(ThisAscW).NumPointBak = ThisChar(ThisAscW).NumPoint
                                    ThisChar(ThisAscW).NumArcBak = ThisChar(ThisAscW).NumArc
                                    ThisChar(ThisAscW).NumSplineBak = ThisChar(ThisAscW).NumSpline
                                    ThisChar(ThisAscW).NumLineBak = ThisChar(ThisAscW).NumLine
                                    '20170214
                                End If
                            End While
                            ReDim Preserve ThisChar(ThisAscW).ArcObj(ThisChar(ThisAscW).NumArc)
                            ReDim Preserve ThisChar(ThisAscW).LineObj(ThisChar(ThisAscW).NumLine)
                            ReDim Preserve ThisChar(ThisAscW).PointObj(ThisChar(ThisAscW).NumPoint)
                            ReDim Preserve ThisChar(ThisAscW).SplineObj(ThisChar(ThisAscW).NumSpline)

                        End If
                    End If
                End If
            End While
            ' Close is also called in Finally; closing a StreamReader a second time has no further
            ' effect.
            TheLibReader.Close()
        Catch ex As Exception
            ' Any parse or I/O error ends the whole read, and the characters already stored are
            ' kept.
            MsgBox(ex.ToString())
        Finally
            If Not TheLibReader Is Nothing Then
                TheLibReader.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Finds an item by its displayed text, ignoring case, and returns the first match. When
    ''' nothing matches it returns 0, the same value as a match on the first item;
    ''' FindComBoxSelectIndexByItemName returns -1 instead.
    ''' </summary>
    Public Function GetComBoxSelectIndexByItemName(ByVal ThisComBox As ComboBox, ByVal ThisItemName As String) As Integer
        Dim Loop1 As Integer
        GetComBoxSelectIndexByItemName = 0
        For Loop1 = 0 To ThisComBox.Items.Count - 1
            If StrComp(ThisItemName, ThisComBox.GetItemText(ThisComBox.Items(Loop1)), CompareMethod.Text) = 0 Then
                GetComBoxSelectIndexByItemName = Loop1
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Same search as GetComBoxSelectIndexByItemName, but -1 tells the caller that no item matched.
    ''' </summary>
    Public Function FindComBoxSelectIndexByItemName(ByVal ThisComBox As ComboBox, ByVal ThisItemName As String) As Integer
        Dim Loop1 As Integer
        FindComBoxSelectIndexByItemName = -1
        For Loop1 = 0 To ThisComBox.Items.Count - 1
            If StrComp(ThisItemName, ThisComBox.GetItemText(ThisComBox.Items(Loop1)), CompareMethod.Text) = 0 Then
                FindComBoxSelectIndexByItemName = Loop1
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Looks up a library by LibName, ignoring case; an unknown name falls back to index 0.
    ''' ThisInsideFontLib must not be Nothing, since its Length is read.
    ''' </summary>
    Public Function GetInsideFontFibIndexByFontName(ByVal ThisInsideFontLib() As FontLibStruct, ByVal ThisLibName As String) As Integer
        Dim Loop1 As Integer
        GetInsideFontFibIndexByFontName = 0
        For Loop1 = 0 To ThisInsideFontLib.Length - 1
            If StrComp(ThisLibName, ThisInsideFontLib(Loop1).LibName, CompareMethod.Text) = 0 Then
                GetInsideFontFibIndexByFontName = Loop1
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Like GetInsideFontFibIndexByFontName, but returns -1 when no library has that name.
    ''' </summary>
    Public Function FindInsideFontFibIndexByFontName(ByVal ThisInsideFontLib() As FontLibStruct, ByVal ThisLibName As String) As Integer
        Dim Loop1 As Integer
        FindInsideFontFibIndexByFontName = -1
        For Loop1 = 0 To ThisInsideFontLib.Length - 1
            If StrComp(ThisLibName, ThisInsideFontLib(Loop1).LibName, CompareMethod.Text) = 0 Then
                FindInsideFontFibIndexByFontName = Loop1
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Rebuilds the list of font libraries from work part attributes. "InsideFontLibIndex" holds
    ''' the last library index, and each "InsideFontLibName_i" gives a name. A library is kept only
    ''' when "&lt;name&gt;_CenLineIndex" exists; kept libraries are packed from slot 0, and their
    ''' center line tags are resolved from "&lt;name&gt;_CenHndl_&lt;j&gt;". ThisIndex returns the
    ''' last packed slot or -1. The array keeps its full size, so slots after ThisIndex stay empty.
    ''' Any exception is swallowed.
    ''' </summary>
    Public Sub GetInsideFontLibrary(ByRef ThisIndex As Integer, ByRef InsideFontLib() As FontLibStruct)
        Dim IndexOnLine As Integer
        Dim FontLibNumOnLine As Integer = -1
        Try
            ThisIndex = -1
            ' Without the index attribute, InsideFontLib is left as it was and ThisIndex ends as
            ' -1.
            If TheWorkPart.HasUserAttribute("InsideFontLibIndex", NXObject.AttributeType.String, -1) Then
                ThisIndex = CInt(TheWorkPart.GetUserAttribute("InsideFontLibIndex", NXObject.AttributeType.String, -1).StringValue)
                If ThisIndex >= 0 Then
                    ReDim InsideFontLib(ThisIndex)
                    Dim ThisUserAttribute As String
                    For IndexOnLine = 0 To ThisIndex
                        ' If reading an attribute throws, the empty Catch skips the final
                        ' assignment, so ThisIndex keeps the stored index instead of the packed
                        ' slot.
                        ThisUserAttribute = TheWorkPart.GetUserAttribute("InsideFontLibName_" & IndexOnLine.ToString(), NXObject.AttributeType.String, -1).StringValue
                        If TheWorkPart.HasUserAttribute(ThisUserAttribute & "_CenLineIndex", NXObject.AttributeType.String, -1) Then
                            FontLibNumOnLine += 1
                            InsideFontLib(FontLibNumOnLine).LibName = ThisUserAttribute
                            InsideFontLib(FontLibNumOnLine).CenterLineIndex = CInt(TheWorkPart.GetUserAttribute(ThisUserAttribute & "_CenLineIndex", NXObject.AttributeType.String, -1).StringValue)
                            ' CenterLineIndex is a last index, so the tag array gets
                            ' CenterLineIndex + 1 slots.
                            ReDim InsideFontLib(FontLibNumOnLine).CenterLineTag(InsideFontLib(FontLibNumOnLine).CenterLineIndex)
                            For Loop_Line As Integer = 0 To InsideFontLib(FontLibNumOnLine).CenterLineIndex
                                ReadHandleStringInfo_From_Part(TheWorkPart, InsideFontLib(FontLibNumOnLine).CenterLineTag(Loop_Line), InsideFontLib(FontLibNumOnLine).LibName & "_CenHndl_" & Loop_Line.ToString)
                            Next
                        End If
                    Next
                End If
            End If
            ThisIndex = FontLibNumOnLine
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Resolves a list of objects recorded on ThisNXObject. "&lt;Title&gt;HandleIndex" gives the
    ''' last entry index, and each "&lt;Title&gt;Handle_&lt;i&gt;" holds a string. The text after
    ''' that string's last space is joined to "RM", TheDisplayPartName and a space to form the
    ''' handle for AskTagOfHandle. Only non-zero tags are packed from slot 0, and OutPutIndex ends
    ''' as the last packed slot, -1 if none. The array keeps TempIndex + 1 slots. Without the index
    ''' attribute, the array becomes Nothing.
    ''' </summary>
    Public Sub ReadHandleStringInfo_From_NXObject(ByVal ThisNXObject As NXObject, ByRef ThisOutPutObjTag() As Tag, ByRef OutPutIndex As Integer, ByVal ThisTitle As String)
        Dim TheFindIndex As Integer
        Dim TempStr1, TempStr2 As String
        Dim ThisTittle As String = ThisTitle & "Handle_"
        OutPutIndex = -1
        If ThisNXObject.HasUserAttribute(ThisTitle & "HandleIndex", NXObject.AttributeType.String, -1) = True Then
            Dim TempIndex As Integer = CInt(ThisNXObject.GetUserAttribute(ThisTitle & "HandleIndex", NXObject.AttributeType.String, -1).StringValue)
            ReDim ThisOutPutObjTag(TempIndex)
            For Loop1 As Integer = 0 To TempIndex
                ThisOutPutObjTag(Loop1) = 0
                TempStr1 = ThisNXObject.GetUserAttribute(ThisTittle & Loop1.ToString, NXObject.AttributeType.String, -1).StringValue
                ' LastIndexOf returns -1 when there is no space, and Substring(0) then keeps the
                ' whole string; for "A B C" only "C" is kept.
                TheFindIndex = TempStr1.LastIndexOf(" "c)
                TempStr1 = TempStr1.Substring(TheFindIndex + 1)
                TempStr2 = "RM" & TheDisplayPartName & " " & TempStr1
                Dim TheFoundTag As Tag = 0
                TheFoundTag = ufSess.Tag.AskTagOfHandle(TempStr2)
                If TheFoundTag <> 0 Then
                    OutPutIndex += 1
                    ThisOutPutObjTag(OutPutIndex) = TheFoundTag
                End If
            Next
        Else
            ThisOutPutObjTag = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Single-tag form for a part attribute. A missing attribute leaves ThisOutPutObjTag unchanged.
    ''' A present one sets it to 0 first, so an unresolved handle yields 0.
    ''' </summary>
    Public Sub ReadHandleStringInfo_From_Part(ByVal ThisPart As Part, ByRef ThisOutPutObjTag As Tag, ByVal ThisTitle As String)
        Dim TheFindIndex As Integer
        Dim TempStr1, TempStr2 As String
        If ThisPart.HasUserAttribute(ThisTitle, NXObject.AttributeType.String, -1) = True Then
            ThisOutPutObjTag = 0
            TempStr1 = ThisPart.GetUserAttribute(ThisTitle, NXObject.AttributeType.String, -1).StringValue
            TheFindIndex = TempStr1.LastIndexOf(" "c)
            TempStr1 = TempStr1.Substring(TheFindIndex + 1)
            TempStr2 = "RM" & TheDisplayPartName & " " & TempStr1
            Dim TheFoundTag As Tag = 0
            TheFoundTag = ufSess.Tag.AskTagOfHandle(TempStr2)
            If TheFoundTag <> 0 Then
                ThisOutPutObjTag = TheFoundTag
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the same handle string as ReadHandleStringInfo_From_Part. It also returns 0 when the
    ''' found object's status is not alive, such as a deleted object.
    ''' </summary>
    Public Function GetTagFromHandleStr(ByVal ThisHandleStr As String) As Tag
        Dim TheFindIndex As Integer
        Dim TempStr1, TempStr2 As String
        GetTagFromHandleStr = 0
        GetTagFromHandleStr = 0
        TempStr1 = ThisHandleStr
        TheFindIndex = TempStr1.LastIndexOf(" "c)
        TempStr1 = TempStr1.Substring(TheFindIndex + 1)
        TempStr2 = "RM" & TheDisplayPartName & " " & TempStr1
        GetTagFromHandleStr = ufSess.Tag.AskTagOfHandle(TempStr2)
        If ufSess.Obj.AskStatus(GetTagFromHandleStr) <> NXOpen.UF.UFConstants.UF_OBJ_ALIVE Then
            GetTagFromHandleStr = 0
        End If
    End Function

    ''' <summary>
    ''' Reads a string attribute from the session's current work part and returns "" when it is
    ''' absent. Callers that pass the result to Val get 0.
    ''' </summary>
    Public Function GetWorkAttribInfomation(ByVal ThisTitle As String) As String
        Dim ThisWorkPart As Part = TheSess.Parts.Work
        If ThisWorkPart.HasUserAttribute(ThisTitle, NXObject.AttributeType.String, -1) Then
            GetWorkAttribInfomation = ThisWorkPart.GetUserAttribute(ThisTitle, NXObject.AttributeType.String, -1).StringValue
        Else
            GetWorkAttribInfomation = ""
        End If
    End Function

    ''' <summary>
    ''' Loads the characters of the named library into InsideCharCurve. It first refreshes the
    ''' library list from the part, then clears every slot (tag 0, all indexes -1) and gives it the
    ''' part-level axis vectors, which stay zero when the part has no such attributes. Each center
    ''' line then fills the slot of its CharName's first character with the tag, the whole curve's
    ''' arc length, per-character axes and packed tag lists. An unknown library name falls back to
    ''' library 0.
    ''' </summary>
    Public Sub ReadTheInsideCharByFontNameOnLine(ByVal FontLibName As String, ByRef InsideCharCurve() As InsideCharCurveStruct)
        Dim Loop1 As Integer
        Dim Xt(2) As Double
        Dim Yt(2) As Double
        Dim FontLibNumber As Integer = -1
        GetInsideFontLibrary(TheInsideFontLibIndexOnLine, TheInsideFontLibOnLine)
        '为了保险起见，修改如下语句
        If TheWorkPart.HasUserAttribute("InsideFontLibWcs_Xx", NXObject.AttributeType.String, -1) Then
            ' Only the Xx attribute is tested. The other five are read with
            ' GetWorkAttribInfomation, which gives "" (and so Val 0) when one is missing.
            Xt(0) = Val(GetWorkAttribInfomation("InsideFontLibWcs_Xx"))
            Xt(1) = Val(GetWorkAttribInfomation("InsideFontLibWcs_Xy"))
            Xt(2) = Val(GetWorkAttribInfomation("InsideFontLibWcs_Xz"))
            Yt(0) = Val(GetWorkAttribInfomation("InsideFontLibWcs_Yx"))
            Yt(1) = Val(GetWorkAttribInfomation("InsideFontLibWcs_Yy"))
            Yt(2) = Val(GetWorkAttribInfomation("InsideFontLibWcs_Yz"))
        End If
        ' Every slot is reset because slots the library does not name must read as empty to
        ' WriteOutSideFontLib, which skips any slot with CenterLineTag 0.
        For Loop1 = 0 To TheWindowsCharUpBoundary
            InsideCharCurve(Loop1).CenterLineTag = 0
            InsideCharCurve(Loop1).PointIndex = -1
            InsideCharCurve(Loop1).LineIndex = -1
            InsideCharCurve(Loop1).ArcIndex = -1
            InsideCharCurve(Loop1).SplineIndex = -1
            InsideCharCurve(Loop1).Xx = Xt(0)
            InsideCharCurve(Loop1).Xy = Xt(1)
            InsideCharCurve(Loop1).Xz = Xt(2)
            InsideCharCurve(Loop1).Yx = Yt(0)
            InsideCharCurve(Loop1).Yy = Yt(1)
            InsideCharCurve(Loop1).Yz = Yt(2)
        Next
        Try
            If IsNothing(TheInsideFontLibOnLine) Then
                Exit Sub
            End If
            FontLibNumber = GetInsideFontFibIndexByFontName(TheInsideFontLibOnLine, FontLibName)
            Dim TheHandleIndex As Integer
            Dim TheObject As NXOpen.NXObject
            Dim TheCharName As String
            Dim TheIndex As Integer
            For Loop1 = 0 To TheInsideFontLibOnLine(FontLibNumber).CenterLineIndex
                TheObject = NXObjectManager.Get(TheInsideFontLibOnLine(FontLibNumber).CenterLineTag(Loop1))
                ' Each center line must carry a CharName attribute. Without it, GetUserAttribute
                ' throws into the outer Catch and the remaining center lines are not read.
                TheCharName = TheObject.GetUserAttribute("CharName", NXObject.AttributeType.String, -1).StringValue
                ' AscW takes the first character of the name, so that character decides the slot.
                ' A later center line with the same first character overwrites the earlier one's
                ' fields.
                TheIndex = AscW(TheCharName)
                InsideCharCurve(TheIndex).CharName = TheCharName

                InsideCharCurve(TheIndex).CenterLineTag = TheInsideFontLibOnLine(FontLibNumber).CenterLineTag(Loop1)
                ' Arc length is measured over the full parameter range 0 to 1, in part units.
                ufSess.Curve.AskArcLength(InsideCharCurve(TheIndex).CenterLineTag, 0.0#, 1.0#, ModlUnits.ModlUnitsPart, InsideCharCurve(TheIndex).CenterLineLen)
                ' Each of the six reads can throw on a missing attribute. The assignments made
                ' before it stay, and the rest keep the part-level defaults.
                Try
                    InsideCharCurve(TheIndex).Xx = Val(TheObject.GetUserAttribute("CharWcs_Xx", NXObject.AttributeType.String, -1).StringValue)
                    InsideCharCurve(TheIndex).Xy = Val(TheObject.GetUserAttribute("CharWcs_Xy", NXObject.AttributeType.String, -1).StringValue)
                    InsideCharCurve(TheIndex).Xz = Val(TheObject.GetUserAttribute("CharWcs_Xz", NXObject.AttributeType.String, -1).StringValue)
                    InsideCharCurve(TheIndex).Yx = Val(TheObject.GetUserAttribute("CharWcs_Yx", NXObject.AttributeType.String, -1).StringValue)
                    InsideCharCurve(TheIndex).Yy = Val(TheObject.GetUserAttribute("CharWcs_Yy", NXObject.AttributeType.String, -1).StringValue)
                    InsideCharCurve(TheIndex).Yz = Val(TheObject.GetUserAttribute("CharWcs_Yz", NXObject.AttributeType.String, -1).StringValue)
                Catch ex As Exception
                End Try
                ' The four lists are read in separate Try blocks, so a failure in one leaves the
                ' others intact. The failing list keeps its index at -1 or at the value the call
                ' had reached.
                Try
                    If TheObject.HasUserAttribute("PointHandleIndex", NXObject.AttributeType.String, -1) = True Then
                        TheHandleIndex = CInt(TheObject.GetUserAttribute("PointHandleIndex", NXObject.AttributeType.String, -1).StringValue)
                        ' This value is overwritten by the call below, which resets the index to
                        ' -1 and then counts only the handles that resolve.
                        InsideCharCurve(TheIndex).PointIndex = TheHandleIndex
                        ReadHandleStringInfo_From_NXObject(TheObject, InsideCharCurve(TheIndex).PointTag, InsideCharCurve(TheIndex).PointIndex, "PointCurve")
                    End If
                Catch ex As Exception
                End Try
                Try
                    If TheObject.HasUserAttribute("LineHandleIndex", NXObject.AttributeType.String, -1) = True Then
                        TheHandleIndex = CInt(TheObject.GetUserAttribute("LineHandleIndex", NXObject.AttributeType.String, -1).StringValue)
                        InsideCharCurve(TheIndex).LineIndex = TheHandleIndex
                        ReadHandleStringInfo_From_NXObject(TheObject, InsideCharCurve(TheIndex).LineTag, InsideCharCurve(TheIndex).LineIndex, "LineCurve")
                    End If
                Catch ex As Exception
                End Try
                Try
                    If TheObject.HasUserAttribute("ArcHandleIndex", NXObject.AttributeType.String, -1) = True Then
                        TheHandleIndex = CInt(TheObject.GetUserAttribute("ArcHandleIndex", NXObject.AttributeType.String, -1).StringValue)
                        InsideCharCurve(TheIndex).ArcIndex = TheHandleIndex
                        ReadHandleStringInfo_From_NXObject(TheObject, InsideCharCurve(TheIndex).ArcTag, InsideCharCurve(TheIndex).ArcIndex, "ArcCurve")
                    End If
                Catch ex As Exception
                End Try
                Try
                    If TheObject.HasUserAttribute("SplineHandleIndex", NXObject.AttributeType.String, -1) = True Then
                        TheHandleIndex = CInt(TheObject.GetUserAttribute("SplineHandleIndex", NXObject.AttributeType.String, -1).StringValue)
                        InsideCharCurve(TheIndex).SplineIndex = TheHandleIndex
                        ReadHandleStringInfo_From_NXObject(TheObject, InsideCharCurve(TheIndex).SplineTag, InsideCharCurve(TheIndex).SplineIndex, "SplineCurve")
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            ' An exception outside the inner blocks, for instance from NXObjectManager.Get, stops
            ' the remaining center lines and is shown.
            MsgBox(ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Writes the characters in InsideCharCurve to ThisLibFileName in the compact format that
    ''' ReadOutFontLibrary reads, as UTF-16. The file starts with the slant angle of the first
    ''' character found, then one block per character in code order. Each block holds "\" and the
    ''' character, its width, point, line and arc records, the GRIP output for its splines, and a
    ''' "$" line. The space gets only a width, and a space block with ThisSpaceWidth is added at the
    ''' end when no slot 32 exists.
    ''' </summary>
    Public Sub WriteOutSideFontLib(ByVal ThisLibFileName As String, ByVal AutoCharWidth As Boolean, ByVal ThisSpaceWidth As Double, ByVal ThisSpaceChar As String, ByRef InsideCharCurve() As InsideCharCurveStruct)
        Dim TheChar As String
        Dim TheLength As Double
        Dim Loop1, Loop2, Loop3, Loop4, Loop5 As Integer
        Dim TheFontPath As String = TheVBtoGripPathName
        Dim VectorStruct1(2), VectorStruct2(2), VectorStruct3(2) As Double
        Dim UFCurveLineStruct As UFCurve.Line
        Dim Arc_cPt_and_Dist_for_PointB_PointE(2) As Double
        Dim Left_and_Right_X As Double
        Dim The_Angle As Double
        Dim Vector_vec_X As Double
        Dim The_Arc_ATOn As Boolean

        Dim TheColorReproAuxText As String
        ' The nine auxiliary text colors are copied once. A curve whose NX color equals one of
        ' them is tagged "_1" to "_9" in that order; any other color is written as its own RGB.
        Dim ThisAuxTextFillColor As Integer = TheAuxTextFillColor
        Dim ThisAuxTextColor1 As Integer = TheAuxTextColor1
        Dim ThisAuxTextColor2 As Integer = TheAuxTextColor2
        Dim ThisAuxTextColor3 As Integer = TheAuxTextColor3
        Dim ThisAuxTextColor4 As Integer = TheAuxTextColor4
        Dim ThisAuxTextColor5 As Integer = TheAuxTextColor5
        Dim ThisAuxTextColor6 As Integer = TheAuxTextColor6
        Dim ThisAuxTextColor7 As Integer = TheAuxTextColor7
        Dim ThisAuxTextColor8 As Integer = TheAuxTextColor8

        ' Scratch arrays for one character's splines, reused for each character as SplineObjNum
        ' restarts at -1. Each has index 0 to 99999.
        Dim SplineObjOutPut(99999) As Curve
        Dim SplineLineTypeOutPut(99999) As Double
        Dim SplineColorOutPut_NX_Color(99999) As Double
        Dim SplineColorOutPut_RGB_R(99999) As Integer
        Dim SplineColorOutPut_RGB_G(99999) As Integer
        Dim SplineColorOutPut_RGB_B(99999) As Integer
        Dim SplineReadNXColor As Integer = -1
        Dim SplineReadFont As Integer = 1
        Dim SplineReadColorName As String = "Red"
        Dim SplineReadRGBLightValues(2) As Double
        Dim SplineReadRGBLightValuesI(2) As Integer
        Dim SplineReadLayer As Double
        '2017/03/27
        Dim CsysTgid As Tag = NXOpen.Tag.Null
        Dim CurrentWcsTag As Tag = NXOpen.Tag.Null
        Dim WorldCsysTag As Tag = NXOpen.Tag.Null
        Dim CsysOrigin(2) As Double
        ' The current WCS is saved so Finally can restore it. Its orientation matrix is reused for
        ' the temporary csys placed at each character.
        Call ufSess.Csys.AskWcs(CurrentWcsTag)
        Call ufSess.Csys.AskCsysInfo(CurrentWcsTag, WorldCsysTag, CsysOrigin)
        '2017/03/27


        Dim RepresentsANumber As Double
        Dim SpaceCharColor, SpaceCharFont As String
        Dim The_Length As Double
        Dim SpaceReady As Boolean = False
        Dim HasReadSlantAngle As Boolean = False
        Dim ThePartSlantAngleString As String = "0.0"

        Dim TheLibWriter As System.IO.StreamWriter
        Dim TheFileWriter As System.IO.StreamWriter
        Dim TempStr As String = ""
        Dim TempStr1 As String
        Dim ObjectTextTempStr As String

        Dim SplineObjNum As Integer
        ' Created before the Try, so a failure to open the file goes straight to the caller. False
        ' overwrites any existing file.
        TheLibWriter = New System.IO.StreamWriter(ThisLibFileName, False, System.Text.Encoding.Unicode)
        Try
            UFCurveLineStruct = Nothing
            SpaceReady = False

            ' Prefix for the names given to spline curves below: the SetNowTimeString text and
            ' "FNT", followed later by the character code, the spline number and the tag.
            ObjectTextTempStr = SetNowTimeString() & "FNT"

            ' Characters are written in code order from 0 to TheWindowsCharUpBoundary, skipping
            ' slots with CenterLineTag 0.
            For Loop1 = 0 To TheWindowsCharUpBoundary
                If InsideCharCurve(Loop1).CenterLineTag <> 0 Then

                    ' Only the first character with a center line supplies the slant angle, "0.0"
                    ' by default, which is written once as the first line.
                    If HasReadSlantAngle = False Then
                        HasReadSlantAngle = True
                        Dim ThisCharNXObject As NXObject
                        ThisCharNXObject = NXObjectManager.Get(InsideCharCurve(Loop1).CenterLineTag)
                        If ThisCharNXObject.HasUserAttribute("CharSlantAngle", NXObject.AttributeType.String, -1) Then
                            ThePartSlantAngleString = ThisCharNXObject.GetUserAttribute("CharSlantAngle", NXObject.AttributeType.String, -1).StringValue
                        End If
                        TheLibWriter.WriteLine("CharSlantAngle/" + ThePartSlantAngleString)
                    End If

                    TempStr1 = ObjectTextTempStr + Loop1.ToString
                    TheChar = ChrW(Loop1)

                    ' The width written for a character is the arc length of its center line.
                    ufSess.Curve.AskArcLength(InsideCharCurve(Loop1).CenterLineTag, 0.0#, 1.0#, ModlUnits.ModlUnitsPart, TheLength)
                    ' AskCurvePt with 0.5 supplies the new origin, and the temporary csys with the
                    ' saved orientation becomes the WCS. MapACS_to_WCS, called on every coordinate
                    ' below, therefore works against a WCS at this character's center line.
                    Call AskCurvePt(InsideCharCurve(Loop1).CenterLineTag, 0.5, CsysOrigin)
                    Call ufSess.Csys.CreateTempCsys(CsysOrigin, WorldCsysTag, CsysTgid)
                    Call ufSess.Csys.SetWcs(CsysTgid)

                    ' Code 32 is the space: only its width is written, followed by "$ ", with no
                    ' geometry.
                    If Loop1 = 32 Then
                        TheLibWriter.WriteLine("\ " & vbCrLf & TheLength.ToString(System.Globalization.CultureInfo.InvariantCulture) & vbCrLf + "$ ")
                        SpaceReady = True
                    Else
                        ' Tolerance handed on through FontCharInfo.txt: TheLineTolearnce when
                        ' UseCustomTolearnce is set, otherwise NX's modeling distance tolerance.
                        Dim TheAskDistanceTolerane As Double
                        If UseCustomTolearnce Then
                            TheAskDistanceTolerane = TheLineTolearnce
                        Else
                            ufSess.Modl.AskDistanceTolerance(NX_Tolerance)
                            TheAskDistanceTolerane = NX_Tolerance
                        End If
                        TheLibWriter.WriteLine("\" + TheChar)
                        Dim TheCenterLineObject As NXObject
                        TheCenterLineObject = NXObjectManager.Get(InsideCharCurve(Loop1).CenterLineTag)
                        ' A center line of length 0.5 or less gives a zero width only when its
                        ' CharWidth_0_ID attribute contains "true", in any letter case. Otherwise
                        ' the measured length is kept.
                        If TheLength <= 0.5 Then
                            If TheCenterLineObject.HasUserAttribute("CharWidth_0_ID", NXObject.AttributeType.String, -1) AndAlso TheCenterLineObject.GetUserAttribute("CharWidth_0_ID", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true") Then
                                TheLength = 0.0#
                            End If
                        End If
                        ' The reader parses these numbers with Val, which always expects a point
                        ' as the decimal separator.
                        TheLibWriter.WriteLine(TheLength.ToString(System.Globalization.CultureInfo.InvariantCulture))

                        Try

                            ' SplineObjNum counts this character's splines from -1. After the
                            ' loop, SplineObjNum + 1 is the count written below, and -1 means no
                            ' splines, in which case GRIP is not run.
                            SplineObjNum = -1

                            ' Point records are "x,y" with no suffix, so they read back with color
                            ' 0 and font 1.
                            For Loop2 = 0 To InsideCharCurve(Loop1).PointIndex
                                ufSess.Curve.AskPointData(InsideCharCurve(Loop1).PointTag(Loop2), VectorStruct2)
                                Call MapACS_to_WCS(VectorStruct2)
                                TheLibWriter.WriteLine(VectorStruct2(0).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + VectorStruct2(1).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture))
                            Next
                            For Loop4 = 0 To InsideCharCurve(Loop1).LineIndex
                                ' The nine auxiliary colors are tested in a fixed order and the
                                ' first equal one wins. It gives the tag "_1" to "_9", the
                                ' matching stored RGB text and the line font.
                                Call AskCurveColorFont(InsideCharCurve(Loop1).LineTag(Loop4), SplineReadNXColor, SplineReadFont)
                                If ThisAuxTextFillColor = SplineReadNXColor Then
                                    TheColorReproAuxText = "_1" & TheColor_RGB_Str1 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor1 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_2" & TheColor_RGB_Str2 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor2 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_3" & TheColor_RGB_Str3 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor3 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_4" & TheColor_RGB_Str4 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor4 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_5" & TheColor_RGB_Str5 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor5 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_6" & TheColor_RGB_Str6 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor6 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_7" & TheColor_RGB_Str7 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor7 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_8" & TheColor_RGB_Str8 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor8 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_9" & TheColor_RGB_Str9 & "|" & SplineReadFont.ToString
                                Else
                                    ' Any other color is written with tag "_0" and its own RGB as
                                    ' "_0/R|G|B|font". Each fraction times 255 is converted to
                                    ' Integer by rounding, so 0.5 gives 127.5 and then 128.
                                    ufSess.Disp.AskColor(SplineReadNXColor, 0, SplineReadColorName, SplineReadRGBLightValues)
                                    SplineReadRGBLightValuesI(0) = 255 * SplineReadRGBLightValues(0)
                                    SplineReadRGBLightValuesI(1) = 255 * SplineReadRGBLightValues(1)
                                    SplineReadRGBLightValuesI(2) = 255 * SplineReadRGBLightValues(2)
                                    TheColor_RGB_Str0 = "/" & SplineReadRGBLightValuesI(0).ToString & "|" & SplineReadRGBLightValuesI(1).ToString & "|" & SplineReadRGBLightValuesI(2).ToString & "|" & SplineReadFont.ToString
                                    TheColorReproAuxText = "_0" & TheColor_RGB_Str0
                                End If
                                ' Endpoints are read in absolute coordinates and converted with
                                ' MapACS_to_WCS before writing. Only x and y are written, so z is
                                ' dropped.
                                ufSess.Curve.AskLineData(InsideCharCurve(Loop1).LineTag(Loop4), UFCurveLineStruct)
                                Call MapACS_to_WCS(UFCurveLineStruct.start_point)
                                Call MapACS_to_WCS(UFCurveLineStruct.end_point)
                                TheLibWriter.WriteLine(UFCurveLineStruct.start_point(0).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + UFCurveLineStruct.start_point(1).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + UFCurveLineStruct.end_point(0).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + UFCurveLineStruct.end_point(1).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + TheColorReproAuxText)
                            Next
                            For Loop3 = 0 To InsideCharCurve(Loop1).ArcIndex
                                ' GetArcDateToWCS returns a point and three values. The record is
                                ' written as value 0, point x, point y, value 1, value 2, which
                                ' puts the point where the reader's type 5 case takes the center.
                                Call GetArcDateToWCS(InsideCharCurve(Loop1).ArcTag(Loop3), VectorStruct1, Arc_cPt_and_Dist_for_PointB_PointE(0), Arc_cPt_and_Dist_for_PointB_PointE(1), Arc_cPt_and_Dist_for_PointB_PointE(2))
                                Call AskCurveColorFont(InsideCharCurve(Loop1).ArcTag(Loop3), SplineReadNXColor, SplineReadFont)
                                If ThisAuxTextFillColor = SplineReadNXColor Then
                                    TheColorReproAuxText = "_1" & TheColor_RGB_Str1 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor1 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_2" & TheColor_RGB_Str2 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor2 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_3" & TheColor_RGB_Str3 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor3 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_4" & TheColor_RGB_Str4 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor4 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_5" & TheColor_RGB_Str5 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor5 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_6" & TheColor_RGB_Str6 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor6 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_7" & TheColor_RGB_Str7 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor7 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_8" & TheColor_RGB_Str8 & "|" & SplineReadFont.ToString
                                ElseIf ThisAuxTextColor8 = SplineReadNXColor Then
                                    TheColorReproAuxText = "_9" & TheColor_RGB_Str9 & "|" & SplineReadFont.ToString
                                Else
                                    ufSess.Disp.AskColor(SplineReadNXColor, 0, SplineReadColorName, SplineReadRGBLightValues)
                                    SplineReadRGBLightValuesI(0) = 255 * SplineReadRGBLightValues(0)
                                    SplineReadRGBLightValuesI(1) = 255 * SplineReadRGBLightValues(1)
                                    SplineReadRGBLightValuesI(2) = 255 * SplineReadRGBLightValues(2)
                                    TheColor_RGB_Str0 = "/" & SplineReadRGBLightValuesI(0).ToString & "|" & SplineReadRGBLightValuesI(1).ToString & "|" & SplineReadRGBLightValuesI(2).ToString & "|" & SplineReadFont.ToString
                                    TheColorReproAuxText = "_0" & TheColor_RGB_Str0
                                End If
                                TheLibWriter.WriteLine(Arc_cPt_and_Dist_for_PointB_PointE(0).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + VectorStruct1(0).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + VectorStruct1(1).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + Arc_cPt_and_Dist_for_PointB_PointE(1).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + "," + Arc_cPt_and_Dist_for_PointB_PointE(2).ToString(FormatStrInsideFont, System.Globalization.CultureInfo.InvariantCulture) + TheColorReproAuxText)
                            Next
                            ' Splines are not written directly. Each is stored in the output
                            ' arrays with its fill type (0 for an unmatched color, 1 to 9 for the
                            ' auxiliary colors), its RGB when the type is 0, and its font. It is
                            ' then given a name built from TempStr1, its number and the tag.
                            For Loop5 = 0 To InsideCharCurve(Loop1).SplineIndex
                                SplineObjNum = SplineObjNum + 1
                                SplineObjOutPut(SplineObjNum) = NXObjectManager.Get(InsideCharCurve(Loop1).SplineTag(Loop5))
                                TempStr = TempStr1 + SplineObjNum.ToString

                                Call AskCurveColorFont(InsideCharCurve(Loop1).SplineTag(Loop5), SplineReadNXColor, SplineReadFont)
                                ' Despite the array name, this slot receives the curve's line
                                ' font, which Call_Grip_Program_By_step passes on as ThisFont.
                                SplineColorOutPut_NX_Color(SplineObjNum) = SplineReadFont
                                If ThisAuxTextFillColor = SplineReadNXColor Then
                                    TempStr = TempStr & "_1"
                                    SplineLineTypeOutPut(SplineObjNum) = 1.0#
                                ElseIf ThisAuxTextColor1 = SplineReadNXColor Then
                                    TempStr = TempStr & "_2"
                                    SplineLineTypeOutPut(SplineObjNum) = 2.0#
                                ElseIf ThisAuxTextColor2 = SplineReadNXColor Then
                                    TempStr = TempStr & "_3"
                                    SplineLineTypeOutPut(SplineObjNum) = 3.0#
                                ElseIf ThisAuxTextColor3 = SplineReadNXColor Then
                                    TempStr = TempStr & "_4"
                                    SplineLineTypeOutPut(SplineObjNum) = 4.0#
                                ElseIf ThisAuxTextColor4 = SplineReadNXColor Then
                                    TempStr = TempStr & "_5"
                                    SplineLineTypeOutPut(SplineObjNum) = 5.0#
                                ElseIf ThisAuxTextColor5 = SplineReadNXColor Then
                                    TempStr = TempStr & "_6"
                                    SplineLineTypeOutPut(SplineObjNum) = 6.0#
                                ElseIf ThisAuxTextColor6 = SplineReadNXColor Then
                                    TempStr = TempStr & "_7"
                                    SplineLineTypeOutPut(SplineObjNum) = 7.0#
                                ElseIf ThisAuxTextColor7 = SplineReadNXColor Then
                                    TempStr = TempStr & "_8"
                                    SplineLineTypeOutPut(SplineObjNum) = 8.0#
                                ElseIf ThisAuxTextColor8 = SplineReadNXColor Then
                                    TempStr = TempStr & "_9"
                                    SplineLineTypeOutPut(SplineObjNum) = 9.0#
                                Else
                                    TempStr = TempStr & "_0"
                                    SplineLineTypeOutPut(SplineObjNum) = 0.0#
                                    ufSess.Disp.AskColor(SplineReadNXColor, 0, SplineReadColorName, SplineReadRGBLightValues)
                                    SplineColorOutPut_RGB_R(SplineObjNum) = 255 * SplineReadRGBLightValues(0)
                                    SplineColorOutPut_RGB_G(SplineObjNum) = 255 * SplineReadRGBLightValues(1)
                                    SplineColorOutPut_RGB_B(SplineObjNum) = 255 * SplineReadRGBLightValues(2)
                                End If

                                ' Example: character code 65, spline 0 and a color equal to
                                ' ThisAuxTextColor3 give the name ending "FNT650_4".
                                ufSess.Obj.SetName(InsideCharCurve(Loop1).SplineTag(Loop5), TempStr)
                            Next
                            ' FontCharInfo.txt is rewritten for each character with five lines:
                            ' the character ("grammer" in place of a comma), its width, the spline
                            ' count, the tolerance and "0". It is written before the GRIP run
                            ' starts.
                            TheFileWriter = New IO.StreamWriter(TheFontPath + "\FontCharInfo.txt", False, System.Text.Encoding.Default)
                            If TheChar = "," Then
                                TheFileWriter.WriteLine("grammer")
                            Else
                                TheFileWriter.WriteLine(TheChar)
                            End If
                            ' Unlike the library file, these values use the current culture, so
                            ' the decimal separator here follows system settings.
                            TheFileWriter.WriteLine(TheLength.ToString)
                            TheFileWriter.WriteLine((SplineObjNum + 1).ToString)
                            TheFileWriter.WriteLine(TheAskDistanceTolerane.ToString)
                            TheFileWriter.WriteLine("0")
                            TheFileWriter.Close()
                            ' The previous output is deleted first, so a run that writes nothing
                            ' cannot append another character's data.
                            If System.IO.File.Exists(TheFontPath + "\GripFontForVB.txt") Then
                                System.IO.File.Delete(TheFontPath + "\GripFontForVB.txt")
                            End If
                            If SplineObjNum > 99999 Then
                                MsgBox("字符的曲线数量过多！请联系作者解决。", vbExclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                                Exit Sub
                            ElseIf SplineObjNum >= 0 Then
                                ' The GRIP output file is copied into the library unchanged, after
                                ' the arc records and before the closing "$" line.
                                Call Call_Grip_Program_By_step(SplineObjNum, SplineObjOutPut, SplineLineTypeOutPut, SplineColorOutPut_RGB_R, SplineColorOutPut_RGB_G, SplineColorOutPut_RGB_B, SplineColorOutPut_NX_Color)
                                Dim ThisReaderToWriter As System.IO.StreamReader = Nothing
                                ' If the GRIP run leaves no output file, opening it throws. The
                                ' inner Catch then writes this character's closing "$" line.
                                ThisReaderToWriter = New System.IO.StreamReader(TheFontPath + "\GripFontForVB.txt", System.Text.Encoding.Default)
                                TheLibWriter.Write(ThisReaderToWriter.ReadToEnd())
                                ThisReaderToWriter.Close()
                            End If

                            TheLibWriter.WriteLine("$" + TheChar)
                            ' ThisSpaceWidth is ByVal, so this update only changes the width used
                            ' for the space block written at the end of this call.
                            If AutoCharWidth And StrComp(TheChar, ThisSpaceChar, CompareMethod.Binary) = 0 Then
                                ThisSpaceWidth = TheLength
                            End If
                        Catch ex As Exception
                            ' On any error for this character, its block is still closed with "$"
                            ' so the reader finds the end of the block.
                            TheLibWriter.WriteLine("$" + TheChar)
                        End Try

                    End If
                End If
            Next
            ' Added only when no character had code 32. ThisSpaceWidth may have been replaced by
            ' the width of ThisSpaceChar.
            If Not SpaceReady Then
                TheLibWriter.WriteLine("\ " & vbCrLf & ThisSpaceWidth.ToString(System.Globalization.CultureInfo.InvariantCulture) & vbCrLf & "$ ")
            End If
            '输出空格
            TheLibWriter.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Restores the WCS saved at entry, even after an error or the early Exit Sub.
            ufSess.Csys.SetWcs(CurrentWcsTag)
            If TheLibWriter IsNot Nothing Then
                TheLibWriter.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Runs one of four GRIP programs on a character's splines. The arrays are padded to the bound
    ''' of the smallest size class that holds ThisOutPutIndex (999, 4999, 9999 or 99999), and the
    ''' program for that class is chosen. Padding slots repeat curve 0 with fill type 0, font 1 and
    ''' color 128 per channel. Example: 1500 splines give ThisOutPutIndex 1499, bound 4999 and the
    ''' _b program, with slots 1500 to 4999 padded.
    ''' </summary>
    Private Sub Call_Grip_Program_By_step(ByVal ThisOutPutIndex As Integer, ByVal ThisGripObj() As Curve, ByVal FillType() As Double, ByVal ThisGripSplineColor_rgb_R() As Integer, ByVal ThisGripSplineColor_rgb_G() As Integer, ByVal ThisGripSplineColor_rgb_B() As Integer, ByVal ThisFont() As Double)
        Dim TempInterger, LoopIndex, LoopIndex1 As Integer
        Dim ThisColor_Rgb_r(), ThisColor_Rgb_g(), ThisColor_Rgb_b() As Double
        Dim TheGripIndex As Integer
        Select Case True
            Case ThisOutPutIndex <= 999
                TempInterger = 999
                ' ReDim Preserve on these ByVal parameters makes new arrays for this call only;
                ' the caller's arrays keep their size.
                ReDim Preserve ThisGripObj(TempInterger), FillType(TempInterger), ThisFont(TempInterger)
                TheGripIndex = 0
            Case ThisOutPutIndex > 999 And ThisOutPutIndex <= 4999
                TempInterger = 4999
                ReDim Preserve ThisGripObj(TempInterger), FillType(TempInterger), ThisFont(TempInterger)
                TheGripIndex = 1
            Case ThisOutPutIndex > 4999 And ThisOutPutIndex <= 9999
                TempInterger = 9999
                ReDim Preserve ThisGripObj(TempInterger), FillType(TempInterger), ThisFont(TempInterger)
                TheGripIndex = 2
            Case ThisOutPutIndex > 9999 And ThisOutPutIndex <= 99999
                TempInterger = 99999
                ReDim Preserve ThisGripObj(TempInterger), FillType(TempInterger), ThisFont(TempInterger)
                TheGripIndex = 3
            Case Else
                MsgBox("字符中曲线数量过多！超过了10万条，如果确实需要超过10万条曲线，请联系作者放开数量限制。")
                Exit Sub
        End Select
        Try
            ' Sets a fixed string attribute on the work part before the run; a failure to set it
            ' is ignored.
            TheAttribInfo.Title = "FASTFONTSCALE_TELVIZO1990"
            TheAttribInfo.StringValue = "1.0"
            TheWorkPart.SetUserAttribute(TheAttribInfo, Update.Option.Later)
        Catch ex As Exception
        End Try
        ' Slots after the last real spline get curve 0, fill type 0 and font 1. With one spline
        ' and bound 999, slots 1 to 999 repeat that spline.
        If ThisOutPutIndex < TempInterger Then
            For LoopIndex = ThisOutPutIndex + 1 To TempInterger
                ThisGripObj(LoopIndex) = ThisGripObj(0)
                FillType(LoopIndex) = 0
                ThisFont(LoopIndex) = 1
            Next
        End If

        ' Colors per slot: fill type 0 uses the spline's own RGB, and types 1 to 9 take the entry
        ' of TheColor_Rgb_R, _G and _B at that type. Padding slots get 128 in each channel.
        ReDim ThisColor_Rgb_r(TempInterger), ThisColor_Rgb_g(TempInterger), ThisColor_Rgb_b(TempInterger)
        For LoopIndex = 0 To TempInterger
            If LoopIndex <= ThisOutPutIndex Then
                ' FillType holds whole numbers 0 to 9, so the Integer conversion gives the table
                ' index directly.
                LoopIndex1 = FillType(LoopIndex)
                If LoopIndex1 = 0 Then
                    ThisColor_Rgb_r(LoopIndex) = ThisGripSplineColor_rgb_R(LoopIndex)
                    ThisColor_Rgb_g(LoopIndex) = ThisGripSplineColor_rgb_G(LoopIndex)
                    ThisColor_Rgb_b(LoopIndex) = ThisGripSplineColor_rgb_B(LoopIndex)
                Else
                    ThisColor_Rgb_r(LoopIndex) = TheColor_Rgb_R(LoopIndex1)
                    ThisColor_Rgb_g(LoopIndex) = TheColor_Rgb_G(LoopIndex1)
                    ThisColor_Rgb_b(LoopIndex) = TheColor_Rgb_B(LoopIndex1)
                End If
            Else
                ThisColor_Rgb_r(LoopIndex) = &H80
                ThisColor_Rgb_g(LoopIndex) = &H80
                ThisColor_Rgb_b(LoopIndex) = &H80
            End If
        Next

        ' The GRIP program receives six arrays in this order: curves, fill types, red, green, blue
        ' and fonts. Each has TempInterger + 1 entries.
        Dim inputs(5) As Object
        Dim outputs(1) As Object

        inputs(0) = ThisGripObj
        inputs(1) = FillType
        inputs(2) = ThisColor_Rgb_r
        inputs(3) = ThisColor_Rgb_g
        inputs(4) = ThisColor_Rgb_b
        inputs(5) = ThisFont

        Try
            Select Case TheGripIndex
                Case 0
                    ' Programs are looked up under The_UGII_BASE_DIR_Path. An error from the run
                    ' is shown, and WriteOutSideFontLib then tries to read whatever output file
                    ' exists.
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path + "\ValroNo\ArcText\createfontdataforvb_a.grx", inputs)
                Case 1
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path + "\ValroNo\ArcText\createfontdataforvb_b.grx", inputs)
                Case 2
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path + "\ValroNo\ArcText\createfontdataforvb_c.grx", inputs)
                Case Else
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path + "\ValroNo\ArcText\createfontdataforvb_d.grx", inputs)
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    '从NXObject中读取Handle
    Public Sub ReadOneHandleStringInfo_From_NXObject(ByVal ThisNXObject As NXObject, ByRef ThisOutPutObjTag As Tag, ByVal ThisTitle As String)
        ' Resolves one handle string stored in attribute ThisTitle. When the last "_" comes after
        ' the last space, the text between them is the handle and the part after "_" is ignored
        ' here. Otherwise the text after the last space is used. The tag is 0 when the attribute
        ' is missing or the object is not alive. Exceptions are not caught and reach the caller.
        Dim TheFindIndex, TheFindIndex1 As Integer
        Dim TempStr1, TempStr2, TempStr3 As String
        If ThisNXObject.HasUserAttribute(ThisTitle, NXObject.AttributeType.String, -1) = True Then
            TempStr1 = ThisNXObject.GetUserAttribute(ThisTitle, NXObject.AttributeType.String, -1).StringValue
            TheFindIndex = TempStr1.LastIndexOf(" "c)
            TheFindIndex1 = TempStr1.LastIndexOf("_"c)
            ' For "a b_3" the space is at 1 and the "_" at 3, so the handle is "b". For "a_b c"
            ' the "_" comes first, so the handle is "c".
            If TheFindIndex1 < TheFindIndex Then
                TempStr1 = TempStr1.Substring(TheFindIndex + 1)
            Else
                TempStr2 = TempStr1.Substring(0, TheFindIndex1)
                TempStr3 = TempStr1.Substring(TheFindIndex1 + 1)
                TheFindIndex1 = TempStr2.LastIndexOf(" "c)
                TempStr1 = TempStr2.Substring(TheFindIndex1 + 1)
            End If
            TempStr2 = "RM" & TheDisplayPartName & " " & TempStr1
            ThisOutPutObjTag = ufSess.Tag.AskTagOfHandle(TempStr2)
            If ufSess.Obj.AskStatus(ThisOutPutObjTag) <> NXOpen.UF.UFConstants.UF_OBJ_ALIVE Then
                ThisOutPutObjTag = 0
            End If
        Else
            ThisOutPutObjTag = 0
        End If

    End Sub
    '从NXObjectTag中读取Handle
    Public Sub ReadOneHandleStringInfo_From_NXObject(ByVal ThisNXObjectTag As Tag, ByRef ThisOutPutObjTag As Tag, ByVal ThisTitle As String, ByRef CharLineIndex As Integer)
        ' Tag form of the same parsing, which also returns the number after the "_" in
        ' CharLineIndex, 0 when there is none. Both outputs start at 0. Any exception, from a
        ' non-numeric suffix, a string with neither space nor "_", or the lookup, resets both to
        ' 0.
        Dim TheFindIndex, TheFindIndex1 As Integer
        Dim TempStr1, TempStr2, TempStr3 As String
        Dim TheNXOjectTag As NXObject = NXObjectManager.Get(ThisNXObjectTag)
        CharLineIndex = 0
        ThisOutPutObjTag = 0
        Try
            If TheNXOjectTag.HasUserAttribute(ThisTitle, NXObject.AttributeType.String, -1) = True Then
                TempStr1 = TheNXOjectTag.GetUserAttribute(ThisTitle, NXObject.AttributeType.String, -1).StringValue
                TheFindIndex = TempStr1.LastIndexOf(" "c)
                TheFindIndex1 = TempStr1.LastIndexOf("_"c)
                If TheFindIndex1 < TheFindIndex Then
                    TempStr1 = TempStr1.Substring(TheFindIndex + 1)
                Else
                    TempStr2 = TempStr1.Substring(0, TheFindIndex1)
                    TempStr3 = TempStr1.Substring(TheFindIndex1 + 1)
                    TheFindIndex = TempStr2.LastIndexOf(" "c)
                    TempStr1 = TempStr2.Substring(TheFindIndex + 1)
                    ' For "a b_3" CharLineIndex becomes 3. For "a b_" the suffix is empty and it
                    ' stays 0.
                    If TempStr3 <> "" Then
                        CharLineIndex = CInt(TempStr3)
                    End If
                End If
                TempStr2 = "RM" & TheDisplayPartName & " " & TempStr1
                ThisOutPutObjTag = ufSess.Tag.AskTagOfHandle(TempStr2)
                If ufSess.Obj.AskStatus(ThisOutPutObjTag) <> NXOpen.UF.UFConstants.UF_OBJ_ALIVE Then
                    ThisOutPutObjTag = 0
                End If
            End If
        Catch ex As Exception
            CharLineIndex = 0
            ThisOutPutObjTag = 0
        End Try
    End Sub
    ''' <summary>
    ''' NXObject form of the previous overload. Its Catch resets only the tag, so a CharLineIndex
    ''' already parsed is kept when the lookup then throws.
    ''' </summary>
    Public Sub ReadOneHandleStringInfo_From_NXObject(ByVal ThisNXObject As NXObject, ByRef ThisOutPutObjTag As Tag, ByVal ThisTitle As String, ByRef CharLineIndex As Integer)
        Dim TheFindIndex, TheFindIndex1 As Integer
        Dim TempStr1, TempStr2, TempStr3 As String
        CharLineIndex = 0
        ThisOutPutObjTag = 0
        Try
            If ThisNXObject.HasUserAttribute(ThisTitle, NXObject.AttributeType.String, -1) = True Then
                TempStr1 = ThisNXObject.GetUserAttribute(ThisTitle, NXObject.AttributeType.String, -1).StringValue
                TheFindIndex = TempStr1.LastIndexOf(" "c)
                TheFindIndex1 = TempStr1.LastIndexOf("_"c)
                If TheFindIndex1 < TheFindIndex Then
                    TempStr1 = TempStr1.Substring(TheFindIndex + 1)
                Else
                    TempStr2 = TempStr1.Substring(0, TheFindIndex1)
                    TempStr3 = TempStr1.Substring(TheFindIndex1 + 1)
                    TheFindIndex = TempStr2.LastIndexOf(" "c)
                    TempStr1 = TempStr2.Substring(TheFindIndex + 1)
                    If TempStr3 <> "" Then
                        CharLineIndex = CInt(TempStr3)
                    End If
                End If
                TempStr2 = "RM" & TheDisplayPartName & " " & TempStr1
                ThisOutPutObjTag = ufSess.Tag.AskTagOfHandle(TempStr2)
                If ufSess.Obj.AskStatus(ThisOutPutObjTag) <> NXOpen.UF.UFConstants.UF_OBJ_ALIVE Then
                    ThisOutPutObjTag = 0
                End If
            End If
        Catch ex As Exception
            ThisOutPutObjTag = 0
        End Try
    End Sub
    ''' <summary>
    ''' Same conversion as GetTagFromHandleStr, but an exception, for example from a Nothing string,
    ''' returns 0 instead of reaching the caller.
    ''' </summary>
    Public Function ChangeHandleStringToTag(ByVal ThisHandleString As String) As Tag
        Dim TempStr1, TempStr2 As String
        Dim TheFindIndex As Integer
        Try
            TheFindIndex = ThisHandleString.LastIndexOf(" "c)
            TempStr1 = ThisHandleString.Substring(TheFindIndex + 1)
            TempStr2 = "RM" & TheDisplayPartName & " " & TempStr1
            ChangeHandleStringToTag = ufSess.Tag.AskTagOfHandle(TempStr2)
            If ufSess.Obj.AskStatus(ChangeHandleStringToTag) <> NXOpen.UF.UFConstants.UF_OBJ_ALIVE Then
                ChangeHandleStringToTag = 0
            End If
        Catch ex As Exception
            ChangeHandleStringToTag = 0
        End Try
    End Function
End Module
