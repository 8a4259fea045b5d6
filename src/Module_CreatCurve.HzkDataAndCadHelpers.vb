' Keeps one working set of hole-block (HZK) parameters in HZK_Data_Now and Radius_HZK_Now, and
' swaps it with eleven stored slots picked by HZK_Data_Index: slot 0 is HZK_Data_All and Radius_0,
' and slots 1 to 10 are HZK_Data_Local(0..9) with Radius_1..Radius_10. All swaps go through the
' field-by-field copy in Trans_TwoHZK_Date, and IniTheHzk fills a record with default values. The
' rest are helpers: pulling characters of one colour out of a RichTextBox, parsing comma-separated
' numbers, simplifying selected NX curves and deleting the originals, highlighting tags, matching
' an RGB value to an AutoCAD colour index, and case-insensitive name lookups in AutoCAD or ZWCAD
' documents. Option Compare Text makes the "=" and InStr string comparisons in this module
' case-insensitive.
Option Compare Text

Imports System.Math
Imports NXOpen
Imports NXOpen.Annotations
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.GeometricUtilities
Imports NXOpen.GeometricUtilities.SmartVoxelEnums
Imports NXOpen.Positioning

Partial Module Module_CreatCurve

    ''' <summary>
    ''' Copies each parameter from HZK1 into HZK2 by assignment; HZK1 is only read, even though it
    ''' is passed ByRef. Only the fields written here travel between slots, so a new field of
    ''' HZK_Struct needs its own line here to survive a save or load.
    ''' </summary>
    Public Sub Trans_TwoHZK_Date(ByRef HZK1 As HZK_Struct, ByRef HZK2 As HZK_Struct)
        HZK2.Hzk_Name = HZK1.Hzk_Name
        HZK2.HzkDefaultLayerID = HZK1.HzkDefaultLayerID
        HZK2.HzkLayer = HZK1.HzkLayer
        HZK2.Type = HZK1.Type
        HZK2.ArcLengthOfCenLine = HZK1.ArcLengthOfCenLine
        HZK2.Width = HZK1.Width
        HZK2.ArcLengthOfCenLine_Bak = HZK1.ArcLengthOfCenLine_Bak
        HZK2.Width_Bak = HZK1.Width_Bak
        HZK2.CornerRadius = HZK1.CornerRadius
        HZK2.CornerRadius2 = HZK1.CornerRadius2
        HZK2.Left_Right_Angle = HZK1.Left_Right_Angle
        HZK2.BoundaryCount = HZK1.BoundaryCount
        HZK2.BoundaryOffset = HZK1.BoundaryOffset
        HZK2.RadiusDelat = HZK1.RadiusDelat
        HZK2.AngleDelat = HZK1.AngleDelat
        HZK2.ArcLenDelat = HZK1.ArcLenDelat
        HZK2.UseArcLenDelat = HZK1.UseArcLenDelat
        HZK2.DrawCenterLine = HZK1.DrawCenterLine
        HZK2.CenterLineExten = HZK1.CenterLineExten
        HZK2.CenterRadius = HZK1.CenterRadius
        HZK2.ArcArrayNum = HZK1.ArcArrayNum
        HZK2.ArcArrayLen = HZK1.ArcArrayLen
        HZK2.FixedType = HZK1.FixedType
        HZK2.FixedLength = HZK1.FixedLength
        HZK2.Hzk_AutoUpd = HZK1.Hzk_AutoUpd
        HZK2.AutoHZK = HZK1.AutoHZK
        HZK2.UseHZKAutoNormalScale = HZK1.UseHZKAutoNormalScale
        HZK2.VirtualHzk = HZK1.VirtualHzk
        HZK2.AutoHZK_RadiusAdd = HZK1.AutoHZK_RadiusAdd
        HZK2.HzkThickType = HZK1.HzkThickType
        HZK2.HzkThickValue = HZK1.HzkThickValue
        HZK2.BandWidth = HZK1.BandWidth
        HZK2.HoleTipDepth = HZK1.HoleTipDepth
        HZK2.HoleThreadDepth = HZK1.HoleThreadDepth
        HZK2.HoleDalbezoLinkDepth = HZK1.HoleDalbezoLinkDepth
        HZK2.HoleDia = HZK1.HoleDia
        HZK2.HoleSinkDia = HZK1.HoleSinkDia
        HZK2.HoleBoltIndex = HZK1.HoleBoltIndex
        HZK2.BoltChmf = HZK1.BoltChmf
        HZK2.BoltDia = HZK1.BoltDia
        HZK2.BoltHeadDia = HZK1.BoltHeadDia
        HZK2.BoltHeadLen = HZK1.BoltHeadLen
        HZK2.BoltHead_chmR = HZK1.BoltHead_chmR
        HZK2.BoltMRad = HZK1.BoltMRad
        HZK2.Bolt_Len = HZK1.Bolt_Len
        HZK2.Bolt_sLen = HZK1.Bolt_sLen
        HZK2.Bolt_WorkLen = HZK1.Bolt_WorkLen
        HZK2.HoleNumManu = HZK1.HoleNumManu
        HZK2.HoleDiaManu = HZK1.HoleDiaManu
        HZK2.HoleBoltToDraw = HZK1.HoleBoltToDraw
        HZK2.CreateNormalHzk = HZK1.CreateNormalHzk
        HZK2.NormalHzkDepth = HZK1.NormalHzkDepth
        HZK2.NormalHzkBotBoltLen = HZK1.NormalHzkBotBoltLen
        HZK2.NormalHzkBotBoltWidth = HZK1.NormalHzkBotBoltWidth
        HZK2.NormalHzkBotBoltDepth = HZK1.NormalHzkBotBoltDepth
        HZK2.NormalHzkBotFaceType = HZK1.NormalHzkBotFaceType
        HZK2.NormalHzkBotBoltPos = HZK1.NormalHzkBotBoltPos
        HZK2.NormalHzkBotDepthType = HZK1.NormalHzkBotDepthType
        HZK2.NormalHzkBotShapType = HZK1.NormalHzkBotShapType
        HZK2.NormalHzkBotHoleDiameter = HZK1.NormalHzkBotHoleDiameter

        HZK2.HzkLayer = HZK1.HzkLayer
        HZK2.HoleNumCount = HZK1.HoleNumCount
        HZK2.HoleEndDist = HZK1.HoleEndDist
        HZK2.HoleAddDist = HZK1.HoleAddDist
        HZK2.HoleMove = HZK1.HoleMove
        HZK2.HzkToLine = HZK1.HzkToLine
        HZK2.DrawQiCao = HZK1.DrawQiCao
        HZK2.DrawDalbezoQiCao = HZK1.DrawDalbezoQiCao
        HZK2.VentFixedType = HZK1.VentFixedType
        HZK2.VentSideWidth = HZK1.VentSideWidth
        HZK2.VentSlotWidth = HZK1.VentSlotWidth
        HZK2.DrawDalbezoSection = HZK1.DrawDalbezoSection
        HZK2.GetDalbezoSectionData = HZK1.GetDalbezoSectionData
        HZK2.OffsetSideDistance = HZK1.OffsetSideDistance
        HZK2.AutoOffsetSideID = HZK1.AutoOffsetSideID
        HZK2.HoleAddUsed = HZK1.HoleAddUsed
        HZK2.AutoHZK_CenLenAdd = HZK1.AutoHZK_CenLenAdd
        HZK2.FullCircleDia = HZK1.FullCircleDia
        HZK2.ChangeTheMainFormVisible = HZK1.ChangeTheMainFormVisible
    End Sub

    ''' <summary>
    ''' Saves the working set into the slot chosen by HZK_Data_Index. Index 0 writes HZK_Data_All
    ''' and Radius_0, and index n from 1 to 10 writes HZK_Data_Local(n-1) and Radius_n; for example,
    ''' index 3 fills HZK_Data_Local(2) and Radius_3. Any other index matches no Case and saves
    ''' nothing.
    ''' </summary>
    Public Sub Transform_HZK_Date_ByIndex_NowToLocal()
        Select Case HZK_Data_Index
            Case 0
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_All)
                Radius_0 = Radius_HZK_Now

            Case 1
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(0))
                Radius_1 = Radius_HZK_Now

            Case 2
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(1))
                Radius_2 = Radius_HZK_Now

            Case 3
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(2))
                Radius_3 = Radius_HZK_Now

            Case 4
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(3))
                Radius_4 = Radius_HZK_Now

            Case 5
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(4))
                Radius_5 = Radius_HZK_Now

            Case 6
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(5))
                Radius_6 = Radius_HZK_Now

            Case 7
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(6))
                Radius_7 = Radius_HZK_Now

            Case 8
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(7))
                Radius_8 = Radius_HZK_Now

            Case 9
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(8))
                Radius_9 = Radius_HZK_Now

            Case 10
                Trans_TwoHZK_Date(HZK_Data_Now, HZK_Data_Local(9))
                Radius_10 = Radius_HZK_Now
        End Select
    End Sub

    ''' <summary>
    ''' Reverse of the slot mapping above: the slot's data and its Radius_N are loaded back into
    ''' HZK_Data_Now and Radius_HZK_Now.
    ''' </summary>
    Public Sub Transform_Local_To_Now()
        ' The slot index works as in the save routine above, so an index outside 0 to 10 leaves
        ' HZK_Data_Now and Radius_HZK_Now unchanged.
        Select Case HZK_Data_Index
            Case 0
                Trans_TwoHZK_Date(HZK_Data_All, HZK_Data_Now)
                Radius_HZK_Now = Radius_0

            Case 1
                Trans_TwoHZK_Date(HZK_Data_Local(0), HZK_Data_Now)
                Radius_HZK_Now = Radius_1

            Case 2
                Trans_TwoHZK_Date(HZK_Data_Local(1), HZK_Data_Now)
                Radius_HZK_Now = Radius_2

            Case 3
                Trans_TwoHZK_Date(HZK_Data_Local(2), HZK_Data_Now)
                Radius_HZK_Now = Radius_3

            Case 4
                Trans_TwoHZK_Date(HZK_Data_Local(3), HZK_Data_Now)
                Radius_HZK_Now = Radius_4

            Case 5
                Trans_TwoHZK_Date(HZK_Data_Local(4), HZK_Data_Now)
                Radius_HZK_Now = Radius_5

            Case 6
                Trans_TwoHZK_Date(HZK_Data_Local(5), HZK_Data_Now)
                Radius_HZK_Now = Radius_6

            Case 7
                Trans_TwoHZK_Date(HZK_Data_Local(6), HZK_Data_Now)
                Radius_HZK_Now = Radius_7

            Case 8
                Trans_TwoHZK_Date(HZK_Data_Local(7), HZK_Data_Now)
                Radius_HZK_Now = Radius_8

            Case 9
                Trans_TwoHZK_Date(HZK_Data_Local(8), HZK_Data_Now)
                Radius_HZK_Now = Radius_9

            Case 10
                Trans_TwoHZK_Date(HZK_Data_Local(9), HZK_Data_Now)
                Radius_HZK_Now = Radius_10
        End Select
    End Sub

    ''' <summary>
    ''' Writes a full default parameter set into ThisHZK, overwriting whatever it held.
    ''' </summary>
    Public Sub IniTheHzk(ByRef ThisHZK As HZK_Struct)
        ThisHZK.Hzk_Name = "活字块"
        ThisHZK.HzkDefaultLayerID = True
        ThisHZK.HzkLayer = 1
        ThisHZK.Type = 0
        ThisHZK.ArcLengthOfCenLine = 90
        ThisHZK.Width = 30
        ' The _Bak values start equal to ArcLengthOfCenLine and Width (90 and 30), so a fresh
        ' record begins with its backups in step with its live values.
        ThisHZK.ArcLengthOfCenLine_Bak = 90
        ThisHZK.Width_Bak = 30
        ThisHZK.CornerRadius = 5
        ThisHZK.CornerRadius2 = 5
        ThisHZK.Left_Right_Angle = 0
        ThisHZK.BoundaryCount = 1
        ThisHZK.BoundaryOffset = -0.8
        ThisHZK.RadiusDelat = "0.0"
        ThisHZK.AngleDelat = 0
        ThisHZK.ArcLenDelat = "0.0"
        ThisHZK.UseArcLenDelat = True
        ThisHZK.DrawCenterLine = False
        ThisHZK.CenterLineExten = 0
        ThisHZK.CenterRadius = 235
        ThisHZK.ArcArrayNum = 1
        ThisHZK.ArcArrayLen = 10
        ThisHZK.FixedType = 2
        ThisHZK.FixedLength = 80
        ThisHZK.Hzk_AutoUpd = True
        ThisHZK.AutoHZK = True
        ThisHZK.AutoHZK_RadiusAdd = 4
        ThisHZK.UseHZKAutoNormalScale = 0
        ThisHZK.VirtualHzk = 0
        ThisHZK.HzkThickType = 0
        ThisHZK.HzkThickValue = 18
        ThisHZK.BandWidth = 5
        ThisHZK.HoleTipDepth = 12
        ThisHZK.HoleThreadDepth = 10
        ThisHZK.HoleDalbezoLinkDepth = 10
        ThisHZK.HoleDia = 10
        ThisHZK.HoleSinkDia = 16
        ThisHZK.HoleBoltIndex = 2
        ThisHZK.HoleNumManu = False
        ThisHZK.HoleDiaManu = False
        ThisHZK.HoleBoltToDraw = False
        ThisHZK.CreateNormalHzk = False
        ThisHZK.NormalHzkDepth = 2.5
        ThisHZK.NormalHzkBotBoltLen = 8
        ThisHZK.NormalHzkBotBoltWidth = 8
        ThisHZK.NormalHzkBotBoltDepth = 6
        ThisHZK.NormalHzkBotFaceType = 0
        ThisHZK.NormalHzkBotBoltPos = 0
        ThisHZK.NormalHzkBotDepthType = 0
        ThisHZK.NormalHzkBotShapType = 0
        ThisHZK.NormalHzkBotHoleDiameter = 4

        ThisHZK.HoleNumCount = 3
        ThisHZK.HoleEndDist = 5
        ThisHZK.HoleMove = False
        ThisHZK.HoleAddUsed = True
        ThisHZK.HoleAddDist = 2

        ThisHZK.HzkToLine = False
        ThisHZK.DrawQiCao = False
        ThisHZK.DrawDalbezoQiCao = False
        ThisHZK.VentFixedType = 0
        ThisHZK.VentSideWidth = 5
        ThisHZK.VentSlotWidth = 12
        ThisHZK.DrawDalbezoSection = False
        ThisHZK.GetDalbezoSectionData = True

        ThisHZK.AutoOffsetSideID = True
        ThisHZK.OffsetSideDistance = 1

        ThisHZK.BoltChmf = 0.5
        ThisHZK.BoltDia = 8
        ThisHZK.BoltHeadDia = 14
        ThisHZK.BoltHeadLen = 7
        ThisHZK.BoltHead_chmR = 1.2
        ThisHZK.BoltMRad = 3
        ThisHZK.Bolt_Len = 16
        ThisHZK.Bolt_sLen = 1
        ThisHZK.Bolt_WorkLen = 10

        ThisHZK.FullCircleDia = 1
        ThisHZK.AutoHZK_CenLenAdd = 6
        ThisHZK.ChangeTheMainFormVisible = True
    End Sub

    ''' <summary>
    ''' Moves the box's selection over one character at a time and keeps those whose SelectionColor
    ''' equals ThisColor. It then removes line feeds, carriage returns and spaces and drops repeated
    ''' characters, keeping only the first occurrence of each. The box is left with its selection
    ''' moved, and because the result is assigned only after the whole pass, any exception returns
    ''' "".
    ''' </summary>
    Public Function GetTextForFontLib(ByRef ThisRtBox As RichTextBox, ByVal ThisColor As Color) As String
        Dim StrTempAll As String = ""
        Dim StrTempColor As String = ""

        GetTextForFontLib = ""
        Try

            Dim ThisLength As Integer = Len(ThisRtBox.Text)
            ThisRtBox.SelectionStart = 0
            ThisRtBox.SelectionLength = 1
            Dim ThisBColor As Color = ThisRtBox.SelectionColor
            Dim ThisIndex As Integer
            For ThisIndex = 0 To ThisLength
                ThisRtBox.SelectionStart = ThisIndex
                ThisRtBox.SelectionLength = 1
                If ThisRtBox.SelectionColor = ThisColor Then
                    StrTempColor &= ThisRtBox.SelectedText
                End If
            Next
            StrTempColor = StrTempColor.Replace(vbLf, "")
            StrTempColor = StrTempColor.Replace(vbCr, "")
            StrTempColor = StrTempColor.Replace(" ", "")
            ' Each pass appends the first remaining character and then removes every copy of it
            ' with String.Replace, so the loop always ends. For example, "abca" gives "a", then
            ' "b", then "c", returning "abc". String.Replace compares ordinally, so "a" and "A"
            ' count as different characters here, even under Option Compare Text.
            Do Until StrTempColor = ""
                StrTempAll &= StrTempColor(0)
                StrTempColor = StrTempColor.Replace(StrTempColor(0), "")
            Loop
            GetTextForFontLib = StrTempAll

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Parses a comma-separated string into ps starting at ps(Index) and returns the number of
    ''' values in SperatorNum. Val reads only the leading number of each piece, so "12mm" gives 12.
    ''' ps must have room for every piece, or the write throws out to the caller.
    ''' </summary>
    Public Sub Change(ByRef ChStr As String, ByRef ps() As Double, ByRef Index As Integer, ByRef SperatorNum As Integer)
        Dim ThisIndex As Integer = Index
        Dim SperatorIndex As Integer
        Dim ThisChangeStr As String = ChStr
        SperatorIndex = 1
        ' InStr returns 0 when no comma remains, which ends the loop after that last piece has
        ' been stored. For example, "1,2,3" stores 1, 2 and 3 in three passes, and "1,2," stores
        ' 1, 2 and then Val("") = 0 in a third pass.
        Do While SperatorIndex
            ps(ThisIndex) = Val(ThisChangeStr)
            SperatorIndex = InStr(ThisChangeStr, ",")
            ThisChangeStr = Mid(ThisChangeStr, SperatorIndex + 1)
            ThisIndex += 1
        Loop

        SperatorNum = ThisIndex - Index
        ' A trailing comma produces that extra 0 entry, so the count drops by one: "1,2," reports
        ' 2 values. The 0 is still written into ps.
        If ChStr.EndsWith(",") Or ChStr.EndsWith("，") Then
            SperatorNum -= 1
        End If
    End Sub

    ''' <summary>
    ''' Same parsing as the overload above, but it always starts at ps(0) and reports no count. A
    ''' trailing comma therefore also writes an extra 0 after the last value.
    ''' </summary>
    Public Sub Change(ByRef ChStr As String, ByRef ps() As Double)
        Dim ThisIndex As Integer = 0
        Dim SperatorIndex As Integer
        Dim ThisChangeStr As String = ChStr
        SperatorIndex = 1
        Do While SperatorIndex
            ps(ThisIndex) = Val(ThisChangeStr)
            SperatorIndex = InStr(ThisChangeStr, ",")
            ThisChangeStr = Mid(ThisChangeStr, SperatorIndex + 1)
            ThisIndex += 1
        Loop
    End Sub


    ''' <summary>
    ''' The main form is disabled and hidden while the user picks curves in NX, and is restored on
    ''' every exit. The filter allows spline curves and three conic subtypes. The selected curves
    ''' are replaced by simplified curves built within ThisDistTol, and those new curves take the
    ''' layer, colour and font of the first selected curve.
    ''' </summary>
    Public Sub SimplyCurves(ByVal ThisDistTol As Double)
        Dim ThisFilterStatus As Boolean = False
        Dim ThisMaskTriple(3) As Selection.MaskTriple
        Dim ThisSelectObj() As NXOpen.NXObject

        Dim ThisIndex As Integer
        Dim ThisCount As Integer

        Try
            TheMainForm.Enabled = False
            TheMainForm.Visible = False
            ThisMaskTriple(0).Type = UFConstants.UF_spline_type
            ThisMaskTriple(0).Subtype = 0
            ThisMaskTriple(0).SolidBodySubtype = 0

            ThisMaskTriple(1).Type = UFConstants.UF_conic_type
            ThisMaskTriple(1).Subtype = 3
            ThisMaskTriple(1).SolidBodySubtype = 0

            ThisMaskTriple(2).Type = UFConstants.UF_conic_type
            ThisMaskTriple(2).Subtype = 2
            ThisMaskTriple(2).SolidBodySubtype = 0

            ThisMaskTriple(3).Type = UFConstants.UF_conic_type
            ThisMaskTriple(3).Subtype = 4
            ThisMaskTriple(3).SolidBodySubtype = 0
            ' ResponseVal is preset to Cancel, so a failed selection that never sets it is treated
            ' as a cancel. Only a failed selection whose response is Ok carries on.
            ResponseVal = NXOpen.Selection.Response.Cancel
            If Not SelectNXObjects("请选择要分解的曲线", ThisFilterStatus, ThisMaskTriple, ThisSelectObj) Then
                If ResponseVal <> Selection.Response.Ok Then
                    TheMainForm.Enabled = True
                    TheMainForm.Visible = True
                    TheMainForm.BringToFront()
                    Exit Sub
                End If
            End If

            ThisCount = ThisSelectObj.Length - 1
            If ThisCount <= -1 Then
                TheMainForm.Enabled = True
                TheMainForm.Visible = True
                TheMainForm.BringToFront()
                Exit Sub
            End If
            Dim ThisObjTags(ThisCount) As NXOpen.Tag
            For ThisIndex = 0 To ThisCount
                ThisObjTags(ThisIndex) = ThisSelectObj(ThisIndex).Tag
            Next


            Dim nout As Integer
            Dim outtags() As NXOpen.Tag = Nothing
            Dim tol As Double = ThisDistTol

            Dim ThisDispProps As UFObj.DispProps
            Dim ThisLayer As Integer
            Dim ThisColor As Integer
            Dim ThisFont As Integer
            ' Display properties are read from the first selected tag only, so a mixed selection
            ' comes out in that one curve's style.
            ufSess.Obj.AskDisplayProperties(ThisObjTags(0), ThisDispProps)
            ThisLayer = ThisDispProps.layer
            ThisColor = ThisDispProps.color
            ThisFont = ThisDispProps.font

            ' ThisCount + 1 is the number of tags, because ThisCount is the last index. The call
            ' returns nout new tags in outtags.
            ufSess.Curve.CreateSimplifiedCurve(ThisCount + 1, ThisObjTags, tol, nout, outtags)
            For ThisIndex = 0 To nout - 1
                ufSess.Obj.SetColor(outtags(ThisIndex), ThisColor)
                ufSess.Obj.SetLayer(outtags(ThisIndex), ThisLayer)
                ufSess.Obj.SetFont(outtags(ThisIndex), ThisFont)
            Next
            ' The originals are deleted only after the new curves exist and have been styled. If
            ' the simplification throws, control jumps to Catch and the selected curves are kept.
            DeleteSelectedObj(ThisSelectObj)
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            TheMainForm.Enabled = True
            TheMainForm.Visible = True
            TheMainForm.BringToFront()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the given objects through the update manager, leaving a single visible "Delete" undo
    ''' mark. Any exception is swallowed, and ugCurveNum is then left unchanged.
    ''' </summary>
    Public Sub DeleteSelectedObj(ThisSelectObj() As NXOpen.NXObject)
        Try
            TheSess.UpdateManager.ClearDeleteList()
            TheSess.UpdateManager.ClearErrorList()
            Dim caeForgroundLink As Boolean = TheSess.Preferences.Modeling.NotifyOnDelete
            Dim Mark_Start As NXOpen.Session.UndoMarkId
            ' The "Start" and "Class Selection" marks are created, renamed and deleted again, so
            ' they leave no undo mark behind. Only the mark set next remains.
            Mark_Start = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "Start")
            Dim markId32 As NXOpen.Session.UndoMarkId
            markId32 = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "Class Selection")
            TheSess.DeleteUndoMark(markId32, Nothing)
            TheSess.SetUndoMarkName(Mark_Start, "Class Selection")
            TheSess.DeleteUndoMark(Mark_Start, Nothing)
            markId32 = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "Delete")
            TheSess.UpdateManager.AddObjectsToDeleteList(ThisSelectObj)
            Dim caeForgroundLink1 As Boolean = TheSess.Preferences.Modeling.NotifyOnDelete
            ' The objects are actually removed by DoUpdate under the "Delete" mark, so one undo
            ' brings them all back.
            TheSess.UpdateManager.DoUpdate(markId32)
            ' Reset to -1 only after the update succeeds.
            ugCurveNum = -1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ObjectCountIndex is the last index to change, not a count: passing 2 changes tags 0, 1 and
    ''' 2. HighlightType is passed straight to SetHighlight for each tag. The loop is skipped for a
    ''' Nothing array, a negative index or a null first tag. An index past the end of the array
    ''' throws inside the Try; that exception is swallowed, and the tags already changed stay
    ''' changed.
    ''' </summary>
    Public Sub ChangeObjHighLighStatus(ByRef ObjectTag() As NXOpen.Tag,
                                       ByVal ObjectCountIndex As Integer,
                                       ByVal HighlightType As Integer)
        Dim ThisIndex As Integer
        Try
            If ObjectTag Is Nothing Then Exit Sub
            If ObjectCountIndex < 0 Then Exit Sub
            If ObjectTag(0) = 0 Then Exit Sub
            For ThisIndex = 0 To ObjectCountIndex
                ufSess.Disp.SetHighlight(ObjectTag(ThisIndex), HighlightType)
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns the index (0 to 255) of the AcadTureColorStruct entry nearest to the RGB value by
    ''' squared Euclidean distance. For example, input (250,0,0) against an entry of (255,0,0)
    ''' scores 25. Entry 0 seeds the best match, and because only a strictly smaller distance
    ''' replaces it, ties keep the lower index.
    ''' </summary>
    Private Function GetClosedAcadACIColorByRGB(ByVal ThisR As Integer, ByVal ThisG As Integer, ByVal ThisB As Integer) As Integer
        Dim ThisIndex As Integer
        Dim ThisTempDis As Double
        Dim ThisMostLength As Double
        Dim BestIndex As Integer = 0
        For ThisIndex = 0 To 255
            Dim DelatR As Double = ThisR - AcadTureColorStruct(ThisIndex).R
            Dim DelatG As Double = ThisG - AcadTureColorStruct(ThisIndex).G
            Dim DelatB As Double = ThisB - AcadTureColorStruct(ThisIndex).B
            ThisTempDis = DelatR * DelatR + DelatG * DelatG + DelatB * DelatB
            If ThisIndex = 0 Then '原来函数里就是0 没有问题
                BestIndex = 0
                ThisMostLength = ThisTempDis
            Else
                If ThisMostLength > ThisTempDis Then
                    ThisMostLength = ThisTempDis
                    BestIndex = ThisIndex
                End If
            End If
        Next
        GetClosedAcadACIColorByRGB = BestIndex
    End Function

    ''' <summary>
    ''' Runs a linear, case-insensitive search of the line type names in the active AutoCAD
    ''' document. It needs AcadApp to have an active document, and there is no Try, so any error
    ''' goes to the caller.
    ''' </summary>
    Private Function FindAutoCADExistLineType(ByVal ThisLineTypeName As String) As Boolean
        Dim ThisIndex As Integer
        FindAutoCADExistLineType = False
        For ThisIndex = 0 To AcadApp.ActiveDocument.Linetypes.Count - 1
            If StrComp(ThisLineTypeName, AcadApp.ActiveDocument.Linetypes.Item(ThisIndex).Name, CompareMethod.Text) = 0 Then
                FindAutoCADExistLineType = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Same search as the AutoCAD version, but over the line types of the active ZWCAD document.
    ''' </summary>
    Private Function FindZWcadExistLineType(ByVal ThisLineTypeName As String) As Boolean
        Dim ThisIndex As Integer
        FindZWcadExistLineType = False
        For ThisIndex = 0 To ZWCADApp.ActiveDocument.Linetypes.Count - 1
            If StrComp(ThisLineTypeName, ZWCADApp.ActiveDocument.Linetypes.Item(ThisIndex).Name, CompareMethod.Text) = 0 Then
                FindZWcadExistLineType = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Although the parameter is named for line types, the name is matched case-insensitively
    ''' against the layer names of the active ZWCAD document.
    ''' </summary>
    Private Function FindZWcadExistLayer(ByVal ThisLineTypeName As String) As Boolean
        Dim ThisIndex As Integer
        FindZWcadExistLayer = False
        For ThisIndex = 0 To ZWCADApp.ActiveDocument.Layers.Count - 1
            If StrComp(ThisLineTypeName, ZWCADApp.ActiveDocument.Layers.Item(ThisIndex).Name, CompareMethod.Text) = 0 Then
                FindZWcadExistLayer = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Matches the name case-insensitively against the layer names of the active AutoCAD document,
    ''' returning True at the first hit and False otherwise.
    ''' </summary>
    Private Function FindAutoCADExistLayer(ByVal ThisLineTypeName As String) As Boolean
        Dim ThisIndex As Integer
        FindAutoCADExistLayer = False
        For ThisIndex = 0 To AcadApp.ActiveDocument.Layers.Count - 1
            If StrComp(ThisLineTypeName, AcadApp.ActiveDocument.Layers.Item(ThisIndex).Name, CompareMethod.Text) = 0 Then
                FindAutoCADExistLayer = True
                Exit Function
            End If
        Next
    End Function

End Module
