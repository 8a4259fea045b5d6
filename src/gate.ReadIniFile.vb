' Restores saved settings from a plain text file into fields declared outside this method: window
' positions, CAM operation parameters, drawing options and colours. Every field is first given a
' hard-coded default. The file is then read strictly by position: each line holds one value after
' its first slash, and the order of the ReadLine calls decides which field a line fills, so the
' file must list its lines in exactly this order. Reading stops at the first exception, such as
' running past the end of a shorter file or a value that is not a number. Fields read before that
' point keep their file values, and all later ones keep their defaults or whatever they already
' held. Several values are clamped to a minimum or a range as they are read.
Option Compare Text
Option Strict Off
Imports CAMOperationCollection
Imports CAMAngleCutDialog
Imports CAMPAMIntegerUI
Imports CAMCoolantTypeNewUI
Imports CAMCoolantModeUI
Imports CAMSpindleRPMUI
Imports CAMSpindleCWCCWUI
Imports CAMDwellCodeUI
Imports NXOpen.UF

Partial Module gate

    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole effect is on fields declared elsewhere, so
    ''' any code that reads these settings must run after it. Option Strict Off lets the converted
    ''' values be assigned without explicit casts. Numeric text goes through CInt and CDbl, which
    ''' parse with the current culture's number format and throw InvalidCastException on text that
    ''' is not a number, including an empty value.
    ''' </summary>
    Private Sub ReadIniFile()
        ' Holds the current raw line; only the part after its first slash is used as the value.
        Dim str As String
        ' Set to Nothing here and assigned on the next line; the Finally block further down calls
        ' Close on it, which relies on it being open once the Try is entered.
        Dim sr As System.IO.StreamReader = Nothing
        ' The reader is opened before the Try block, so a missing file or folder throws straight
        ' out of this method. In that case the message box and the Finally close are skipped, and
        ' none of the defaults below are assigned either, because they come after this line. The
        ' path is IniFilePath plus a fixed relative subfolder and file name. Encoding.Default
        ' decodes the file with the system default encoding, so text values such as paths and
        ' names must have been written with the same encoding.
        sr = New System.IO.StreamReader(IniFilePath & "\iniFile\lastSet.ini", System.Text.Encoding.Default)

        ' The defaults from here to the Try are assigned on every call before any reading. A field
        ' whose line is never reached therefore gets this value rather than one left over from an
        ' earlier call. Fields with no default here, such as the main window position and the
        ' splitter positions, keep whatever they held before if reading stops ahead of their line.
        ' TheSpline_Degree is later replaced from the file with no range check.
        TheSpline_Degree = 3

        ' Window geometry defaults; each one is replaced once its line in the file is reached, and
        ' the values read for these forms are not clamped.
        TheWindowLocation.PostFormTop = 0
        TheWindowLocation.PostFormLeft = 0
        TheWindowLocation.PostFormHeight = 240
        TheWindowLocation.PostFormWidth = 120

        TheWindowLocation.ClsFormTop = 0
        TheWindowLocation.ClsFormLeft = 0
        TheWindowLocation.ClsFormHeight = 240
        TheWindowLocation.ClsFormWidth = 120
        ' These defaults are set top first, while the file stores left first; only the file order
        ' matters for reading.
        TheWindowLocation.HzkHoleMoveTop = 0
        TheWindowLocation.HzkHoleMoveLeft = 0

        ' Default column widths; the file values replace them with no range check, so a zero or
        ' negative width read from the file is used as it is.
        TheWindowLocation.ExpFormColumnWidth0 = 60
        TheWindowLocation.ExpFormColumnWidth1 = 120
        TheWindowLocation.ExpFormColumnWidth2 = 120
        TheWindowLocation.HzkExcelOutFormColmunWidth0 = 80
        TheWindowLocation.HzkExcelOutFormColmunWidth1 = 60
        TheWindowLocation.HzkExcelOutFormColmunWidth2 = 60
        TheWindowLocation.HzkExcelOutFormColmunWidth3 = 60

        ' ExpForm defaults of 360 by 600 at (30, 30); the file stores this group as height, left,
        ' top, width.
        TheWindowLocation.ExpFormHeigth = 600
        TheWindowLocation.ExpFormLeft = 30
        TheWindowLocation.ExpFormTop = 30
        TheWindowLocation.ExpFormWidth = 360

        TheWindowLocation.FontMoreSetup_Left = 0
        TheWindowLocation.FontMoreSetup_Top = 0

        TheWindowLocation.CreateProgNcGroup_Top = 0
        TheWindowLocation.CreateProgNcGroup_Left = 0
        ' Drawing and export flags; GroupCurveTo_ZWCAD_AutoCAD is the only one of these five that
        ' defaults to True.
        DrawToolAxisLine = False
        DrawDrftLabelText = False
        MirrorTextByTotalAngleLine = False
        ShowTextCenPtTrack = False
        GroupCurveTo_ZWCAD_AutoCAD = True

        ' The default of 1 lies inside the 0.1 to 5 range that is enforced when the file value is
        ' read.
        ShowTempMessageTime = 1
        ' Code 0 is paired with the application name on the next line. The same pairing is applied
        ' again by the Select Case after reading. This default name remains whenever the file
        ' holds a code other than 0 or 1.
        ExportToZWCAD_AutoCAD = 0
        TheCADAppName = "中望CAD"
        ShowTempMessageBoolean = True
        HzkHoleDistRoundID = False

        ' Like the other late-file settings, TheSinkSolidTextBooleanID keeps this default of True
        ' when the file ends before its line.
        TheSinkSolidTextBooleanID = True
        ' The projection defaults to type 0 with the point at the origin and the vector (0, 0,
        ' -1), which points along negative Z, until the seven projection lines are read.
        NXCAMSetup.ProjVectType = 0
        NXCAMSetup.xProjPt = 0
        NXCAMSetup.yProjPt = 0
        NXCAMSetup.zProjPt = 0
        NXCAMSetup.iProjVect = 0
        NXCAMSetup.jProjVect = 0
        NXCAMSetup.kProjVect = -1

        ' ProgramAutoStartAngle and ClearProfile_OppSide are both read again from the file, far
        ' apart in the sequence.
        NXCAMSetup.ProgramAutoStartAngle = True
        NXCAMSetup.ClearProfile_OppSide = False

        ' Cut-step defaults: type 0, with 30 as the diameter percentage and 0.7 as the real
        ' length. The file supplies all three; CutStepRealLengthValue comes near the very end.
        NXCAMSetup.CutStepLengthType = 0
        NXCAMSetup.CutStepPercentDiaValue = 30
        NXCAMSetup.CutStepRealLengthValue = 0.7

        ' Insertion defaults, all four replaced by the consecutive lines read right after
        ' ProgramAutoStartAngle.
        NXCAMSetup.InsertToolAxis_Auto = True
        NXCAMSetup.InsertToolAxisAngle = 0
        NXCAMSetup.InsertToolAxisStepLen = -1
        NXCAMSetup.InsertToolAxisMethod = 0

        ' DrillToolAxisVectType defaults to 2, the clamp angle to 5 and the two face-profile
        ' tolerances to 0.01 and 0.15; all four are replaced once their lines are read.
        NXCAMSetup.DrillToolAxisVectType = 2
        NXCAMSetup.NormalHzkRetractClampAngle = 5
        NXCAMSetup.FaceProfileTolearnce = 0.01
        NXCAMSetup.FaceProfileToolPathTolearnce = 0.15
        ' RtboxInsideLibZoom and MaxLenInLib sit near the end of the file, so these defaults are
        ' what survive when a shorter file stops before them.
        RtboxInsideLibZoom = 1

        MaxLenInLib = 0.5
        ' Colour components given as fractions between 0 and 1 for ten colour groups, three
        ' components per array at indices 0 to 2. The file values replace them with no range
        ' check. Each array must already hold at least three elements, because an index error at
        ' this point is outside the Try and would escape the method.
        TextColorRgb(0) = 0.368658
        TextColorRgb(1) = 0.4745098
        TextColorRgb(2) = 0.1262837
        CenLineColorRgb(0) = 0.5490196
        CenLineColorRgb(1) = 0.0078431
        CenLineColorRgb(2) = 0.0745098
        FillColorRgb(0) = 0.40015
        FillColorRgb(1) = 0.40015
        FillColorRgb(2) = 0.40015
        BoundaryColorRgb(0) = 0.7490196
        BoundaryColorRgb(1) = 0.6823529
        BoundaryColorRgb(2) = 0.1764706
        Text3DColorRgb(0) = 0.6627451
        Text3DColorRgb(1) = 0.8901961
        Text3DColorRgb(2) = 0
        SinkHoleColorRgb(0) = 0.40015
        SinkHoleColorRgb(1) = 0.40015
        SinkHoleColorRgb(2) = 0.40015
        HoleColorRgb(0) = 0.40015
        HoleColorRgb(1) = 0.40015
        HoleColorRgb(2) = 0.40015
        MHoleColorRgb(0) = 0.40015
        MHoleColorRgb(1) = 0.40015
        MHoleColorRgb(2) = 0.40015
        VentHoleColorRgb(0) = 0.40015
        VentHoleColorRgb(1) = 0.40015
        VentHoleColorRgb(2) = 0.40015
        VentLineColorRgb(0) = 0.40015
        VentLineColorRgb(1) = 0.40015
        VentLineColorRgb(2) = 0.40015
        ' Integer colour labels for the same ten groups, in the same order as the RGB arrays; the
        ' file stores them after all thirty RGB components.
        TextColorLabel = 8
        CenLineColorLabel = 13
        FillColorLabel = 15
        BoundaryColorLabel = 6
        Text3DColorLabel = 14
        SinkHoleColorLabel = 15
        HoleColorLabel = 15
        MHoleColorLabel = 15
        VentHoleColorLabel = 15
        VentLineColorLabel = 15

        ' CAMCutStepMinLen defaults to 0.2, and the file value replaces it with no lower bound.
        CAMCutStepMinLen = 0.2

        ' Update_ReplaceFirst and TheArcTextUpdateType are read back from the file in the middle
        ' of the display settings.
        Update_ReplaceFirst = True
        TheArcTextUpdateType = 0

        ' All reading happens inside this Try, so any failure partway through stops at that line
        ' and keeps every assignment made before it.
        Try

            ' Every line follows the same pattern: IndexOf finds the first slash, and Substring
            ' from one past it gives the value. For a line such as MainLeft/120 the slash is at
            ' index 8, so the value is 120. A line with no slash gives -1 + 1 = 0, so the whole
            ' line becomes the value. After the last line ReadLine returns Nothing, and the
            ' Substring call on it throws, which ends reading through the Catch.
            str = sr.ReadLine()
            ' MainWindowState is kept as raw text, with no trimming and no validation.
            MainWindowState = str.Substring(str.IndexOf("/") + 1)
            str = sr.ReadLine()
            ' The main form position is stored with no bounds, so a position off the visible
            ' screen is restored unchanged.
            MainLeft = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            MainTop = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            MainFormWidth = CInt(str.Substring(str.IndexOf("/") + 1))
            ' A stored width of 200 becomes 360, while 800 is kept as it is.
            If MainFormWidth < 360 Then MainFormWidth = 360
            str = sr.ReadLine()
            MainFormHeight = CInt(str.Substring(str.IndexOf("/") + 1))
            ' Together with the width check, this means a restored main form is never smaller than
            ' 360 by 240.
            If MainFormHeight < 240 Then MainFormHeight = 240


            str = sr.ReadLine()
            ' Splitter positions and DefaultModel are integers with no range check. CInt rounds a
            ' fractional value to the nearest integer, with halves going to the even neighbour, so
            ' 2.5 becomes 2 and 3.5 becomes 4.
            Split1234567890Pos = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            Split34567890Pos = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SplitAllPos = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SplitBottomPos = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SplitTotalPos = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            DefaultModel = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            Split3456Pos = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            Split7890Pos = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' Positions of several other windows follow, each overwriting its previous value in
            ' the listed order. HZK_DWG_FontHeight and HZK_DWG_FontWidthScale are the only two
            ' values in this stretch parsed as Double.
            TheWindowLocation.HZK_Form_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HZK_Form_Top = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HZK_DWG_Top = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HZK_DWG_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HZK_DWG_Width = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' CDbl also uses the current culture, so a decimal separator that differs from the one
            ' the file was written with either throws or is misread.
            TheWindowLocation.HZK_DWG_FontHeight = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HZK_DWG_FontWidthScale = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.NC_Form_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.NC_Form_Top = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheWindowLocation.HZK_CerateMill_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HZK_CerateMill_Top = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.NC_MoreForm_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.NC_MoreForm_Top = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' HzkHoleMoveLeft and HzkHoleMoveTop replace the zero defaults set before the Try.
            TheWindowLocation.HzkHoleMoveLeft = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HzkHoleMoveTop = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.FontMoreSetup_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.FontMoreSetup_Top = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.CreateProgNcGroup_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.CreateProgNcGroup_Top = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' The Cls and Post forms are both stored as left, top, height, width, and they replace
            ' the 0, 0, 240, 120 defaults.
            TheWindowLocation.ClsFormLeft = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ClsFormTop = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ClsFormHeight = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ClsFormWidth = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.PostFormLeft = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.PostFormTop = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.PostFormHeight = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.PostFormWidth = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' FontForm geometry has no default in this method, so a file that ends earlier leaves
            ' these fields as they were.
            TheWindowLocation.FontFormLeft = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.FontFormTop = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.FontFormHeight = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.FontFormWidth = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' PointInfo stores width before height, unlike the forms above, so a file must keep
            ' this order for the values to land in the right fields.
            TheWindowLocation.PointInfo_Left = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.PointInfo_Top = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.PointInfo_Width = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.PointInfo_Heigth = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' These seven column widths replace the defaults of 60, 120, 120, 80, 60, 60 and 60,
            ' in that order.
            TheWindowLocation.ExpFormColumnWidth0 = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ExpFormColumnWidth1 = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ExpFormColumnWidth2 = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HzkExcelOutFormColmunWidth0 = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HzkExcelOutFormColmunWidth1 = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HzkExcelOutFormColmunWidth2 = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.HzkExcelOutFormColmunWidth3 = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' ExpForm geometry is read as height, left, top, width.
            TheWindowLocation.ExpFormHeigth = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ExpFormLeft = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ExpFormTop = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheWindowLocation.ExpFormWidth = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' The template operation name and the program name base are taken as raw text,
            ' including any spaces after the slash.
            NXCAMSetup.TemplateOperationName = str.Substring(str.IndexOf("/") + 1)
            str = sr.ReadLine()
            NXCAMSetup.ProgramNameBase = str.Substring(str.IndexOf("/") + 1)
            ' ProgramIniNameBase starts as a copy of the base name just read, so both hold the
            ' same string once this line runs.
            NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase
            str = sr.ReadLine()
            ' Booleans are decided by ToLower followed by Contains("true"). True, TRUE and true
            ' all give True, while any other text, including an empty value or False, gives False.
            ' Because this is a substring test, a value such as untrue also gives True. Unlike the
            ' numeric lines, a boolean line throws only when the line itself is missing.
            NXCAMSetup.CreateSubGroup = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.OperGroupOneByOne = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' OperationType is stored as an integer code and is not checked against any list of
            ' allowed values here.
            NXCAMSetup.OperationType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.CreatOperManul = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")


            str = sr.ReadLine()
            NXCAMSetup.OperNameBreakAtSpaceChar = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' SubProgramNameNum and SubNameWordNum are integer counts with no bounds applied.
            NXCAMSetup.SubProgramNameNum = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.SubNameWordNum = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.BoundaryOn = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.AddNormalDepth = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.ShowNormalDepthWhenCreated = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.OperationRotateID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' BoundaryCutMode is an integer code, read between two boolean lines.
            NXCAMSetup.BoundaryCutMode = CInt(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            ' The drill cycle values (delay, operation type, retract distance, step and tip depth)
            ' are read as they are, with no clamps.
            NXCAMSetup.DrillDelayTime = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillOperType = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillRetractDist = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillStepDist = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillTipDepth = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' DrillToolAxisVectType replaces the default of 2 that was set before the Try.
            NXCAMSetup.DrillToolAxisVectType = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' The drill axis vector components i, j and k and the point X, Y and Z are six
            ' separate lines; the vector is not normalised here.
            NXCAMSetup.DrillToolAxis_i = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillToolAxis_j = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillToolAxis_k = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillToolAxis_X = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillToolAxis_Y = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DrillToolAxis_Z = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' DriveTypeFlag is an integer code, followed by three boolean division flags.
            NXCAMSetup.DriveTypeFlag = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DivByFontColor = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.DivToolPathID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.DivToolPathUseTool = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' The two division values are doubles and are not clamped.
            NXCAMSetup.DivToolPtahLen = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DivToolPathTolPer = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            ' The tool name is raw text. The diameter and radius that follow are read
            ' independently, so nothing here keeps the radius equal to half the diameter.
            NXCAMSetup.ToolName = str.Substring(str.IndexOf("/") + 1)
            str = sr.ReadLine()
            NXCAMSetup.ToolDiameter = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.ToolRadius = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.ToolLength = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.FlutLength = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.ToolTaperAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.MillToolTipAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' Text stock, depth, layer depth, depth offset and rotate angle are all doubles used
            ' exactly as read.
            NXCAMSetup.TextPartStock = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.TextDepth = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.TextLayerDepth = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.OperationDepthOffset = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.OperationRotateAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' NormalHzkRetractClampAngle and the two face-profile tolerances replace their
            ' defaults of 5, 0.01 and 0.15.
            NXCAMSetup.NormalHzkRetractClampAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.FaceProfileTolearnce = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.FaceProfileToolPathTolearnce = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.ProgramDiv = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.DivByChar = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' DivByCharNum is an integer placed between two boolean lines.
            NXCAMSetup.DivByCharNum = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.NormalDirection = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")


            str = sr.ReadLine()
            ' TheClsFilePath is stored as raw text; whether the path exists is not checked, unlike
            ' the font library path further down.
            TheClsFilePath = str.Substring(str.IndexOf("/") + 1)

            str = sr.ReadLine()
            ' Path ordering and curve handling flags; each one follows the substring rule for
            ' booleans.
            NXCAMSetup.RightTopStart = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.UpToLow = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.ClosedShortPath = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.ReadCutterLibFileID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.WholeCurveFirst = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.DivCurveToLineID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' DivCurveLineStep, the frame slant angle and WholeCurveSegmentMinLen are doubles used
            ' as read, with no floor.
            NXCAMSetup.DivCurveLineStep = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.DivDriveCurveToSingleCharID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.DivDriveCurveFrameSlantAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.WholeCurveSegmentMinLen = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.DivFromOutToIn = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' Circle_First is stored as an integer even though its neighbours are booleans.
            NXCAMSetup.Circle_First = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' The next three values are module fields, not members of NXCAMSetup.
            TheDivLineLength = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheDiv360Check = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            TheDivLineShowSolid = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")


            str = sr.ReadLine()
            ' Indices of the last chosen post, Cls and machine entries, plus the NC extension as
            ' text. None of the indices is checked against the size of any list here.
            NXCAMSetup.PostLastIndex = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.PostLastNcExten = str.Substring(str.IndexOf("/") + 1)
            str = sr.ReadLine()
            NXCAMSetup.ClsLastIndex = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.PostLastMacIndex = CInt(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            ' CheckMcs is a boolean and LastMcs below is raw text.
            NXCAMSetup.CheckMcs = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")


            str = sr.ReadLine()
            NXCAMSetup.LastMcs = str.Substring(str.IndexOf("/") + 1)


            str = sr.ReadLine()
            ' These seven lines replace the projection defaults. For example, a file holding 1, 0,
            ' 0, 0, 0, 0, 1 gives type 1 with the point at the origin and the vector (0, 0, 1).
            NXCAMSetup.ProjVectType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.xProjPt = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.yProjPt = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.zProjPt = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.iProjVect = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.jProjVect = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.kProjVect = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' ReserveAfterCreateID and CamParmSwitchOpen are booleans placed before the three tool
            ' path integer codes.
            NXCAMSetup.ReserveAfterCreateID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.CamParmSwitchOpen = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.ToolPathCenType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.ToolPathCutDirection = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.ToolPathStepType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' Five non-cutting distances and then feed rates follow, all doubles with no range
            ' check.
            NXCAMSetup.DistRegionDist = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.DistFirstLastRapid = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.DistBetwennRapid = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.DistRapid = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.DistEnageRetract = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.ApproachFedratRapid = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.TraversalFedratRapid = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.DepartureFedratRapid = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.FedratEnage = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' The cut feed rate is read before the first-cut and step-cut rates, which depend on
            ' it.
            NXCAMSetup.FedratCut = CDbl(str.Substring(str.IndexOf("/") + 1))

            ' Before the first-cut and step-cut rates are read, both are set to the cut rate. If
            ' the file ends right after the cut rate line, for example with FedratCut at 1200,
            ' both stay at 1200; otherwise the next two lines replace them.
            NXCAMSetup.FedratFirstCut = NXCAMSetup.FedratCut
            NXCAMSetup.FedratStepCut = NXCAMSetup.FedratCut

            str = sr.ReadLine()
            NXCAMSetup.FedratFirstCut = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.FedratStepCut = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            NXCAMSetup.FedratRetract = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' SpindleSpeed is read as a double.
            NXCAMSetup.SpindleSpeed = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' CutStepValue_DiaPercent is read here and again further down; when both lines are
            ' present, the later one decides the final value.
            NXCAMSetup.CutStepValue_DiaPercent = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' CutStepNum and CutOutStepNum are integer counts with no bounds.
            NXCAMSetup.CutStepNum = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.CutOutStepNum = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' CutAngleType and SideClearType are integer codes, and CutAngleToXC is an angle
            ' stored as a double.
            NXCAMSetup.CutAngleType = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.SideClearType = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.CutAngleToXC = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.RegionConnectionID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.ClearIslandConerID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' ClearProfile_OppSide replaces the default of False set before the Try.
            NXCAMSetup.ClearProfile_OppSide = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.ClearProfile_Opp2Side = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            NXCAMSetup.EndLastProfileID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.UseOneCutSpeedID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' EndLastProfileStock is a double read after two boolean flags.
            NXCAMSetup.EndLastProfileStock = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.CutStepValue_mm_Const = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.CutStepValue_Scallop = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            ' This second read of CutStepValue_DiaPercent replaces the value read at the earlier
            ' line.
            NXCAMSetup.CutStepValue_DiaPercent = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            ' The boundary and curve-drive tolerances are doubles with no floor.
            NXCAMSetup.ToleranceBoundary = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            NXCAMSetup.CurveDriveTolearnceValue = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            ' CutStepLengthType and CutStepPercentDiaValue replace their defaults of 0 and 30.
            NXCAMSetup.CutStepLengthType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.CutStepPercentDiaValue = CDbl(str.Substring(str.IndexOf("/") + 1))
            ' This ReadLine discards its line without assigning anything. It uses up one position
            ' in the file so that the lines after it stay matched to their fields; removing it
            ' would shift every later value by one.
            str = sr.ReadLine()

            str = sr.ReadLine()
            NXCAMSetup.OpenToolPathStartEvent = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")


            str = sr.ReadLine()
            ' ProgramAutoStartAngle and then the four insertion settings are read one after
            ' another, replacing the defaults set before the Try.
            NXCAMSetup.ProgramAutoStartAngle = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.InsertToolAxis_Auto = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.InsertToolAxisAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.InsertToolAxisStepLen = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.InsertToolAxisMethod = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' OpenToolPathEndEvent is read apart from OpenToolPathStartEvent, with the insertion
            ' settings between them.
            NXCAMSetup.OpenToolPathEndEvent = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' UsePartBoundary is read as an integer, not with the boolean substring rule.
            NXCAMSetup.UsePartBoundary = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' Offset settings: one boolean, two doubles, then two more booleans.
            DeleteInputOffsetValue = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            CurveOffsetValue = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            CurveOffsetExtensionValue = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            RectOffsetCurveEnd_ID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            RoughOffset_ID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            FilterShortLengthCurve = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' The three drive-curve colours are integers with no range check.
            OutDriveCurveColor = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            InDriveCurveColor = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            OpenDriveCurveColor = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' CAD export and view flags; GroupCurveTo_ZWCAD_AutoCAD replaces its default of True
            ' and becomes False when its value does not contain true.
            CurveObligeToAcadXYPlain = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            GroupCurveTo_ZWCAD_AutoCAD = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            BreakSplineForAcad = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            AutoFitCurrentView = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            AutoFitToHilightObj = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ShowTempMessageBoolean = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' HzkHoleDistRoundID replaces its default of False.
            HzkHoleDistRoundID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' ShowTempMessageTime is limited to the range 0.1 to 5. A value of 0.05 or 0.1 becomes
            ' 0.1, 7 becomes 5, and 2.5 is kept.
            ShowTempMessageTime = CDbl(str.Substring(str.IndexOf("/") + 1))
            If ShowTempMessageTime <= 0.1 Then ShowTempMessageTime = 0.1
            If ShowTempMessageTime > 5 Then ShowTempMessageTime = 5
            str = sr.ReadLine()
            ' A code of 0 or 1 selects one of the two application names. Any other integer leaves
            ' the name set before the Try, while ExportToZWCAD_AutoCAD keeps the out-of-range
            ' code.
            ExportToZWCAD_AutoCAD = CInt(str.Substring(str.IndexOf("/") + 1))
            Select Case ExportToZWCAD_AutoCAD
                Case 0
                    TheCADAppName = "中望CAD"
                Case 1
                    TheCADAppName = "AutoCAD"
            End Select
            str = sr.ReadLine()
            ' ShowReadFontLibWindow has no default in this method.
            ShowReadFontLibWindow = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ShowTextCenPtTrack = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' Update_ReplaceFirst replaces its default of True.
            Update_ReplaceFirst = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' CharFillAreaScale is used as read, with no clamp.
            CharFillAreaScale = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' These are lower bounds only: OverlapCurveNum is at least 200, and the two decimal
            ' counts below are at least 7 and 5. Larger values pass unchanged, so 150 becomes 200
            ' while 500 stays 500.
            OverlapCurveNum = CInt(str.Substring(str.IndexOf("/") + 1))
            If OverlapCurveNum < 200 Then OverlapCurveNum = 200

            str = sr.ReadLine()
            TheRotAngleDecimalNum = CInt(str.Substring(str.IndexOf("/") + 1))
            If TheRotAngleDecimalNum < 7 Then TheRotAngleDecimalNum = 7

            str = sr.ReadLine()
            TheTotalAngleDecimalNum = CInt(str.Substring(str.IndexOf("/") + 1))
            If TheTotalAngleDecimalNum < 5 Then TheTotalAngleDecimalNum = 5


            str = sr.ReadLine()
            ' The floor of 0.0001 keeps this length positive; a zero or negative value read from
            ' the file becomes 0.0001.
            TheVectComputLength = CDbl(str.Substring(str.IndexOf("/") + 1))
            If TheVectComputLength < 0.0001 Then TheVectComputLength = 0.0001


            str = sr.ReadLine()
            ' TheCurveStringRangeRadius is at least 10, ToolPathDivPtNum at least 50, and
            ' TheSolidFillBoolean3DStock at least 0.2.
            TheCurveStringRangeRadius = CDbl(str.Substring(str.IndexOf("/") + 1))
            If TheCurveStringRangeRadius < 10 Then TheCurveStringRangeRadius = 10

            str = sr.ReadLine()
            ToolPathDivPtNum = CInt(str.Substring(str.IndexOf("/") + 1))
            If ToolPathDivPtNum < 50 Then ToolPathDivPtNum = 50

            str = sr.ReadLine()
            TheSolidFillBoolean3DStock = CDbl(str.Substring(str.IndexOf("/") + 1))
            If TheSolidFillBoolean3DStock < 0.2 Then TheSolidFillBoolean3DStock = 0.2

            ' This line holds a single-character selector for the default width of a space
            ' character.
            str = sr.ReadLine()

            ' An empty value after the slash gives the character L. Otherwise only the first
            ' character is kept, so a value such as Right would give R. Under Option Compare Text
            ' this equality test is a text comparison.
            If str.Substring(str.IndexOf("/") + 1) = "" Then
                SpaceCharDefaultWidthBy = "L"c
            Else
                SpaceCharDefaultWidthBy = str.Substring(str.IndexOf("/") + 1)(0)
            End If


            str = sr.ReadLine()
            ' TheArcTextUpdateType replaces its default of 0 with no range check.
            TheArcTextUpdateType = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            MainFormAutoClose = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' DisplayScreenSize has a floor of 0.5.
            DisplayScreenSize = CDbl(str.Substring(str.IndexOf("/") + 1))
            If DisplayScreenSize < 0.5 Then DisplayScreenSize = 0.5
            str = sr.ReadLine()
            ' A scale below 0.0001 is replaced with 0.5 rather than with the threshold itself. So
            ' 0 or a negative scale from the file becomes 0.5, while 0.0002 is kept.
            AcadLineTypeScale = CDbl(str.Substring(str.IndexOf("/") + 1))
            If AcadLineTypeScale < 0.0001 Then AcadLineTypeScale = 0.5

            str = sr.ReadLine()
            DeleteTempFile = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")


            str = sr.ReadLine()
            ' Hole distance settings: values below 36 and below 1 are raised to 36 and 1
            ' respectively.
            Hzk_Hole_Distance_Delat = CDbl(str.Substring(str.IndexOf("/") + 1))
            If Hzk_Hole_Distance_Delat < 36 Then Hzk_Hole_Distance_Delat = 36
            str = sr.ReadLine()
            Hzk_Hole_Distance_Sink = CDbl(str.Substring(str.IndexOf("/") + 1))
            If Hzk_Hole_Distance_Sink < 1 Then Hzk_Hole_Distance_Sink = 1
            str = sr.ReadLine()
            ' TheClsDecimal is an integer with no bounds.
            TheClsDecimal = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' MaxLenInLib replaces its default of 0.5, with no clamp.
            MaxLenInLib = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' TheSpline_Degree replaces the default of 3 with no check. TheSpline_Type below is
            ' clamped into the range 1 to 2, so 0 becomes 1 and 3 becomes 2.
            TheSpline_Degree = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheSpline_Type = CInt(str.Substring(str.IndexOf("/") + 1))
            If TheSpline_Type < 1 Then TheSpline_Type = 1
            If TheSpline_Type > 2 Then TheSpline_Type = 2

            str = sr.ReadLine()
            ' A height below 1 is replaced by 4, not by 1, so 0.5 becomes 4 while 1 stays 1.
            HzkHoleNumberDisplayTextHeigh = CDbl(str.Substring(str.IndexOf("/") + 1))
            If HzkHoleNumberDisplayTextHeigh < 1 Then HzkHoleNumberDisplayTextHeigh = 4
            str = sr.ReadLine()
            ' TheFillPartWidthDelat is unclamped, and four boolean drawing flags follow.
            TheFillPartWidthDelat = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheUserIniFillCurveColor = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            TheUserIniFillCurveFixed = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            DrawDrftLabelText = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            DrawOnlyUsePartProfile = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            MirrorTextByTotalAngleLine = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' The font library path is kept only if that directory exists. Otherwise, including
            ' when the value is empty, the path falls back to TheVBtoGripPathName.
            TheInsideFontLibFilePath = str.Substring(str.IndexOf("/") + 1)

            If System.IO.Directory.Exists(TheInsideFontLibFilePath) = False Then
                TheInsideFontLibFilePath = TheVBtoGripPathName
            End If
            str = sr.ReadLine()
            ' RtboxInsideLibZoom replaces its default of 1, with no clamp.
            RtboxInsideLibZoom = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' TheDistLocation is an integer code, and TheDistSpecifyRadStr is kept as raw text
            ' with no numeric parsing here.
            TheDistLocation = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheDistSpecifyRadStr = str.Substring(str.IndexOf("/") + 1)

            str = sr.ReadLine()
            ' SourceFileOnlyPath is raw text, and its existence is not checked.
            SourceFileOnlyPath = str.Substring(str.IndexOf("/") + 1)
            str = sr.ReadLine()
            AutoSaveSourceFile = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' DrawToolAxisLine replaces its default of False.
            DrawToolAxisLine = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            TheDrillToolTipAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            Text3DColorUseParent = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' CAMCutStepMinLen replaces the default of 0.2, with no lower bound.
            CAMCutStepMinLen = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' The draft label clamps use less-than-or-equal, so a value exactly at the limit is
            ' reset to that same limit. A height of 0.5 becomes 1, and a scale of 0.05 becomes
            ' 0.1.
            DraftLabelCharHeight = CDbl(str.Substring(str.IndexOf("/") + 1))
            If DraftLabelCharHeight <= 1 Then DraftLabelCharHeight = 1
            str = sr.ReadLine()
            DraftLabelCharScale = CDbl(str.Substring(str.IndexOf("/") + 1))
            If DraftLabelCharScale <= 0.1 Then DraftLabelCharScale = 0.1
            str = sr.ReadLine()
            ' The label spacing scales, options, location offset and final offset are used as
            ' read.
            DraftLabelCharDistScale = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            DraftLabelCharLineDistScale = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            DraftLabelRemOutOpt = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            DraftLabelArrowLocation = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            DraftLabelLocationOffset = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' Arrow size and arrow angle are floored at 1 and 3.
            DraftLabelArrowSize = CDbl(str.Substring(str.IndexOf("/") + 1))
            If DraftLabelArrowSize <= 1 Then DraftLabelArrowSize = 1
            str = sr.ReadLine()
            DraftLabelArrowAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            If DraftLabelArrowAngle <= 3 Then DraftLabelArrowAngle = 3
            str = sr.ReadLine()
            DraftLabelOffset = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            DraftLabelTextRot = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            ' Spline smoothing tolerances and segment settings have no clamps, apart from the
            ' maximum degree.
            SmoothSplineDistTol = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SmoothSplineAngleTol = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SmoothSplineSegmentNum = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SmoothSplineSegmentLen = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SmoothSpLineMaxDegree = CInt(str.Substring(str.IndexOf("/") + 1))

            ' SmoothSpLineMaxDegree is raised to at least 3.
            If SmoothSpLineMaxDegree < 3 Then SmoothSpLineMaxDegree = 3

            str = sr.ReadLine()
            ' Thirty colour components follow in group order, with each group's components 0, 1
            ' and 2 in sequence: text, centre line, fill, boundary and 3D text here, then the sink
            ' hole, hole, M hole, vent hole and vent line groups.
            TextColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TextColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TextColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            CenLineColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            CenLineColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            CenLineColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            FillColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            FillColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            FillColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            BoundaryColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            BoundaryColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            BoundaryColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            Text3DColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            Text3DColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            Text3DColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            SinkHoleColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SinkHoleColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SinkHoleColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            HoleColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            HoleColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            HoleColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            MHoleColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            MHoleColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            MHoleColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            VentHoleColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            VentHoleColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            VentHoleColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            VentLineColorRgb(0) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            VentLineColorRgb(1) = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            VentLineColorRgb(2) = CDbl(str.Substring(str.IndexOf("/") + 1))


            str = sr.ReadLine()
            ' Ten colour labels in the same group order as the RGB arrays, replacing the integer
            ' defaults set before the Try.
            TextColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            CenLineColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            FillColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            BoundaryColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            Text3DColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            SinkHoleColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            HoleColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            MHoleColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            VentHoleColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            VentLineColorLabel = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' Manual solid settings: the two _ID flags are booleans, and the remaining values are
            ' doubles with no clamps.
            TheManuSolidFillHeight = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheManuSolidFillTopWidth = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheManuSolidFillDoubleAngle = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheManuCloseSolidDoubleAngle = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheManuCloseSolidHeight = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheManuCloseSolidToolRadius = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            TheManuCloseSolidRadius_ID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            TheManuCloseSolidTextRadius_ID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            TheManuCloseSolidTextRadiusValue = CDbl(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            ' TextPartSplitterWidth is an integer, followed by two view flags and the fill
            ' settings.
            TextPartSplitterWidth = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            UpDownViewClose = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            LeftRightViewClose = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            FillCurveUnitDistType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheFillLineAngle = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            TheFillMothedType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' TheCAM_SetupFileFullName is raw text, and its existence is not checked.
            TheCAM_SetupFileFullName = str.Substring(str.IndexOf("/") + 1)
            str = sr.ReadLine()
            NXCAMSetup.OperationDepthNormalOffset = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' TheSinkSolidTextBooleanID and CutStepRealLengthValue replace their defaults of True
            ' and 0.7. Because they are among the last lines, a file that ends earlier leaves the
            ' defaults in place.
            TheSinkSolidTextBooleanID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")
            str = sr.ReadLine()
            NXCAMSetup.CutStepRealLengthValue = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' Two curve-drive integers and then the constant cut-step type and percentage.
            NXCAMSetup.CurveDriveTolearnceType = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.CurveDriveSegmentNum = CInt(str.Substring(str.IndexOf("/") + 1))

            str = sr.ReadLine()
            NXCAMSetup.CutStepValue_Const_Type = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.CutStepValue_Percen_Const = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' RefernceToolName is kept as raw text.
            NXCAMSetup.RefernceToolName = str.Substring(str.IndexOf("/") + 1)
            str = sr.ReadLine()
            NXCAMSetup.OverlapDistance = CDbl(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            NXCAMSetup.PlanMillCutMode = CInt(str.Substring(str.IndexOf("/") + 1))
            str = sr.ReadLine()
            ' ShortCurveBeforeJoin_ID is a boolean, and ShortCurveLengthDelat is a double.
            ShortCurveBeforeJoin_ID = str.Substring(str.IndexOf("/") + 1).ToLower.Contains("true")

            str = sr.ReadLine()
            ' This is the last value in the sequence; any lines after it in the file are ignored.
            ShortCurveLengthDelat = CDbl(str.Substring(str.IndexOf("/") + 1))

            ' Exit Sub inside the Try still runs the Finally block, so the reader is closed on
            ' this path too.
            Exit Sub
        Catch ex As Exception
            ' Any exception from a read or a conversion ends up here. A fixed message is shown
            ' with the full exception text, including the stack trace from ex.ToString, and the
            ' remaining fields keep their defaults. The exception is not rethrown, so callers
            ' cannot tell whether the whole file was read.
            MsgBox("下列报警信息，属于升级后的正常提示：" & vbCrLf & vbCrLf & ex.ToString)
            Exit Sub

        Finally
            ' Closes the reader on every exit from the Try, normal or through the Catch. The
            ' reader is always open here, because it was opened before the Try.
            sr.Close()
        End Try
    End Sub
End Module
