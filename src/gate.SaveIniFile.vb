Option Strict Off
Imports System.Text
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.IO
Imports NXOpen.CAM

Partial Module gate

    ''' <summary>
    ''' Writes the current settings to lastSet.ini, one "Key/Value" line each, and replaces the
    ''' whole file. The file stores only the key text before the "/", never the field name. A field
    ''' can be renamed without changing the file, but changing a key string or dropping a line means
    ''' an earlier file no longer carries that setting under the new key. A Try/Finally closes
    ''' the writer. If any line throws, the file has already been truncated and it keeps only the
    ''' lines written so far.
    ''' </summary>
    Public Sub SaveIniFile()
        ' Declared on its own line so the one variable is shared by the Try body and the Finally
        ' block. The constructor below opens with append set to False, which truncates any
        ' existing lastSet.ini at once. The old settings are therefore gone before the first
        ' WriteLine runs, whether or not the rest of the method completes.
        Dim FileWriter As StreamWriter
        ' Passing False for append overwrites the previous file rather than adding to it. The
        ' iniFile folder under IniFilePath must already exist, because StreamWriter does not
        ' create directories and throws DirectoryNotFoundException. Encoding.Default is the
        ' machine's ANSI code page. Characters outside that page are written as replacements, and
        ' a file read on a machine with another code page can come back with different text.
        FileWriter = New StreamWriter(IniFilePath & "\iniFile\lastSet.ini", False, System.Text.Encoding.Default)
        ' The Try begins only after the constructor has returned. Opening the file can throw, for
        ' example for a missing folder, a denied path or a file held open elsewhere. That
        ' exception goes straight to the caller without entering the Finally, so Close is never
        ' called on an unassigned writer. There is no Catch, so any exception from the lines below
        ' still reaches the caller, after the Finally has closed the file.
        Try
        ' Values are written with no escaping. A value that itself contains "/" still makes a
        ' single line, but only a reader that splits at the first "/" gets it back whole. A value
        ' holding a line break would spill onto a second line.
        FileWriter.WriteLine("MainWindowState/" & MainWindowState)
        ' Numbers go through ToString with the current culture, so the text depends on regional
        ' settings. A Double 0.05 is written as "0.05" under en-US but as "0,05" under de-DE.
        ' Parsing it back under a different culture misreads or rejects the value.
        FileWriter.WriteLine("MainLeft/" & MainLeft.ToString)
        ' Lines reach the file in exactly the order of these calls. Suppose integer fields hold a
        ' left edge of 120, a top of 80 and a size of 900 by 600. This group then writes
        ' MainLeft/120, MainTop/80, MainFormWidth/900 and MainFormHeight/600 on four consecutive
        ' lines.
        FileWriter.WriteLine("MainTop/" & MainTop.ToString)
        FileWriter.WriteLine("MainFormWidth/" & MainFormWidth.ToString)
        FileWriter.WriteLine("MainFormHeight/" & MainFormHeight.ToString)
        ' The keys Split1Pos and Split2Pos differ from the fields they hold. Only the key text
        ' reaches the file.
        FileWriter.WriteLine("Split1Pos/" & Split1234567890Pos.ToString)
        FileWriter.WriteLine("Split2Pos/" & Split34567890Pos.ToString)
        ' SplitAllPos, SplitBottomPos and SplitTotalPos, by contrast, are written under keys equal
        ' to their field names.
        FileWriter.WriteLine("SplitAllPos/" & SplitAllPos.ToString)
        FileWriter.WriteLine("SplitBottomPos/" & SplitBottomPos.ToString)
        FileWriter.WriteLine("SplitTotalPos/" & SplitTotalPos.ToString)
        ' If DefaultModel is an enumeration, ToString writes the member's name rather than its
        ' number. Renaming that member then changes the saved text, and an older file carries a
        ' name the enumeration no longer has.
        FileWriter.WriteLine("DefaultModel/" & DefaultModel.ToString)
        ' Likewise, Split3Pos and Split4Pos hold Split3456Pos and Split7890Pos.
        FileWriter.WriteLine("Split3Pos/" & Split3456Pos.ToString)
        FileWriter.WriteLine("Split4Pos/" & Split7890Pos.ToString)
        ' From here the values are members of TheWindowLocation, each read at the moment its own
        ' line runs. If TheWindowLocation is a reference type holding Nothing, this first access
        ' throws and the file ends after Split4Pos.
        FileWriter.WriteLine("HZK_Form_Left/" & TheWindowLocation.HZK_Form_Left.ToString)
        FileWriter.WriteLine("HZK_Form_Top/" & TheWindowLocation.HZK_Form_Top.ToString)
        FileWriter.WriteLine("HZK_DWG_Top/" & TheWindowLocation.HZK_DWG_Top.ToString)
        FileWriter.WriteLine("HZK_DWG_Left/" & TheWindowLocation.HZK_DWG_Left.ToString)
        ' The width, font height and font width scale of the HZK_DWG group follow its Top and
        ' Left. If any of these is a Double, a fractional scale is written with the current
        ' culture's decimal separator, like every other Double in this method.
        FileWriter.WriteLine("HZK_DWG_Width/" & TheWindowLocation.HZK_DWG_Width.ToString)
        FileWriter.WriteLine("HZK_DWG_FontHeight/" & TheWindowLocation.HZK_DWG_FontHeight.ToString)
        FileWriter.WriteLine("HZK_DWG_FontWidthScale/" & TheWindowLocation.HZK_DWG_FontWidthScale.ToString)
        FileWriter.WriteLine("NC_Form_Left/" & TheWindowLocation.NC_Form_Left.ToString)
        FileWriter.WriteLine("NC_Form_Top/" & TheWindowLocation.NC_Form_Top.ToString)
        ' The key text HZK_CerateMill_Left and its Top partner are spelled exactly as the members
        ' are. Whatever reads this file gets these settings back only under this exact spelling.
        FileWriter.WriteLine("HZK_CerateMill_Left/" & TheWindowLocation.HZK_CerateMill_Left.ToString)
        FileWriter.WriteLine("HZK_CerateMill_Top/" & TheWindowLocation.HZK_CerateMill_Top.ToString)
        FileWriter.WriteLine("NC_MoreForm_Left/" & TheWindowLocation.NC_MoreForm_Left.ToString)
        FileWriter.WriteLine("NC_MoreForm_Top/" & TheWindowLocation.NC_MoreForm_Top.ToString)
        FileWriter.WriteLine("HzkHoleMoveLeft/" & TheWindowLocation.HzkHoleMoveLeft.ToString)
        FileWriter.WriteLine("HzkHoleMoveTop/" & TheWindowLocation.HzkHoleMoveTop.ToString)
        FileWriter.WriteLine("FontMoreSetup_Left/" & TheWindowLocation.FontMoreSetup_Left.ToString)
        FileWriter.WriteLine("FontMoreSetup_Top/" & TheWindowLocation.FontMoreSetup_Top.ToString)
        FileWriter.WriteLine("CreateProgNcGroup_Left/" & TheWindowLocation.CreateProgNcGroup_Left.ToString)
        FileWriter.WriteLine("CreateProgNcGroup_Top/" & TheWindowLocation.CreateProgNcGroup_Top.ToString)
        FileWriter.WriteLine("ClsFormLeft/" & TheWindowLocation.ClsFormLeft.ToString)
        FileWriter.WriteLine("ClsFormTop/" & TheWindowLocation.ClsFormTop.ToString)
        FileWriter.WriteLine("ClsFormHeight/" & TheWindowLocation.ClsFormHeight.ToString)
        FileWriter.WriteLine("ClsFormWidth/" & TheWindowLocation.ClsFormWidth.ToString)
        FileWriter.WriteLine("PostFormLeft/" & TheWindowLocation.PostFormLeft.ToString)
        FileWriter.WriteLine("PostFormTop/" & TheWindowLocation.PostFormTop.ToString)
        FileWriter.WriteLine("PostFormHeight/" & TheWindowLocation.PostFormHeight.ToString)
        FileWriter.WriteLine("PostFormWidth/" & TheWindowLocation.PostFormWidth.ToString)
        FileWriter.WriteLine("FontFormLeft/" & TheWindowLocation.FontFormLeft.ToString)
        FileWriter.WriteLine("FontFormTop/" & TheWindowLocation.FontFormTop.ToString)
        FileWriter.WriteLine("FontFormHeight/" & TheWindowLocation.FontFormHeight.ToString)
        FileWriter.WriteLine("FontFormWidth/" & TheWindowLocation.FontFormWidth.ToString)
        FileWriter.WriteLine("PointInfo_Left/" & TheWindowLocation.PointInfo_Left.ToString)
        FileWriter.WriteLine("PointInfo_Top/" & TheWindowLocation.PointInfo_Top.ToString)
        FileWriter.WriteLine("PointInfo_Width/" & TheWindowLocation.PointInfo_Width.ToString)
        ' PointInfo_Heigth is written with the member's spelling, so the stored key is
        ' PointInfo_Heigth and not PointInfo_Height.
        FileWriter.WriteLine("PointInfo_Heigth/" & TheWindowLocation.PointInfo_Heigth.ToString)
        ' Column widths are saved as separate numbered keys, 0 to 2 for ExpForm and 0 to 3 for
        ' HzkExcelOutForm. Each comes from its own member rather than from an array, so the index
        ' in the key is only text. Adding a column takes a new member and a new line here.
        FileWriter.WriteLine("ExpFormColumnWidth0/" & TheWindowLocation.ExpFormColumnWidth0.ToString)
        FileWriter.WriteLine("ExpFormColumnWidth1/" & TheWindowLocation.ExpFormColumnWidth1.ToString)
        FileWriter.WriteLine("ExpFormColumnWidth2/" & TheWindowLocation.ExpFormColumnWidth2.ToString)
        FileWriter.WriteLine("HzkExcelOutFormColmunWidth0/" & TheWindowLocation.HzkExcelOutFormColmunWidth0.ToString)
        FileWriter.WriteLine("HzkExcelOutFormColmunWidth1/" & TheWindowLocation.HzkExcelOutFormColmunWidth1.ToString)
        FileWriter.WriteLine("HzkExcelOutFormColmunWidth2/" & TheWindowLocation.HzkExcelOutFormColmunWidth2.ToString)
        FileWriter.WriteLine("HzkExcelOutFormColmunWidth3/" & TheWindowLocation.HzkExcelOutFormColmunWidth3.ToString)
        ' The ExpForm size and position follow its column widths, and the height key is spelled
        ' ExpFormHeigth like its member.
        FileWriter.WriteLine("ExpFormHeigth/" & TheWindowLocation.ExpFormHeigth.ToString)
        FileWriter.WriteLine("ExpFormLeft/" & TheWindowLocation.ExpFormLeft.ToString)
        FileWriter.WriteLine("ExpFormTop/" & TheWindowLocation.ExpFormTop.ToString)
        FileWriter.WriteLine("ExpFormWidth/" & TheWindowLocation.ExpFormWidth.ToString)
        ' String settings are joined with & and no ToString. Concatenating Nothing this way writes
        ' an empty value instead of throwing.
        FileWriter.WriteLine("TemplateOperationName/" & NXCAMSetup.TemplateOperationName)
        ' Saved under the key NCProgramName, although the field is ProgramNameBase.
        FileWriter.WriteLine("NCProgramName/" & NXCAMSetup.ProgramNameBase)
        ' If NXCAMSetup is an object reference holding Nothing, the TemplateOperationName line
        ' above has already thrown, and the file ends with the ExpForm lines.
        FileWriter.WriteLine("CreateSubGroup/" & NXCAMSetup.CreateSubGroup.ToString)
        FileWriter.WriteLine("OperGroupOneByOne/" & NXCAMSetup.OperGroupOneByOne.ToString)
        FileWriter.WriteLine("OperationType/" & NXCAMSetup.OperationType.ToString)
        FileWriter.WriteLine("CreatOperManul/" & NXCAMSetup.CreatOperManul.ToString)
        FileWriter.WriteLine("OperNameBreakAtSpaceChar/" & NXCAMSetup.OperNameBreakAtSpaceChar.ToString)
        ' SubProgramNameNum and SubNameWordNum are counts. If they are integers, their text
        ' carries no decimal separator, so the culture concern that applies to Doubles does not
        ' arise for these two lines.
        FileWriter.WriteLine("SubProgramNameNum/" & NXCAMSetup.SubProgramNameNum.ToString)
        FileWriter.WriteLine("SubNameWordNum/" & NXCAMSetup.SubNameWordNum.ToString)
        FileWriter.WriteLine("BoundaryOn/" & NXCAMSetup.BoundaryOn.ToString)
        FileWriter.WriteLine("AddNormalDepth/" & NXCAMSetup.AddNormalDepth.ToString)
        FileWriter.WriteLine("ShowNormalDepthWhenCreated/" & NXCAMSetup.ShowNormalDepthWhenCreated.ToString)
        FileWriter.WriteLine("OperationRotateID/" & NXCAMSetup.OperationRotateID.ToString)
        FileWriter.WriteLine("BoundaryCutMode/" & NXCAMSetup.BoundaryCutMode.ToString)
        ' The drill values from DrillDelayTime to DrillTipDepth are written as bare numbers with
        ' no unit. The file records only the magnitude, and the unit is whatever the code using
        ' these members assumes.
        FileWriter.WriteLine("DrillDelayTime/" & NXCAMSetup.DrillDelayTime.ToString)
        FileWriter.WriteLine("DrillOperType/" & NXCAMSetup.DrillOperType.ToString)
        FileWriter.WriteLine("DrillRetractDist/" & NXCAMSetup.DrillRetractDist.ToString)
        FileWriter.WriteLine("DrillStepDist/" & NXCAMSetup.DrillStepDist.ToString)
        FileWriter.WriteLine("DrillTipDepth/" & NXCAMSetup.DrillTipDepth.ToString)
        FileWriter.WriteLine("DrillToolAxisVectType/" & NXCAMSetup.DrillToolAxisVectType.ToString)
        ' The tool axis is kept as six independent keys: the direction i, j, k, then X, Y, Z.
        ' Nothing here normalises or checks them, so a direction held as 0, 0 and 2 is stored as
        ' 0, 0 and 2. A file cut short by an exception can hold some of the six and not the rest.
        FileWriter.WriteLine("DrillToolAxis_i/" & NXCAMSetup.DrillToolAxis_i.ToString)
        FileWriter.WriteLine("DrillToolAxis_j/" & NXCAMSetup.DrillToolAxis_j.ToString)
        FileWriter.WriteLine("DrillToolAxis_k/" & NXCAMSetup.DrillToolAxis_k.ToString)
        FileWriter.WriteLine("DrillToolAxis_X/" & NXCAMSetup.DrillToolAxis_X.ToString)
        FileWriter.WriteLine("DrillToolAxis_Y/" & NXCAMSetup.DrillToolAxis_Y.ToString)
        FileWriter.WriteLine("DrillToolAxis_Z/" & NXCAMSetup.DrillToolAxis_Z.ToString)
        ' The key BoundrayClose holds DriveTypeFlag. No field of the key's name is written here.
        FileWriter.WriteLine("BoundrayClose/" & NXCAMSetup.DriveTypeFlag.ToString)
        FileWriter.WriteLine("DivByFontColor/" & NXCAMSetup.DivByFontColor.ToString)
        FileWriter.WriteLine("DivToolPathID/" & NXCAMSetup.DivToolPathID.ToString)
        FileWriter.WriteLine("DivToolPathUseTool/" & NXCAMSetup.DivToolPathUseTool.ToString)
        FileWriter.WriteLine("DivToolPtahLen/" & NXCAMSetup.DivToolPtahLen.ToString)
        FileWriter.WriteLine("DivToolPathTolPer/" & NXCAMSetup.DivToolPathTolPer.ToString)
        ' ToolName is joined without ToString, like the other strings. The tool dimensions that
        ' follow are separate lines, so the file keeps a name together with its numbers only when
        ' every one of these lines is written.
        FileWriter.WriteLine("ToolName/" & NXCAMSetup.ToolName)
        ' ToolDiameter and ToolRadius are saved independently, and neither is derived from the
        ' other here. A diameter of 10 beside a radius of 4 is written as ToolDiameter/10 and
        ' ToolRadius/4, exactly as held.
        FileWriter.WriteLine("ToolDiameter/" & NXCAMSetup.ToolDiameter.ToString)
        FileWriter.WriteLine("ToolRadius/" & NXCAMSetup.ToolRadius.ToString)
        FileWriter.WriteLine("ToolLength/" & NXCAMSetup.ToolLength.ToString)
        FileWriter.WriteLine("FlutLength/" & NXCAMSetup.FlutLength.ToString)
        FileWriter.WriteLine("ToolTaperAngle/" & NXCAMSetup.ToolTaperAngle.ToString)
        FileWriter.WriteLine("MillToolTipAngle/" & NXCAMSetup.MillToolTipAngle.ToString)
        ' TextPartStock, TextDepth and TextLayerDepth are saved as three separate numbers. Nothing
        ' here compares them, so any relation among them, such as TextLayerDepth above TextDepth,
        ' is saved without change.
        FileWriter.WriteLine("TextPartStock/" & NXCAMSetup.TextPartStock.ToString)
        FileWriter.WriteLine("TextDepth/" & NXCAMSetup.TextDepth.ToString)
        FileWriter.WriteLine("TextLayerDepth/" & NXCAMSetup.TextLayerDepth.ToString)
        FileWriter.WriteLine("OperationDepthOffset/" & NXCAMSetup.OperationDepthOffset.ToString)
        FileWriter.WriteLine("OperationRotateAngle/" & NXCAMSetup.OperationRotateAngle.ToString)
        FileWriter.WriteLine("NormalHzkRetractClampAngle/" & NXCAMSetup.NormalHzkRetractClampAngle.ToString)
        ' FaceProfileTolearnce and FaceProfileToolPathTolearnce are two distinct values, and both
        ' keys keep the members' spelling.
        FileWriter.WriteLine("FaceProfileTolearnce/" & NXCAMSetup.FaceProfileTolearnce.ToString)
        FileWriter.WriteLine("FaceProfileToolPathTolearnce/" & NXCAMSetup.FaceProfileToolPathTolearnce.ToString)
        FileWriter.WriteLine("ProgramDiv/" & NXCAMSetup.ProgramDiv.ToString)
        FileWriter.WriteLine("DivByChar/" & NXCAMSetup.DivByChar.ToString)
        FileWriter.WriteLine("DivByCharNum/" & NXCAMSetup.DivByCharNum.ToString)
        FileWriter.WriteLine("NormalDirection/" & NXCAMSetup.NormalDirection.ToString)
        ' TheClsFilePath is a field outside NXCAMSetup, written in the middle of that group.
        ' Backslashes in a Windows path pass through unchanged. The file's only structure is the
        ' "/" after each key and the line break after each value.
        FileWriter.WriteLine("TheClsFilePath/" & TheClsFilePath)
        FileWriter.WriteLine("RightTopStart/" & NXCAMSetup.RightTopStart.ToString)
        FileWriter.WriteLine("UpToLow/" & NXCAMSetup.UpToLow.ToString)
        FileWriter.WriteLine("ClosedShortPath/" & NXCAMSetup.ClosedShortPath.ToString)
        FileWriter.WriteLine("ReadCutterLibFileID/" & NXCAMSetup.ReadCutterLibFileID.ToString)
        FileWriter.WriteLine("WholeCurveFirst/" & NXCAMSetup.WholeCurveFirst.ToString)
        FileWriter.WriteLine("DivCurveToLineID/" & NXCAMSetup.DivCurveToLineID.ToString)
        FileWriter.WriteLine("DivCurveLineStep/" & NXCAMSetup.DivCurveLineStep.ToString)
        FileWriter.WriteLine("DivDriveCurveToSingleCharID/" & NXCAMSetup.DivDriveCurveToSingleCharID.ToString)
        FileWriter.WriteLine("DivDriveCurveFrameSlantAngle/" & NXCAMSetup.DivDriveCurveFrameSlantAngle.ToString)
        ' The key WholeCurveTolearnce holds WholeCurveSegmentMinLen.
        FileWriter.WriteLine("WholeCurveTolearnce/" & NXCAMSetup.WholeCurveSegmentMinLen.ToString)
        FileWriter.WriteLine("DivFromOutToIn/" & NXCAMSetup.DivFromOutToIn.ToString)
        FileWriter.WriteLine("Circle_First/" & NXCAMSetup.Circle_First.ToString)
        ' These three values come from UG_Curve, yet they sit among the NXCAMSetup lines. A
        ' value's position in the file does not show which object owns it.
        FileWriter.WriteLine("TheDivLineLength/" & UG_Curve.TheDivLineLength.ToString)
        FileWriter.WriteLine("TheDiv360Check/" & UG_Curve.TheDiv360Check.ToString)
        FileWriter.WriteLine("TheDivLineShowSolid/" & UG_Curve.TheDivLineShowSolid.ToString)
        ' PostLastIndex, ClsLastIndex and PostLastMacIndex go through ToString, while
        ' PostLastNcExten between them is a string joined directly. An extension held as Nothing
        ' therefore produces the line PostLastNcExten/ with nothing after the slash.
        FileWriter.WriteLine("PostLastIndex/" & NXCAMSetup.PostLastIndex.ToString)
        FileWriter.WriteLine("PostLastNcExten/" & NXCAMSetup.PostLastNcExten)
        FileWriter.WriteLine("ClsLastIndex/" & NXCAMSetup.ClsLastIndex.ToString)
        FileWriter.WriteLine("PostLastMacIndex/" & NXCAMSetup.PostLastMacIndex.ToString)
        FileWriter.WriteLine("CheckMcs/" & NXCAMSetup.CheckMcs.ToString)
        FileWriter.WriteLine("LastMcs/" & NXCAMSetup.LastMcs.ToString)
        FileWriter.WriteLine("ProjVectType/" & NXCAMSetup.ProjVectType.ToString)
        ' The projection point and vector are six keys: coordinates x, y and z, then components i,
        ' j and k. Whole numbers carry no decimal separator. A vector of 0, 0 and 1 held in
        ' Doubles therefore writes iProjVect/0, jProjVect/0 and kProjVect/1 under any culture.
        FileWriter.WriteLine("xProjPt/" & NXCAMSetup.xProjPt.ToString)
        FileWriter.WriteLine("yProjPt/" & NXCAMSetup.yProjPt.ToString)
        FileWriter.WriteLine("zProjPt/" & NXCAMSetup.zProjPt.ToString)
        FileWriter.WriteLine("iProjVect/" & NXCAMSetup.iProjVect.ToString)
        FileWriter.WriteLine("jProjVect/" & NXCAMSetup.jProjVect.ToString)
        FileWriter.WriteLine("kProjVect/" & NXCAMSetup.kProjVect.ToString)
        ' There is no ToString here, so & converts the value with Visual Basic's own string
        ' conversion. If the value is a Boolean, that gives True or False, the same text ToString
        ' would give. If it is a reference holding Nothing, it gives an empty value rather than an
        ' exception.
        FileWriter.WriteLine("ReserveAfterCreateID/" & NXCAMSetup.ReserveAfterCreateID)
        FileWriter.WriteLine("CamParmSwitchOpen/" & NXCAMSetup.CamParmSwitchOpen.ToString)
        FileWriter.WriteLine("ToolPathCenType/" & NXCAMSetup.ToolPathCenType.ToString)
        FileWriter.WriteLine("ToolPathCutDirection/" & NXCAMSetup.ToolPathCutDirection.ToString)
        FileWriter.WriteLine("ToolPathStepType/" & NXCAMSetup.ToolPathStepType.ToString)
        ' The distance settings from DistRegionDist and the feed settings through SpindleSpeed
        ' form one fixed block. DistBetwennFedratRapid is the only key in it that differs from its
        ' member's name.
        FileWriter.WriteLine("DistRegionDist/" & NXCAMSetup.DistRegionDist.ToString)
        FileWriter.WriteLine("DistFirstLastRapid/" & NXCAMSetup.DistFirstLastRapid.ToString)
        ' The key DistBetwennFedratRapid holds DistBetwennRapid.
        FileWriter.WriteLine("DistBetwennFedratRapid/" & NXCAMSetup.DistBetwennRapid.ToString)
        FileWriter.WriteLine("DistRapid/" & NXCAMSetup.DistRapid.ToString)
        FileWriter.WriteLine("DistEnageRetract/" & NXCAMSetup.DistEnageRetract.ToString)
        FileWriter.WriteLine("ApproachFedratRapid/" & NXCAMSetup.ApproachFedratRapid.ToString)
        FileWriter.WriteLine("TraversalFedratRapid/" & NXCAMSetup.TraversalFedratRapid.ToString)
        FileWriter.WriteLine("DepartureFedratRapid/" & NXCAMSetup.DepartureFedratRapid.ToString)
        FileWriter.WriteLine("FedratEnage/" & NXCAMSetup.FedratEnage.ToString)
        FileWriter.WriteLine("FedratCut/" & NXCAMSetup.FedratCut.ToString)
        FileWriter.WriteLine("FedratFirstCut/" & NXCAMSetup.FedratFirstCut.ToString)
        FileWriter.WriteLine("FedratStepCut/" & NXCAMSetup.FedratStepCut.ToString)
        FileWriter.WriteLine("FedratRetract/" & NXCAMSetup.FedratRetract.ToString)
        FileWriter.WriteLine("SpindleSpeed/" & NXCAMSetup.SpindleSpeed.ToString)
        ' This key and CutStepValue_DiaPercent, written further down, both carry
        ' CutStepValue_DiaPercent. The two lines therefore always hold the same number.
        FileWriter.WriteLine("CutStepValue/" & NXCAMSetup.CutStepValue_DiaPercent.ToString)
        ' CutStepNum and CutOutStepNum are saved between the two lines that both carry
        ' CutStepValue_DiaPercent. A file cut short after this point therefore holds CutStepValue
        ' but not CutStepValue_DiaPercent.
        FileWriter.WriteLine("CutStepNum/" & NXCAMSetup.CutStepNum.ToString)
        FileWriter.WriteLine("CutOutStepNum/" & NXCAMSetup.CutOutStepNum.ToString)
        FileWriter.WriteLine("CutAngleType/" & NXCAMSetup.CutAngleType.ToString)
        FileWriter.WriteLine("SideClearType/" & NXCAMSetup.SideClearType.ToString)
        FileWriter.WriteLine("CutAngleToXC/" & NXCAMSetup.CutAngleToXC.ToString)
        FileWriter.WriteLine("RegionConnectionID/" & NXCAMSetup.RegionConnectionID.ToString)
        FileWriter.WriteLine("ClearIslandConerID/" & NXCAMSetup.ClearIslandConerID.ToString)
        FileWriter.WriteLine("ClearProfile_OppSide/" & NXCAMSetup.ClearProfile_OppSide.ToString)
        FileWriter.WriteLine("ClearProfile_Opp2Side/" & NXCAMSetup.ClearProfile_Opp2Side.ToString)
        FileWriter.WriteLine("EndLastProfileID/" & NXCAMSetup.EndLastProfileID.ToString)
        FileWriter.WriteLine("UseOneCutSpeedID/" & NXCAMSetup.UseOneCutSpeedID.ToString)
        FileWriter.WriteLine("EndLastProfileStock/" & NXCAMSetup.EndLastProfileStock.ToString)
        ' The key CutStepValue_Const holds CutStepValue_mm_Const.
        FileWriter.WriteLine("CutStepValue_Const/" & NXCAMSetup.CutStepValue_mm_Const.ToString)
        FileWriter.WriteLine("CutStepValue_Scallop/" & NXCAMSetup.CutStepValue_Scallop.ToString)
        FileWriter.WriteLine("CutStepValue_DiaPercent/" & NXCAMSetup.CutStepValue_DiaPercent.ToString)
        ' The key TolBoundary holds ToleranceBoundary, and the next key, ToleranceCurveDrive,
        ' holds CurveDriveTolearnceValue.
        FileWriter.WriteLine("TolBoundary/" & NXCAMSetup.ToleranceBoundary.ToString)
        FileWriter.WriteLine("ToleranceCurveDrive/" & NXCAMSetup.CurveDriveTolearnceValue.ToString)
        ' CutStepLengthType and CutStepPercentDiaValue sit after the several CutStepValue keys.
        ' Every step value is saved on each call, whichever type is selected, so the file holds
        ' all of them at once.
        FileWriter.WriteLine("CutStepLengthType/" & NXCAMSetup.CutStepLengthType.ToString)
        FileWriter.WriteLine("CutStepPercentDiaValue/" & NXCAMSetup.CutStepPercentDiaValue.ToString)
        ' Written as the literal True on every save, so this key never records False whatever the
        ' current state.
        FileWriter.WriteLine("GenerateToolPath/True")
        ' OpenToolPathStartEvent and OpenToolPathEndEvent are written apart, with the
        ' InsertToolAxis values between them.
        FileWriter.WriteLine("OpenToolPathStartEvent/" & NXCAMSetup.OpenToolPathStartEvent.ToString)
        FileWriter.WriteLine("ProgramAutoStartAngle/" & NXCAMSetup.ProgramAutoStartAngle.ToString)
        FileWriter.WriteLine("InsertToolAxis_Auto/" & NXCAMSetup.InsertToolAxis_Auto.ToString)
        FileWriter.WriteLine("InsertToolAxisAngle/" & NXCAMSetup.InsertToolAxisAngle.ToString)
        FileWriter.WriteLine("InsertToolAxisStepLen/" & NXCAMSetup.InsertToolAxisStepLen.ToString)
        FileWriter.WriteLine("InsertToolAxisMethod/" & NXCAMSetup.InsertToolAxisMethod.ToString)
        FileWriter.WriteLine("OpenToolPathEndEvent/" & NXCAMSetup.OpenToolPathEndEvent.ToString)
        FileWriter.WriteLine("UsePartBoundary/" & NXCAMSetup.UsePartBoundary.ToString)
        ' From here, most values are fields named without a qualifier. Visual Basic resolves these
        ' to members of this module or of another module in scope, not to members of NXCAMSetup or
        ' TheWindowLocation.
        FileWriter.WriteLine("DeleteInputOffsetValue/" & DeleteInputOffsetValue.ToString)
        FileWriter.WriteLine("CurveOffsetValue/" & CurveOffsetValue.ToString)
        FileWriter.WriteLine("CurveOffsetExtensionValue/" & CurveOffsetExtensionValue.ToString)
        FileWriter.WriteLine("RectOffsetCurveEnd_ID/" & RectOffsetCurveEnd_ID.ToString)
        ' RoughOffset_ID is the one value in this stretch taken from UG_Curve.
        FileWriter.WriteLine("RoughOffset_ID/" & UG_Curve.RoughOffset_ID.ToString)
        FileWriter.WriteLine("FilterShortLengthCurve/" & FilterShortLengthCurve.ToString)
        FileWriter.WriteLine("OutDriveCurveColor/" & OutDriveCurveColor.ToString)
        ' The key InDriveCurvecolor has a lowercase c, while the member is InDriveCurveColor. Only
        ' the key's spelling reaches the file.
        FileWriter.WriteLine("InDriveCurvecolor/" & InDriveCurveColor.ToString)
        FileWriter.WriteLine("OpenDriveCurveColor/" & OpenDriveCurveColor.ToString)
        FileWriter.WriteLine("CurveObligeToAcadXYPlain/" & CurveObligeToAcadXYPlain.ToString)
        FileWriter.WriteLine("GroupCurveTo_ZWCAD_AutoCAD/" & GroupCurveTo_ZWCAD_AutoCAD.ToString)
        FileWriter.WriteLine("BreakSplineForAcad/" & BreakSplineForAcad.ToString)
        FileWriter.WriteLine("AutoFitCurrentView/" & AutoFitCurrentView.ToString)
        FileWriter.WriteLine("AutoFitToHilightObj/" & AutoFitToHilightObj.ToString)
        FileWriter.WriteLine("ShowTempMessageBoolean/" & ShowTempMessageBoolean.ToString)
        FileWriter.WriteLine("HzkHoleDistRoundID/" & HzkHoleDistRoundID.ToString)
        FileWriter.WriteLine("ShowTempMessageTime/" & ShowTempMessageTime.ToString)
        FileWriter.WriteLine("ExportToZWCAD_AutoCAD/" & ExportToZWCAD_AutoCAD.ToString)
        FileWriter.WriteLine("ShowReadFontLibWindow/" & ShowReadFontLibWindow.ToString)
        FileWriter.WriteLine("ShowTextCenPtTrack/" & ShowTextCenPtTrack.ToString)
        FileWriter.WriteLine("Update_ReplaceFirst/" & Update_ReplaceFirst.ToString)
        FileWriter.WriteLine("CharFillAreaScale/" & CharFillAreaScale.ToString)
        FileWriter.WriteLine("OverlapCurveNum/" & OverlapCurveNum.ToString)

        ' TheRotAngleDecimalNum and TheTotalAngleDecimalNum are saved like the other values. This
        ' method does no rounding of any value it writes.
        FileWriter.WriteLine("TheRotAngleDecimalNum/" & TheRotAngleDecimalNum.ToString)
        FileWriter.WriteLine("TheTotalAngleDecimalNum/" & TheTotalAngleDecimalNum.ToString)
        FileWriter.WriteLine("TheVectComputLength/" & TheVectComputLength.ToString)
        FileWriter.WriteLine("TheCurveStringRangeRadius/" & TheCurveStringRangeRadius.ToString)
        FileWriter.WriteLine("ToolPathDivPtNum/" & ToolPathDivPtNum.ToString)
        FileWriter.WriteLine("TheSolidFillBoolean3DStock/" & TheSolidFillBoolean3DStock.ToString)
        FileWriter.WriteLine("SpaceCharDefaultWidthBy/" & SpaceCharDefaultWidthBy.ToString)
        FileWriter.WriteLine("TheArcTextUpdateType/" & TheArcTextUpdateType.ToString)
        FileWriter.WriteLine("MainFormAutoClose/" & MainFormAutoClose.ToString)


        ' The key TextBoxScreenSize holds DisplayScreenSize.
        FileWriter.WriteLine("TextBoxScreenSize/" & DisplayScreenSize.ToString)
        FileWriter.WriteLine("AcadLineTypeScale/" & AcadLineTypeScale.ToString)
        FileWriter.WriteLine("DeleteTempFile/" & DeleteTempFile.ToString)
        FileWriter.WriteLine("Hzk_Hole_Distance_Delat/" & Hzk_Hole_Distance_Delat.ToString)
        FileWriter.WriteLine("Hzk_Hole_Distance_Sink/" & Hzk_Hole_Distance_Sink.ToString)
        FileWriter.WriteLine("TheClsDecimal/" & TheClsDecimal.ToString)
        FileWriter.WriteLine("MaxLenInLib/" & MaxLenInLib.ToString)
        ' TheSpline_Degree and TheSpline_Type are written as consecutive keys. Neither is range
        ' checked here, so a degree of 0 or a negative number is saved as it stands.
        FileWriter.WriteLine("TheSpline_Degree/" & TheSpline_Degree.ToString)
        FileWriter.WriteLine("TheSpline_Type/" & TheSpline_Type.ToString)
        FileWriter.WriteLine("HzkHoleNumberDisplayTextHeigh/" & HzkHoleNumberDisplayTextHeigh.ToString)
        FileWriter.WriteLine("TheFillPartWidthDelat/" & TheFillPartWidthDelat.ToString)
        FileWriter.WriteLine("TheUserIniFillCurveColor/" & TheUserIniFillCurveColor.ToString)
        FileWriter.WriteLine("TheUserIniFillCurveFixed/" & TheUserIniFillCurveFixed.ToString)


        FileWriter.WriteLine("DrawDrftLabelText/" & DrawDrftLabelText.ToString)

        FileWriter.WriteLine("DrawOnlyUsePartProfile/" & DrawOnlyUsePartProfile.ToString)

        FileWriter.WriteLine("MirrorTextByTotalAngleLine/" & MirrorTextByTotalAngleLine.ToString)
        ' TheInsideFontLibFilePath is a path string joined directly. Nothing here writes an empty
        ' value instead of stopping the save, unlike the ToString lines further down.
        FileWriter.WriteLine("TheInsideFontLibFilePath/" & TheInsideFontLibFilePath)
        FileWriter.WriteLine("RtboxInsideLibZoom/" & RtboxInsideLibZoom.ToString)
        ' TheDistLocation goes through ToString, but the next key takes its text from a separate
        ' string field. The two values are therefore not formatted the same way.
        FileWriter.WriteLine("TheDistLocation/" & TheDistLocation.ToString)
        ' Written from the string TheDistSpecifyRadStr. The saved text is exactly what that string
        ' holds, not a number formatted here.
        FileWriter.WriteLine("TheDistSpecifyRad/" & TheDistSpecifyRadStr)
        ' SourceFileOnlyPath is another string joined directly, while AutoSaveSourceFile after it
        ' goes through ToString.
        FileWriter.WriteLine("SourceFileOnlyPath/" & SourceFileOnlyPath)
        FileWriter.WriteLine("AutoSaveSourceFile/" & AutoSaveSourceFile.ToString)
        FileWriter.WriteLine("DrawToolAxisLine/" & DrawToolAxisLine.ToString)
        ' The key DrillToolTipAngle holds TheDrillToolTipAngle. This is a separate value from
        ' MillToolTipAngle, which is saved with the tool data.
        FileWriter.WriteLine("DrillToolTipAngle/" & TheDrillToolTipAngle.ToString)
        FileWriter.WriteLine("Text3DColorUseParent/" & Text3DColorUseParent.ToString)

        FileWriter.WriteLine("CAMCutStepMinLen/" & CAMCutStepMinLen.ToString)
        ' The draft label settings from DraftLabelCharHeight to DraftLabelTextRot form a block of
        ' eleven keys. Each is read when its own line runs, and none is derived from another here.
        FileWriter.WriteLine("DraftLabelCharHeight/" & DraftLabelCharHeight.ToString)
        FileWriter.WriteLine("DraftLabelCharScale/" & DraftLabelCharScale.ToString)
        FileWriter.WriteLine("DraftLabelCharDistScale/" & DraftLabelCharDistScale.ToString)
        FileWriter.WriteLine("DraftLabelCharLineDistScale/" & DraftLabelCharLineDistScale.ToString)
        FileWriter.WriteLine("DraftLabelRemOutOpt/" & DraftLabelRemOutOpt.ToString)
        FileWriter.WriteLine("DraftLabelArrowLocation/" & DraftLabelArrowLocation.ToString)
        FileWriter.WriteLine("DraftLabelLocationOffset/" & DraftLabelLocationOffset.ToString)
        FileWriter.WriteLine("DraftLabelArrowSize/" & DraftLabelArrowSize.ToString)
        FileWriter.WriteLine("DraftLabelArrowAngle/" & DraftLabelArrowAngle.ToString)
        FileWriter.WriteLine("DraftLabelOffset/" & DraftLabelOffset.ToString)
        FileWriter.WriteLine("DraftLabelTextRot/" & DraftLabelTextRot.ToString)
        FileWriter.WriteLine("SmoothSplineDistTol/" & SmoothSplineDistTol.ToString)
        FileWriter.WriteLine("SmoothSplineAngleTol/" & SmoothSplineAngleTol.ToString)
        FileWriter.WriteLine("SmoothSplineSegmentNum/" & SmoothSplineSegmentNum.ToString)
        FileWriter.WriteLine("SmoothSplineSegmentLen/" & SmoothSplineSegmentLen.ToString)
        FileWriter.WriteLine("SmoothSpLineMaxDegree/" & SmoothSpLineMaxDegree.ToString)

        ' Each color array is saved as three keys whose suffix is the array index, so every array
        ' needs at least three elements. A shorter array throws IndexOutOfRangeException and
        ' leaves the file cut off at this point.
        FileWriter.WriteLine("TextColorRgb_0/" & TextColorRgb(0).ToString)
        FileWriter.WriteLine("TextColorRgb_1/" & TextColorRgb(1).ToString)
        FileWriter.WriteLine("TextColorRgb_2/" & TextColorRgb(2).ToString)
        FileWriter.WriteLine("CenLineColorRgb_0/" & CenLineColorRgb(0).ToString)
        FileWriter.WriteLine("CenLineColorRgb_1/" & CenLineColorRgb(1).ToString)
        FileWriter.WriteLine("CenLineColorRgb_2/" & CenLineColorRgb(2).ToString)
        FileWriter.WriteLine("FillColorRgb_0/" & FillColorRgb(0).ToString)
        FileWriter.WriteLine("FillColorRgb_1/" & FillColorRgb(1).ToString)
        FileWriter.WriteLine("FillColorRgb_2/" & FillColorRgb(2).ToString)
        FileWriter.WriteLine("BoundaryColorRgb_0/" & BoundaryColorRgb(0).ToString)
        FileWriter.WriteLine("BoundaryColorRgb_1/" & BoundaryColorRgb(1).ToString)
        FileWriter.WriteLine("BoundaryColorRgb_2/" & BoundaryColorRgb(2).ToString)
        FileWriter.WriteLine("Text3DColorRgb_0/" & Text3DColorRgb(0).ToString)
        FileWriter.WriteLine("Text3DColorRgb_1/" & Text3DColorRgb(1).ToString)
        FileWriter.WriteLine("Text3DColorRgb_2/" & Text3DColorRgb(2).ToString)

        ' The hole color arrays follow the same three-index pattern. A SinkHoleColorRgb holding
        ' 255, 128 and 0 produces SinkHoleColorRgb_0/255, SinkHoleColorRgb_1/128 and
        ' SinkHoleColorRgb_2/0. Elements past index 2 are never written, and nothing here checks
        ' that a value fits the range 0 to 255.
        FileWriter.WriteLine("SinkHoleColorRgb_0/" & SinkHoleColorRgb(0).ToString)
        FileWriter.WriteLine("SinkHoleColorRgb_1/" & SinkHoleColorRgb(1).ToString)
        FileWriter.WriteLine("SinkHoleColorRgb_2/" & SinkHoleColorRgb(2).ToString)
        FileWriter.WriteLine("HoleColorRgb_0/" & HoleColorRgb(0).ToString)
        FileWriter.WriteLine("HoleColorRgb_1/" & HoleColorRgb(1).ToString)
        FileWriter.WriteLine("HoleColorRgb_2/" & HoleColorRgb(2).ToString)
        FileWriter.WriteLine("MHoleColorRgb_0/" & MHoleColorRgb(0).ToString)
        FileWriter.WriteLine("MHoleColorRgb_1/" & MHoleColorRgb(1).ToString)
        FileWriter.WriteLine("MHoleColorRgb_2/" & MHoleColorRgb(2).ToString)
        FileWriter.WriteLine("VentHoleColorRgb_0/" & VentHoleColorRgb(0).ToString)
        FileWriter.WriteLine("VentHoleColorRgb_1/" & VentHoleColorRgb(1).ToString)
        FileWriter.WriteLine("VentHoleColorRgb_2/" & VentHoleColorRgb(2).ToString)
        FileWriter.WriteLine("VentLineColorRgb_0/" & VentLineColorRgb(0).ToString)
        FileWriter.WriteLine("VentLineColorRgb_1/" & VentLineColorRgb(1).ToString)
        FileWriter.WriteLine("VentLineColorRgb_2/" & VentLineColorRgb(2).ToString)

        ' One label key follows for each of the ten color arrays above, in the same order from
        ' Text to VentLine. Labels and arrays are separate members, and nothing here keeps a label
        ' in step with its RGB values.
        FileWriter.WriteLine("TextColorLabel/" & TextColorLabel.ToString)
        FileWriter.WriteLine("CenLineColorLabel/" & CenLineColorLabel.ToString)
        FileWriter.WriteLine("FillColorLabel/" & FillColorLabel.ToString)
        FileWriter.WriteLine("BoundaryColorLabel/" & BoundaryColorLabel.ToString)
        FileWriter.WriteLine("Text3DColorLabel/" & Text3DColorLabel.ToString)
        FileWriter.WriteLine("SinkHoleColorLabel/" & SinkHoleColorLabel.ToString)
        FileWriter.WriteLine("HoleColorLabel/" & HoleColorLabel.ToString)
        FileWriter.WriteLine("MHoleColorLabel/" & MHoleColorLabel.ToString)
        FileWriter.WriteLine("VentHoleColorLabel/" & VentHoleColorLabel.ToString)
        FileWriter.WriteLine("VentLineColorLabel/" & VentLineColorLabel.ToString)

        FileWriter.WriteLine("TheManuSolidFillHeight/" & TheManuSolidFillHeight.ToString)
        FileWriter.WriteLine("TheManuSolidFillTopWidth/" & TheManuSolidFillTopWidth.ToString)
        FileWriter.WriteLine("TheManuSolidFillDoubleAngle/" & TheManuSolidFillDoubleAngle.ToString)
        FileWriter.WriteLine("TheManuCloseSolidDoubleAngle/" & TheManuCloseSolidDoubleAngle.ToString)
        FileWriter.WriteLine("TheManuCloseSolidHeight/" & TheManuCloseSolidHeight.ToString)
        FileWriter.WriteLine("TheManuCloseSolidToolRadius/" & TheManuCloseSolidToolRadius.ToString)
        ' TheManuCloseSolidRadius_ID and TheManuCloseSolidTextRadius_ID are written before
        ' TheManuCloseSolidTextRadiusValue. That value is saved whatever the ID fields hold.
        FileWriter.WriteLine("TheManuCloseSolidRadius_ID/" & TheManuCloseSolidRadius_ID.ToString)
        FileWriter.WriteLine("TheManuCloseSolidTextRadius_ID/" & TheManuCloseSolidTextRadius_ID.ToString)
        FileWriter.WriteLine("TheManuCloseSolidTextRadiusValue/" & TheManuCloseSolidTextRadiusValue.ToString)


        FileWriter.WriteLine("TextPartSplitterWidth/" & TextPartSplitterWidth.ToString)

        FileWriter.WriteLine("UpDownViewClose/" & UpDownViewClose.ToString)
        FileWriter.WriteLine("LeftRightViewClose/" & LeftRightViewClose.ToString)

        ' FillCurveUnitDistType, TheFillLineAngle and TheFillMothedType are the last lines before
        ' TheCAM_SetupFileFullName. They still reach the file when that field's ToString throws.
        FileWriter.WriteLine("FillCurveUnitDistType/" & FillCurveUnitDistType.ToString)
        FileWriter.WriteLine("TheFillLineAngle/" & TheFillLineAngle.ToString)
        FileWriter.WriteLine("TheFillMothedType/" & TheFillMothedType.ToString)
        ' Unlike the plain & used for the other strings, ToString on a field that holds Nothing
        ' throws NullReferenceException. This field must be set before saving, or every later line
        ' is lost.
        FileWriter.WriteLine("TheCAM_SetupFileFullName/" & TheCAM_SetupFileFullName.ToString)

        ' OperationDepthNormalOffset is an NXCAMSetup member placed after
        ' TheCAM_SetupFileFullName, away from OperationDepthOffset. It is lost whenever that
        ' ToString throws, even though OperationDepthOffset was already saved.
        FileWriter.WriteLine("OperationDepthNormalOffset/" & NXCAMSetup.OperationDepthNormalOffset.ToString)

        FileWriter.WriteLine("TheSinkSolidTextBooleanID/" & TheSinkSolidTextBooleanID.ToString)
        FileWriter.WriteLine("CutStepRealLengthValue/" & NXCAMSetup.CutStepRealLengthValue.ToString)
        FileWriter.WriteLine("CurveDriveTolearnceType/" & NXCAMSetup.CurveDriveTolearnceType.ToString)
        FileWriter.WriteLine("CurveDriveSegmentNum/" & NXCAMSetup.CurveDriveSegmentNum.ToString)
        ' The key CutStepValue_Type holds CutStepValue_Const_Type.
        FileWriter.WriteLine("CutStepValue_Type/" & NXCAMSetup.CutStepValue_Const_Type.ToString)
        ' CutStepValue_Percen_Const is one more step value saved on every call, alongside the
        ' Const, Scallop and DiaPercent keys above.
        FileWriter.WriteLine("CutStepValue_Percen_Const/" & NXCAMSetup.CutStepValue_Percen_Const.ToString)
        ' ToString here also throws if RefernceToolName is Nothing, with the same effect on the
        ' lines that follow.
        FileWriter.WriteLine("RefernceToolName/" & NXCAMSetup.RefernceToolName.ToString)
        ' OverlapDistance and PlanMillCutMode come after RefernceToolName, so a Nothing tool name
        ' drops them as well.
        FileWriter.WriteLine("OverlapDistance/" & NXCAMSetup.OverlapDistance.ToString)
        FileWriter.WriteLine("PlanMillCutMode/" & NXCAMSetup.PlanMillCutMode.ToString)

        ' These two are the last settings written. They are the first lines missing from the file
        ' whenever any earlier line throws.
        FileWriter.WriteLine("ShortCurveBeforeJoin_ID/" & ShortCurveBeforeJoin_ID.ToString)
        FileWriter.WriteLine("ShortCurveLengthDelat/" & ShortCurveLengthDelat.ToString)

        ' Close flushes the writer's buffer and releases the file. Lines still in the buffer are
        ' lost without it, and the handle stays open so another attempt to write this file can
        ' fail.
        Finally
        ' Close can itself throw, for example when the final flush fails on a full disk. That
        ' exception replaces any exception already leaving the Try, and the caller sees only the
        ' one from Close.
        FileWriter.Close()
        End Try
    End Sub


End Module
