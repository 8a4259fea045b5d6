' Persists a "|"-separated list of file patterns to an ini file and reads it back, and parses
' "key=value" text into the TheCombinChar table. It also wraps NX interactive prompts for objects,
' points, vectors and single curves, locking UG access before each prompt and unlocking it in
' Finally. It switches highlighting on and off for module-level arrays such as ugCurve,
' CamSelectedPartObj and TheTireSideFace, each walked from 0 up to an inclusive last index. It
' writes a hand-off file pair and builds compact timestamp strings. ReadLastDeleteFile and
' SaveDeleteFile share TempFilePatternToDelete and the "TempFilePatternToDelete/a|b" line format,
' so each reads what the other writes.
Option Compare Text
Option Strict Off
Imports System
Imports System.IO
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpenUI

Partial Module gate


    Public Sub ReadLastDeleteFile()
        Dim LastDeleteFileName As String
        LastDeleteFileName = IniFilePath + "\iniFile\LastDeleteFile.ini"

        If File.Exists(LastDeleteFileName) Then
            Dim TempStr As String
            Dim reader As StreamReader = Nothing
            reader = New StreamReader(LastDeleteFileName, System.Text.Encoding.Default)
            Do Until reader.EndOfStream
                Dim LineStr As String = reader.ReadLine()
                ' IndexOf returns -1 when there is no "/", so the +1 makes Substring start at 0
                ' and the whole line is kept.
                TempStr = LineStr.Substring(LineStr.IndexOf("/") + 1)

                If (LineStr.IndexOf("TempFilePatternToDelete/") >= 0) Then
                    Dim ValueArray() As String
                    Dim SubLen, i As Integer
                    ValueArray = TempStr.Split("|")
                    SubLen = ValueArray.Length - 1
                    ' Split always returns at least one element, so a value with no "|" becomes a
                    ' one-element array.
                    If SubLen >= 0 Then
                        ReDim TempFilePatternToDelete(SubLen)
                        For i = 0 To SubLen
                            TempFilePatternToDelete(i) = ValueArray(i)
                        Next
                    End If
                End If
            Loop
            reader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the ini file with a single line that ReadLastDeleteFile can parse. For
    ''' {"a","b","c"}, LenOfFileNam is 2, the loop adds "a|b|", and the last element is appended
    ''' without a trailing separator. It expects TempFilePatternToDelete to hold at least one
    ''' element.
    ''' </summary>
    Public Sub SaveDeleteFile()
        Dim i, LenOfFileNam As Integer
        Dim tempStr As String = ""
        Dim Writer As New StreamWriter(IniFilePath + "\iniFile\LastDeleteFile.ini", False, System.Text.Encoding.Default)
        LenOfFileNam = TempFilePatternToDelete.Length - 1
        For i = 0 To LenOfFileNam - 1
            tempStr = tempStr + TempFilePatternToDelete(i) + "|"
        Next
        tempStr = tempStr + TempFilePatternToDelete(LenOfFileNam)
        Writer.WriteLine("TempFilePatternToDelete/" + tempStr)
        Writer.Close()
    End Sub

    ''' <summary>
    ''' Fills TheCombinChar from text lines such as "ab = x y", which gives CombinChar "ab" and
    ''' AllInOne "xy" because all spaces are removed. With "a=b=c" only "a" and "b" are used. Empty
    ''' input leaves TheCombinChar untouched.
    ''' </summary>
    Public Sub CreateCombinChar(ByVal InputString As String)
        Dim InputLines() As String, i As Integer
        Dim ValueArray(1) As String
        If InputString <> "" Then
            InputString = InputString.Replace(vbCrLf, vbLf)
            ' A single Replace pass merges pairs only, so three consecutive line feeds still leave
            ' one blank line.
            InputString = InputString.Replace(vbLf & vbLf, vbLf)
            ' Trailing CR and LF characters are trimmed in turn so that no empty final element is
            ' produced by the split.
            InputString = InputString.TrimEnd(vbCr)
            InputString = InputString.TrimEnd(vbLf)
            InputString = InputString.TrimEnd(vbCr)
            InputLines = InputString.Split(vbLf)
            ' The table is sized to the line count. Entries for skipped or malformed lines keep
            ' their default values at their own index.
            ReDim TheCombinChar(InputLines.Length - 1)
            For i = 0 To InputLines.Length - 1
                InputLines(i) = InputLines(i).Replace(" ", "")
                ' The first blank line ends parsing, and every later line is ignored.
                If InputLines(i) = "" Then Exit For
                ValueArray = InputLines(i).Split("=")
                If ValueArray.Length < 2 Then Continue For
                If (ValueArray(0) = "" Or ValueArray(1) = "") Then Continue For
                TheCombinChar(i).CombinChar = ValueArray(0)
                TheCombinChar(i).AllInOne = ValueArray(1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Prompts for one object in the work part and returns it through selectedObject, even when the
    ''' user backs out. The result is False on Cancel, Back or any exception. The UG lock taken here
    ''' is released in Finally on every path.
    ''' </summary>
    Public Function ClassSelectSub(ByVal ThisMessage As String, ByRef selectedObject As NXOpen.NXObject, ByRef helpPoint As NXOpen.Point3d) As Boolean
        Dim title As String = ThisMessage + " - 对话框"
        Dim scope As Selection.SelectionScope = Selection.SelectionScope.WorkPart
        Dim resp As Selection.Response
        Dim selectobj As TaggedObject = Nothing
        Try
            ClassSelectSub = False
            ufSess.UI.LockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            ufSess.UI.SetStatus(ThisMessage)
            resp = TheNXOpen_UI.SelectionManager.SelectTaggedObject(ThisMessage, title, scope, True, False, selectobj, helpPoint)
            ufSess.UI.SetStatus(ThisMessage)
            selectedObject = selectobj
            ClassSelectSub = True
            If resp = Selection.Response.Cancel Or resp = Selection.Response.Back Then ClassSelectSub = False
        Catch ex As Exception
            ClassSelectSub = False
        Finally
            ufSess.UI.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
        End Try
    End Function


    ''' <summary>
    ''' ThisPtValue is read and returned in WCS coordinates. It is mapped to ACS so the point
    ''' constructor shows it as the default, then the picked point is mapped back. The result
    ''' depends only on whether a point tag came back. An exception leaves the tag 0 and so returns
    ''' False.
    ''' </summary>
    Public Function SelectWcsPosition(ByVal ThisMessage As String, ByRef ThisPtValue() As Double) As Boolean
        Dim ThisTag As NXOpen.Tag = Nothing
        Dim state As Integer
        ufSess.UI.LockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
        Try
            MapWCS_to_ACS(ThisPtValue)
            ufSess.UI.SetStatus(ThisMessage)
            ufSess.UI.PointConstruct(ThisMessage, PointSturctBase_Method, ThisTag, ThisPtValue, state)
            ufSess.UI.SetStatus(ThisMessage)
            MapACS_to_WCS(ThisPtValue)
        Catch ex As Exception
        Finally
            ufSess.UI.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            If ThisTag = 0 Then
                SelectWcsPosition = False
            Else
                SelectWcsPosition = True
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same as SelectWcsPosition, but the default and the result stay in absolute coordinates with
    ''' no mapping.
    ''' </summary>
    Public Function SelectAcsPosition(ByVal ThisMessage As String, ByRef ThisValue() As Double) As Boolean
        Dim ThisTag As NXOpen.Tag = Nothing
        Dim state As Integer
        ufSess.UI.LockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
        Try
            ufSess.UI.SetStatus(ThisMessage)
            ufSess.UI.PointConstruct(ThisMessage, PointSturctBase_Method, ThisTag, ThisValue, state)
            ufSess.UI.SetStatus(ThisMessage)
        Catch ex As Exception
        Finally
            ufSess.UI.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            If ThisTag = 0 Then
                SelectAcsPosition = False
            Else
                SelectAcsPosition = True
            End If
        End Try
    End Function

    ''' <summary>
    ''' Asks for a vector and returns it as a unit vector in ThisVect, which needs at least three
    ''' elements. Any dialog state other than 2 returns False and leaves ThisVect unchanged.
    ''' </summary>
    Public Function SelectVector(ByVal MessageStr As String, ByRef ThisVect() As Double) As Boolean
        Dim vect(2) As Double
        Dim point(2) As Double
        Dim state As Integer
        SelectVector = False
        Try
            ufSess.UI.LockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            ufSess.UI.SetStatus(MessageStr)
            ufSess.UI.SpecifyVector(MessageStr, 13, 1, point, vect, state)
            ufSess.UI.SetStatus(MessageStr)
            If state <> 2 Then
                SelectVector = False
                ufSess.UI.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
                Exit Function
            End If
            ' Both arrays go through MapACS_to_WCS, and their difference is formed before UnitVect
            ' normalises it.
            point(0) = 100 * point(0) + vect(0)
            point(1) = 100 * point(1) + vect(1)
            point(2) = 100 * point(2) + vect(2)
            MapACS_to_WCS(point)
            MapACS_to_WCS(vect)
            ThisVect(0) = point(0) - vect(0)
            ThisVect(1) = point(1) - vect(1)
            ThisVect(2) = point(2) - vect(2)
            UnitVect(ThisVect)
            SelectVector = True
        Catch ex As Exception


        Finally
            ufSess.UI.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
        End Try
    End Function

    ''' <summary>
    ''' Writes the path held in TheSystemTempFilePath into SendArcTextPath.txt, then writes ThisName
    ''' into the file at that path. Both writes overwrite existing content.
    ''' </summary>
    Public Sub WriteSendFile(ByVal ThisName As String)
        Dim SendFileName As String
        SendFileName = ArcText_Temp_Dir + "\SendArcTextPath.txt"
        Dim ThisStreamWriter As New StreamWriter(SendFileName, False, System.Text.Encoding.Default)
        ThisStreamWriter.WriteLine(TheSystemTempFilePath)
        ThisStreamWriter.Close()

        Dim NewTBWriter As New StreamWriter(TheSystemTempFilePath, False, System.Text.Encoding.Default)
        NewTBWriter.WriteLine(ThisName)
        NewTBWriter.Close()
    End Sub

    ''' <summary>
    ''' Applies HiLight to tags 0 through ThisIndex inclusive. Nothing happens if ThisIndex is
    ''' negative or the first tag is the null tag. An exception such as an index past the array end
    ''' is swallowed, and tags already processed keep their new state.
    ''' </summary>
    Public Sub SetHighLightDefinedCurve(ByRef ThisCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal HiLight As Integer)
        Dim i As Integer
        Try
            If ThisIndex < 0 Then Exit Sub
            If (ThisCurve(0)) = 0 Then Exit Sub
            For i = 0 To ThisIndex
                ufSess.Disp.SetHighlight(ThisCurve(i), HiLight)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub SetHighLightDefinedCurve(ByRef ThisCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal HiLightID As Boolean)
        Dim i As Integer, ThisStateID As Integer
        ' Maps True to 1 and False to 0, then behaves like the Integer overload.
        If HiLightID = True Then ThisStateID = 1 Else ThisStateID = 0
        Try
            If ThisIndex < 0 Then Exit Sub
            If (ThisCurve(0)) = 0 Then Exit Sub
            For i = 0 To ThisIndex
                ufSess.Disp.SetHighlight(ThisCurve(i), ThisStateID)
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Unhighlights ugCurve(0..ugCurveNum), which is module state shared with HighLightLastCurve.
    ''' It returns early when the count is negative, the array is Nothing, or the first tag is 0.
    ''' </summary>
    Public Sub UnHighLightLastCurve()
        Dim i As Integer
        Try
            If ugCurveNum < 0 Then Exit Sub
            If ugCurve Is Nothing Then Exit Sub
            If (ugCurve(0)) = 0 Then Exit Sub
            For i = 0 To ugCurveNum
                ufSess.Disp.SetHighlight(ugCurve(i), UFConstants.UF_DISP_UNHIGHLIGHT)
            Next
        Catch ex As Exception

        End Try

    End Sub

    Public Sub UnHighLightDefinedCurve(ByRef ThisCurve() As NXOpen.Tag, ByVal ThisIndex As Integer)
        Dim i As Integer
        Try
            If ThisIndex < 0 Then Exit Sub
            If (ThisCurve(0)) = 0 Then Exit Sub
            For i = 0 To ThisIndex
                ufSess.Disp.SetHighlight(ThisCurve(i), UFConstants.UF_DISP_UNHIGHLIGHT)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reverses UnHighLightLastCurve over the same ugCurve range.
    ''' </summary>
    Public Sub HighLightLastCurve()
        Dim i As Integer
        If ugCurveNum < 0 Then Exit Sub
        If (ugCurve(0)) = 0 Then Exit Sub
        Try
            For i = 0 To ugCurveNum
                ufSess.Disp.SetHighlight(ugCurve(i), UFConstants.UF_DISP_HIGHLIGHT)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each CamSelectedPartObj entry up to CamSelectedPartNum is cast to DisplayableObject. A
    ''' failed cast or a Nothing entry ends the loop silently.
    ''' </summary>
    Public Sub UnHighLightLastCamPart()
        Dim i As Integer
        Try
            If CamSelectedPartNum < 0 Then Exit Sub
            For i = 0 To CamSelectedPartNum
                CType(CamSelectedPartObj(i), NXOpen.DisplayableObject).Unhighlight()
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Highlights the same CamSelectedPartObj range that UnHighLightLastCamPart clears.
    ''' </summary>
    Public Sub HighLightLastCamPart()
        Dim i As Integer
        If CamSelectedPartNum < 0 Then Exit Sub
        Try
            For i = 0 To CamSelectedPartNum
                CType(CamSelectedPartObj(i), NXOpen.DisplayableObject).Highlight()
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the CAM part routines, applied to TheTireSideFace(0..TheTireSideFaceIndex).
    ''' </summary>
    Public Sub UnHighLightLastHzkPart()
        Dim i As Integer
        Try
            If TheTireSideFaceIndex < 0 Then Exit Sub
            For i = 0 To TheTireSideFaceIndex
                CType(TheTireSideFace(i), NXOpen.DisplayableObject).Unhighlight()
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub HighLightLastHzkPart()
        Dim i As Integer
        If TheTireSideFaceIndex < 0 Then Exit Sub
        Try
            For i = 0 To TheTireSideFaceIndex
                CType(TheTireSideFace(i), NXOpen.DisplayableObject).Highlight()
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds yyMMddHHmmss plus two more digits from the milliseconds scaled by 0.1 and rounded by
    ''' Format. For example, 456 ms becomes 45.6, shown as "46", and 999 ms becomes 99.9, shown as
    ''' "100". Years before 2000 keep all four digits.
    ''' </summary>
    Public Function SetNowTimeString() As String
        Dim TempStr As String = ""
        Dim SetNowYear As Integer
        Dim ThisNow As System.DateTime = System.DateTime.Now
        SetNowYear = ThisNow.Year
        If SetNowYear >= 2000 Then SetNowYear = SetNowYear - 2000
        Dim StrYear As String = Format(SetNowYear, "00")
        TempStr = StrYear + Format(ThisNow.Month, "00") + Format(ThisNow.Day, "00")
        TempStr = TempStr + Format(ThisNow.Hour, "00") + Format(ThisNow.Minute, "00") + Format(ThisNow.Second, "00") + Format(System.Math.Round(0.1 * ThisNow.Millisecond, 2), "00")
        SetNowTimeString = TempStr
    End Function

    ''' <summary>
    ''' Same layout as SetNowTimeString, but the milliseconds are padded to three digits. This gives
    ''' 15 characters for years 2000 to 2099.
    ''' </summary>
    Public Function SetNowLongTimeString() As String
        Dim TempStr As String = ""
        Dim SetNowYear As Integer
        Dim ThisNow As System.DateTime = System.DateTime.Now
        SetNowYear = ThisNow.Year
        If SetNowYear >= 2000 Then SetNowYear = SetNowYear - 2000
        Dim StrYear As String = Format(SetNowYear, "00")
        TempStr = StrYear + Format(ThisNow.Month, "00") + Format(ThisNow.Day, "00")
        TempStr = TempStr + Format(ThisNow.Hour, "00") + Format(ThisNow.Minute, "00") + Format(ThisNow.Second, "00") + Format(ThisNow.Millisecond, "000")
        SetNowLongTimeString = TempStr
    End Function

    ''' <summary>
    ''' Limits selection to lines, splines and the listed circle and conic subtypes through six mask
    ''' triples. The result is True only when SelectSingleObj reports ObjectSelected.
    ''' </summary>
    Public Function SelectSingleCurve(ByVal messageStr As String, ByRef ThisCurveObj As TaggedObject) As Boolean
        Dim rsp As Selection.Response
        Dim ThisBool As Boolean
        ThisBool = False

        Dim ThisMaskTriple(5) As Selection.MaskTriple
        ThisMaskTriple(0).Type = UFConstants.UF_line_type
        ThisMaskTriple(0).Subtype = 0
        ThisMaskTriple(0).SolidBodySubtype = 0

        ThisMaskTriple(1).Type = UFConstants.UF_circle_type
        ThisMaskTriple(1).Subtype = 2
        ThisMaskTriple(1).SolidBodySubtype = 0

        ThisMaskTriple(2).Type = UFConstants.UF_spline_type
        ThisMaskTriple(2).Subtype = 0
        ThisMaskTriple(2).SolidBodySubtype = 0

        ThisMaskTriple(3).Type = UFConstants.UF_conic_type
        ThisMaskTriple(3).Subtype = 2
        ThisMaskTriple(3).SolidBodySubtype = 0

        ThisMaskTriple(4).Type = UFConstants.UF_conic_type
        ThisMaskTriple(4).Subtype = 4
        ThisMaskTriple(4).SolidBodySubtype = 0

        ThisMaskTriple(5).Type = UFConstants.UF_conic_type
        ThisMaskTriple(5).Subtype = 3
        ThisMaskTriple(5).SolidBodySubtype = 0

        rsp = SelectSingleObj(messageStr + "对话框", messageStr, ThisBool, ThisMaskTriple, ThisCurveObj)

        If rsp = Selection.Response.ObjectSelected Then
            SelectSingleCurve = True
        Else
            SelectSingleCurve = False
        End If
    End Function

End Module
