Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Math
Imports System.Windows.Forms

Partial Module UG_Curve
    ''' <summary>
    ''' Parses the curve description in DefStringBuilder, one record per LF-separated line, up to
    ''' the end marker. Records are drawn in order, and a settings line changes state for every
    ''' record that follows it. At each character end, the collected curves are connected, filled,
    ''' offset, joined, related to a face, turned into solids, wrapped and placed, as the settings
    ''' ask. An error in a fill or an offset deletes that character's curves and returns, so the
    ''' rest of the text is not drawn.
    ''' </summary>
    Public Sub ReadAndDraw_ug_Curve()
        '绘制直线段、圆弧段、和样条段。
        Dim CreateTextFeatureCurve As Boolean
        ' Holds the value of the last "TheFillDistType=" line, read with CInt, and is handed to
        ' CreatCharFillCurveAuto for every character that makes hatch lines. Until such a line is
        ' read it keeps the Integer default of 0.
        Dim FilleCurevelayer As Integer
        ' Holds the record line being examined. The prefix branches strip their prefix in place
        ' with Replace, so once a settings line matches, the later tests in the same pass see only
        ' its value and fail. An "End_Of_" record keeps its full text through the character-end
        ' block because no prefix matches it.
        Dim srt As String = "Start_String"
        ' These are the field arrays from String.Split. SpRtn takes line, arc, spline and hole
        ' data, SpRtn3Arc takes three-point arcs, and CenterPnt takes the "/"-separated character
        ' center. Every split replaces them, so no field carries from one record to the next.
        Dim SpRtn(), SpRtn3Arc(), CenterPnt() As String
        ' Start point of a line record, x, y and z from fields 0 to 2 of its data line. Together
        ' with s21, the end point from fields 3 to 5, it is passed to the line creation routine.
        Dim s11(2) As Double
        Dim s21(2) As Double
        ' Center of an arc record, from fields 3 to 5 of its data line. The radius and the two
        ' angles of the same line go to v11, v22 and v32.
        Dim s22(2) As Double
        ' These are the three points a three-point arc passes through, in data-line order: fields
        ' 0 to 2, 3 to 5 and 6 to 8.
        Dim s31(2) As Double
        Dim s32(2) As Double
        Dim s33(2) As Double
        ' One-element array holding the separator character used to split every geometry data
        ' line. It is filled once, just after the declarations.
        Dim v1(0) As Char
        ' Last filled index of SplinePtSlopeUgCurve for the spline being read, reset to -1 at each
        ' spline record. The spline creation calls receive it as the point count minus one, so a
        ' spline with three point lines passes 2.
        Dim lststore As Integer = -1
        ' Main curves of the character in progress, in creation order. Tangent connect, offset,
        ' join, fill projection and wrap all read this list or append to it. The list is replaced
        ' by a fresh array at each character end.
        Dim cTagArray1() As Tag = Nothing
        ' Secondary curves (suffixes "_2" to "_9") and hole circles of the current character, with
        ' nCount1Scale as the last index. At a character end only the counter goes back to -1, so
        ' the array keeps its size and the next character overwrites the old slots from index 0.
        Dim cTagArrayScale() As Tag
        ' Position of a hole point, read from the data line after a "* Point" record. The radial
        ' scaling may rewrite it before its circle is drawn.
        Dim s1(2) As Double
        ' Last used indexes of cTagArray1 and cTagArrayScale, with -1 meaning empty. An "End_Of_"
        ' record closes a character only when at least one of them is 0 or more, so an end marker
        ' with no curves before it does nothing in that block.
        Dim nCount1, nCount1Scale As Integer
        ' Copies of the main curves whose record ends in "_1", filled alongside cTagArray1 with
        ' lststore1 as the last index. This is the only input of the library fill, which therefore
        ' runs only when lststore1 is 0 or more.
        Dim cTagArray11() As Tag = Nothing
        Dim lststore1 As Integer
        ' True when the current curve record header ends in "_1". It is set before the data line
        ' is consumed, so it reflects the header and not the numbers.
        Dim flag As Boolean
        ' Radius, start angle and end angle of an arc record, passed to CreateArc_ug_Curve in that
        ' order. Hole circles pass 0.0 and 360.0 in the same two angle slots.
        Dim v11, v22, v32 As Double
        ' Loop indexes. StrIndex is the position in the record array and is also advanced inside
        ' the body to consume data lines. The other three are scratch counters reused by several
        ' unrelated loops, so their values carry no meaning between blocks.
        Dim StrIndex, tempcount4, tempcount, tempcount5 As Integer
        ' Outline offset distance, default 1.0, set by "OutLineOffset_Value=" through Val. It also
        ' sets the fill extension, the raised connect thresholds and the TheAttribInfo4 value. The
        ' single-sided offset receives it negated.
        Dim OffsetDist As Double = 1.0
        ' Whether the offset routines are told to delete the curves they offset. It is forced back
        ' to False after any record line while OUTLineoffsetID is off. It also decides whether
        ' main curves are labeled Ofst or Text at the character end.
        Dim DeleteInputCurve As Boolean = False
        Dim DeleteOriginalCurve As Boolean = False
        ' Extension length used only by TheOffsetCurveSub, the plain offset. It is read with Val,
        ' so "5mm" yields 5 and text with no leading number yields 0.
        Dim OffsetCurveExtension As Double = 5.0
        ' Open-end option passed only to TheOffsetCurveSub. The two extrusion-based offsets do not
        ' receive it.
        Dim OffsetCurveEndOpen As Boolean = False
        ' Master switch for the outline offset. When it is off, no offset routine runs,
        ' DeleteInputCurve stays off, and the fill extension is not shortened by the offset
        ' distance.
        Dim OUTLineoffsetID As Boolean = False
        ' Passed only to TheOffsetCurveSub. Its record is lowered before the "true" test, so
        ' "True" and "TRUE" both turn it on.
        Dim RoughOffset As Boolean = False
        ' Whether tangent curves are connected before an offset, default True. A character handled
        ' by the plain offset forces it True at its end, and that forced value stays for every
        ' later character in the run.
        Dim SetConnectCurveForOffset As Boolean = True
        ' Blend options, passed to the extrusion-based offsets and to both fill-sheet builders.
        ' The fill-sheet builders get the blend flag only when the outline offset and the standard
        ' offset are both on. The closed-outline solid extrusion also gets these options. The
        ' radius starts at -1.0 until a "BlendOffsetCurveRad=" line gives one.
        Dim BlendOffsetCurve As Boolean = True
        Dim TheBlendOffsetCurveRad As Double = -1.0
        Dim BlendOffsetCurveSetMaxNotchAngle As Boolean = True
        Dim BlendOffsetCurveMaxNotchAngle As Double = 15.0
        ' Fill-line extension switch and length. The length defaults to 0.3 and is zeroed at the
        ' first character end if the switch is off. Once zeroed it stays 0 unless another
        ' "FillLineExtenValue_ID=" line sets it again.
        Dim ExtensionFillLine As Boolean = False
        Dim BlendFillLineExtensionLen As Double = 0.3
        ' Selects the single-sided offset and takes precedence over StandardOffsetID. When its
        ' record is read, the value is also copied into the module-level TheHoleSingleOffsetID.
        Dim CreatHoleOnlyForSingleOffset As Boolean = False
        ' Selects the two-sided extrusion offset when the single-sided one is off, default True.
        ' When both are off, the plain offset TheOffsetCurveSub runs instead.
        Dim StandardOffsetID As Boolean = True
        ' Combined with CreatHoleOnlyForSingleOffset at each character end to set
        ' TheHoleSingleOffsetID for the hole-follow warning and the offset routines.
        Dim MoveHoleFollowSingleOffset As Boolean = False
        ' The plain fill uses every main curve, and the library fill uses only the "_1" curves.
        ' While either is on, the optimize-curve preferences are set after each record line and
        ' stay set until Finally.
        Dim UseTextLineFill As Boolean = False
        Dim UseLibForTextFillCurve As Boolean = False
        ' Hatch parameters passed straight to CreatCharFillCurveAuto: pattern type, angle, spacing
        ' and start offset. FillLineType 3 also reverses the projection used for fill solids.
        Dim FillLineType As Integer = 0
        Dim FillLineAngleValue As Double = 0.0
        Dim FillLineDistValue As Double = 1.0
        Dim FillLineStartDelatValue As Double = 0.0
        ' Character height and width, defaults 10.0 and 6.5. CharLen also sets the length of every
        ' tool-axis line, the solid extrusion limits of -CharLen to CharLen, and the scaled
        ' connect thresholds.
        Dim CharLen As Double = 10.0
        Dim CharWidth As Double = 6.5
        ' Character center from the last "CharCenter=" line. For line text its Z is stored as 0
        ' here, while the value read stays in CharCenterZ.
        Dim cCenPt(2) As Double
        ' Raw hatch lines made by CreatCharFillCurveAuto for one character, with ReamLstStore as
        ' the last index. They exist only until the fill block's Finally queues them for deletion.
        ' LineArray keeps their projected copies.
        Dim cTagArrayTextFillLine() As Tag = Nothing
        Dim ReamLstStore As Integer = -1
        ' Run-wide log of every hatch-line tag, with FillCurveLabelIndex as the last index. It is
        ' sized inside the Try and is read only by the failure cleanups that delete fill curves.
        Dim FillCurveLabelTag() As Tag
        Dim FillCurveLabelIndex, FillIndex As Integer
        ' Preview options passed to CreatePreviewCurve for each final curve when PreviewFont_ID is
        ' on. They cover tool tip angle, diameter and depth, chord and length limits, preview type
        ' and the real-curve flag. Each is replaced by its record and holds until changed again.
        Dim PreviewFont_ID As Boolean = False
        Dim ToolTipAng As Double = 20.0
        Dim ToolTipDia As Double = 0.6
        Dim ToolTipDepth As Double = 0.6
        Dim MaxChord As Double = 0.0254
        Dim MaxLen As Double = 3.0
        Dim PreviewSecFace As Integer = 0
        Dim PrevUseRealCurve As Boolean = False
        ' Objects queued for deletion after the loop: fill sheet features that were not deleted at
        ' once, and originals replaced by a join. Only slots 0 to ObjectFindLastIndex - 1 are
        ' filled.
        Dim ObjectFindColl(CurveBoundary) As NXObject
        ' Next free slot of ObjectFindColl, which is also the number of queued objects. Queuing
        ' three objects into an empty list leaves it at 3.
        Dim ObjectFindLastIndex As Integer = 0
        ' Characters counted since the last program break when division by character is on. It
        ' goes back to 0 whenever a character's last curve gets program flag 1.
        Dim ProgDivCharIndex As Integer = 0
        ' Distance and angle tolerances for the whole run, from the custom settings or the
        ' modeling preferences. distTol is also the limit below which a curve counts as too short
        ' before a join.
        Dim distTol, angleTol As Double
        ' Faces of the fill sheet built for the current character. They are the target when the
        ' raw hatch lines are projected.
        Dim TextFillCurve() As Face = Nothing
        ' Projected hatch curves of the current character. LineArrayIndex is their last index, and
        ' it is -1 when there are none or when projection failed.
        Dim LineArray() As NXObject = Nothing
        Dim LineArrayIndex As Integer = -1
        ' Set True once any character attempts a fill. After the loop it makes the queued
        ' ObjectFindColl objects get deleted even when JoinCurve is off.
        Dim FillSheetCreated As Boolean = False
        ' Run-wide log of fill-sheet features, with FillCurveLabelObjectIndex as the last index.
        ' It is read only by the failure cleanups.
        Dim FillCurveLabelObject() As NXObject = Nothing
        Dim FillCurveLabelObjectIndex, FillObjIndex As Integer
        ' Extension handed to the fill-sheet builders, derived per character from
        ' BlendFillLineExtensionLen and the offset settings.
        Dim ExtensionValue As Double
        ' Set by "SpeciallyID=". A negative value styles the next main curve and is then reset to
        ' 0, and zero or positive values leave curves unchanged.
        Dim SpecialFillTypeIndex As Integer = 0
        ' Cleared after the boundary conflict message, so that message appears no more than once
        ' per run.
        Dim IDDrawBoundCheck As Boolean = True
        ' Output tags from RelactionCharCurveToFace for the main curves. CharRelationCount is
        ' copied from nCount1 first and is the last index used by the center/axis attribute loop
        ' and the solid sorting.
        Dim CharRelationTag() As Tag
        Dim CharRelationCount As Integer
        ' Character center on the face. FaceReturnTransofrm2dTransPt holds the normal that goes
        ' with it. Both feed the tool-axis lines, the center/axis attributes, the solid extrusions
        ' and the fill offset direction.
        Dim CenScale1(2) As Double
        Dim FaceXVect(2) As Double
        Dim FaceYVect(2) As Double
        Dim FaceReturnTransofrm2dTransPt(2) As Double
        ' Direction for fill-solid sections when an outline offset is on: the face normal for
        ' raised text and its negation for sunk text. It is assigned only while the offset face is
        ' first built, so later characters reuse the direction of that first character.
        Dim SolidFillVect(2) As Double
        ' Line definition reused for every tool-axis line. Its two point arrays get three
        ' coordinates here, before any line is created.
        Dim line1 As UFCurve.Line
        ReDim line1.start_point(2)
        ReDim line1.end_point(2)
        Dim linetag1 As Tag
        ' Part index from "TextPartAreaIndex=" and the part seen before it. A change to a new
        ' positive part restarts line numbering.
        Dim ThetextFillIndex As Integer = 0
        Dim LastTextFillIndex As Integer = 0
        ' Category from "CharColorIndex=". A value of 0 picks the C0 labels and counters, and any
        ' other value picks C1.
        Dim ThetextFillCategory As Integer = 0
        ' Line number inside the current part, written into every label as "_L<n>". It advances
        ' after each "End_Of_Line" only when Update_ReplaceFirst is set.
        Dim TheCurveLayerNum As Integer = 0
        ' Kind read from the "WrapCurveTypeUseTemp" attribute of a wrap result, used to choose its
        ' label.
        Dim StrValue1 As String = ""
        ' These are last-index counters for each curve kind and category, all starting at -1. Each
        ' labeled curve raises its counter by one, so the first curve of a kind makes it 0. At
        ' "End_Of_Line" they are written to the group object and reset.
        Dim TextCount0 As Integer = -1, TextCount1 As Integer = -1
        Dim OfstCount0 As Integer = -1, OfstCount1 As Integer = -1
        Dim FillCount0 As Integer = -1, FillCount1 As Integer = -1
        Dim HoleCount0 As Integer = -1, HoleCount1 As Integer = -1
        Dim ScndCount0 As Integer = -1, ScndCount1 As Integer = -1
        Dim ThrdCount0 As Integer = -1, ThrdCount1 As Integer = -1
        Dim FouthCount0 As Integer = -1, FouthCount1 As Integer = -1
        Dim FiveCount0 As Integer = -1, FiveCount1 As Integer = -1
        Dim SixCount0 As Integer = -1, SixCount1 As Integer = -1
        Dim SevenCount0 As Integer = -1, SevenCount1 As Integer = -1
        Dim EightCount0 As Integer = -1, EightCount1 As Integer = -1
        Dim NineCount0 As Integer = -1, NineCount1 As Integer = -1
        Dim TextLabel0 As String = "", TextLabel1 As String = ""
        Dim OfstLabel0 As String = "", OfstLabel1 As String = ""
        Dim FillLabel0 As String = "", FillLabel1 As String = ""
        Dim HoleLabel0 As String = "", HoleLabel1 As String = ""
        Dim ScndLabel0 As String = "", ScndLabel1 As String = ""
        Dim ThrdLabel0 As String = "", ThrdLabel1 As String = ""
        Dim FouthLabel0 As String = "", FouthLabel1 As String = ""
        Dim FiveLabel0 As String = "", FiveLabel1 As String = ""
        Dim SixLabel0 As String = "", SixLabel1 As String = ""
        Dim SevenLabel0 As String = "", SevenLabel1 As String = ""
        Dim EightLabel0 As String = "", EightLabel1 As String = ""
        Dim NineLabel0 As String = "", NineLabel1 As String = ""
        ' Counters for wrap results placed in 3D, chosen by the "_3d" kinds of the wrap attribute.
        ' They start at -1 and reset at each line end like the plain counters.
        Dim WrapText3DCount0 As Integer = -1, WrapText3DCount1 As Integer = -1
        Dim WrapOfst3DCount0 As Integer = -1, WrapOfst3DCount1 As Integer = -1
        Dim WrapFill3DCount0 As Integer = -1, WrapFill3DCount1 As Integer = -1
        Dim WrapHole3DCount0 As Integer = -1, WrapHole3DCount1 As Integer = -1
        Dim WrapScnd3DCount0 As Integer = -1, WrapScnd3DCount1 As Integer = -1
        Dim WrapThrd3DCount0 As Integer = -1, WrapThrd3DCount1 As Integer = -1
        Dim WrapFouth3DCount0 As Integer = -1, WrapFouth3DCount1 As Integer = -1
        Dim WrapFive3DCount0 As Integer = -1, WrapFive3DCount1 As Integer = -1
        Dim WrapSix3DCount0 As Integer = -1, WrapSix3DCount1 As Integer = -1
        Dim WrapSeven3DCount0 As Integer = -1, WrapSeven3DCount1 As Integer = -1
        Dim WrapEight3DCount0 As Integer = -1, WrapEight3DCount1 As Integer = -1
        Dim WrapNine3DCount0 As Integer = -1, WrapNine3DCount1 As Integer = -1
        Dim WrapText3DLabel0 As String = "", WrapText3DLabel1 As String = ""
        Dim WrapOfst3DLabel0 As String = "", WrapOfst3DLabel1 As String = ""
        Dim WrapFill3DLabel0 As String = "", WrapFill3DLabel1 As String = ""
        Dim WrapHole3DLabel0 As String = "", WrapHole3DLabel1 As String = ""
        Dim WrapScnd3DLabel0 As String = "", WrapScnd3DLabel1 As String = ""
        Dim WrapThrd3DLabel0 As String = "", WrapThrd3DLabel1 As String = ""
        Dim WrapFouth3DLabel0 As String = "", WrapFouth3DLabel1 As String = ""
        Dim WrapFive3DLabel0 As String = "", WrapFive3DLabel1 As String = ""
        Dim WrapSix3DLabel0 As String = "", WrapSix3DLabel1 As String = ""
        Dim WrapSeven3DLabel0 As String = "", WrapSeven3DLabel1 As String = ""
        Dim WrapEight3DLabel0 As String = "", WrapEight3DLabel1 As String = ""
        Dim WrapNine3DLabel0 As String = "", WrapNine3DLabel1 As String = ""
        ' Counters for the 2D wrap results. Those results are added only under wrap option 2.
        Dim WrapText2DCount0 As Integer = -1, WrapText2DCount1 As Integer = -1
        Dim WrapOfst2DCount0 As Integer = -1, WrapOfst2DCount1 As Integer = -1
        Dim WrapFill2DCount0 As Integer = -1, WrapFill2DCount1 As Integer = -1
        Dim WrapHole2DCount0 As Integer = -1, WrapHole2DCount1 As Integer = -1
        Dim WrapScnd2DCount0 As Integer = -1, WrapScnd2DCount1 As Integer = -1
        Dim WrapThrd2DCount0 As Integer = -1, WrapThrd2DCount1 As Integer = -1
        Dim WrapFouth2DCount0 As Integer = -1, WrapFouth2DCount1 As Integer = -1
        Dim WrapFive2DCount0 As Integer = -1, WrapFive2DCount1 As Integer = -1
        Dim WrapSix2DCount0 As Integer = -1, WrapSix2DCount1 As Integer = -1
        Dim WrapSeven2DCount0 As Integer = -1, WrapSeven2DCount1 As Integer = -1
        Dim WrapEight2DCount0 As Integer = -1, WrapEight2DCount1 As Integer = -1
        Dim WrapNine2DCount0 As Integer = -1, WrapNine2DCount1 As Integer = -1
        ' Labels for the 2D wrap results. They are rebuilt at the same points as the other labels.
        Dim WrapText2DLabel0 As String = "", WrapText2DLabel1 As String = ""
        Dim WrapOfst2DLabel0 As String = "", WrapOfst2DLabel1 As String = ""
        Dim WrapFill2DLabel0 As String = "", WrapFill2DLabel1 As String = ""
        Dim WrapHole2DLabel0 As String = "", WrapHole2DLabel1 As String = ""
        Dim WrapScnd2DLabel0 As String = "", WrapScnd2DLabel1 As String = ""
        Dim WrapThrd2DLabel0 As String = "", WrapThrd2DLabel1 As String = ""
        Dim WrapFouth2DLabel0 As String = "", WrapFouth2DLabel1 As String = ""
        Dim WrapFive2DLabel0 As String = "", WrapFive2DLabel1 As String = ""
        Dim WrapSix2DLabel0 As String = "", WrapSix2DLabel1 As String = ""
        Dim WrapSeven2DLabel0 As String = "", WrapSeven2DLabel1 As String = ""
        Dim WrapEight2DLabel0 As String = "", WrapEight2DLabel1 As String = ""
        Dim WrapNine2DLabel0 As String = "", WrapNine2DLabel1 As String = ""
        ' Changed only around the face move of line text, where it is set False and then True.
        ' After the first character that passes through that move it stays True, so the plane move
        ' after the face block is skipped for every later character.
        Dim TransPlaneID As Boolean = False
        ' Cleared after the first tool-axis line of line text, so that layout gets one face axis
        ' line per run. Other layouts keep it True and draw one per character.
        Dim firstlineID As Boolean = True
        ' Scratch handle to the NX object of the curve being labeled. It is reassigned before
        ' every attribute read or write.
        Dim objID As NXObject = Nothing
        ' First index in cTagArray1 that the offset routine filled for this character. The offset
        ' labeling loop starts here.
        Dim OffsetStartIndex As Integer
        ' One flag for each secondary suffix "_2" to "_9". Only one can be True because a record
        ' has a single ending. All eight are recomputed for each curve record.
        Dim scndline0 As Boolean = False
        Dim scndline1 As Boolean = False
        Dim scndline2 As Boolean = False
        Dim scndline3 As Boolean = False
        Dim scndline4 As Boolean = False
        Dim scndline5 As Boolean = False
        Dim scndline6 As Boolean = False
        Dim scndline7 As Boolean = False
        ' Undo mark used as the update target for mid-run deletes. A fresh invisible mark is set
        ' before each DoUpdate that uses it.
        Dim testShell As Session.UndoMarkId
        ' Wrap results per curve. LineObjectWrap holds the 3D result and LineCircWrap the 2D one
        ' at the same index.
        Dim LineObjectWrap(), LineCircWrap() As Tag
        ' Character center after wrapping, from GetTransScaleCharCenPt. It is used to find the
        ' wrapped normal.
        Dim wrapchcenpt(2) As Double
        Dim BodyColor As Integer
        If Text3DColorUseParent Then
            BodyColor = TheTextColor
        Else
            BodyColor = The3DFaceTextColor
        End If
        v1(0) = ","c
        ' The per-character buffers have 50001 slots. A count of -1 means empty.
        ReDim cTagArray1(50000), cTagArrayScale(50000), cTagArray11(50000)
        Dim LineTheStartPt(2) As Double
        Dim LineTheEndPt(2) As Double
        Dim LineTheHoleStartPt(2) As Double
        Dim LineTheHoleEndPt(2) As Double
        Dim LineTheStartPtMat(15) As Double
        Dim cTagArray32(0) As Tag
        Dim cTagArray33(0) As Tag
        ' Counts characters over the whole run and is never reset. Its only use is to limit the
        ' single-offset warning to the first character.
        Dim ObjLayerArray_1_ProjLibInfoIndex As Integer = -1
        ' Index of the current character within its line. It is written through TheAttribInfo3 and
        ' as the first field of the center/axis attributes. It becomes 0 at the first character
        ' end and returns to -1 at each "End_Of_Line".
        Dim ObjLayerArrayIndex As Integer = -1
        ' Per-character solid inputs sorted by label. SolidTextTag holds text outlines with
        ' LstSolidStoreIter, cTagArraySolidText1 holds offset curves with EstSolidStoreIter, and
        ' ETextCurveTagSolidIter holds fill curves with ReamLstSolidStore. All three indexes
        ' restart at -1 for each character.
        Dim SolidTextTag() As Tag = Nothing
        Dim LstSolidStoreIter As Integer = -1
        Dim cTagArraySolidText1() As Tag = Nothing
        Dim EstSolidStoreIter As Integer = -1
        Dim ETextCurveTagSolidIter(50000) As Tag
        Dim ReamLstSolidStore As Integer = -1
        Dim SolidIndex As Integer
        ' Turned off after the first solid-text failure. The whole solid block is then skipped for
        ' the rest of the run.
        Dim SolidTextContinue As Boolean = True
        ' Turned off after the first fill-solid error. Fill solids are then skipped for the rest
        ' of the run, while text solids may still be built.
        Dim ThreeDFontModelID As Boolean = True
        ' Set by "SolidTextOpened_ID=". When it is True and no outline offset is on, text curves
        ' are extruded as single strokes of width LineFillWidth instead of as closed outlines.
        Dim DrawSolidText As Boolean = False
        Dim LineFillWidth As Double = 0.4
        ' Set by "SolidTextCreate_ID=" together with TheCreateSolidText_Switch. It gates the whole
        ' solid block and is forced off for cylinder line text.
        Dim DrawSolidTextRot As Boolean = False
        ' Chooses sunk rather than raised solids. It is passed to every extrusion and also changes
        ' the offset-face distance and the fill section direction.
        Dim SolidSinkText As Boolean = False
        Dim SolidTextCreSolid As Boolean = False
        ' Solid parameters from the settings lines, all except the section shape read with Val.
        ' They are height, taper, fill section width, single-stroke width, fill taper angle,
        ' height difference for the offset face, top diameter and section shape. Each value holds
        ' for every later character until its line appears again.
        Dim SolidFillHeight As Double = 0.6
        Dim SolidFillTaper As Double = 0.0
        Dim SolidFillTaperWidth As Double = 0.2
        Dim SolidFillTaperRad As Double = 45.0
        Dim OffsetSolidFillWidth As Double = 0.2
        Dim SolidFillTopDia As Double = 0.2
        Dim SectionShapeType As Integer = 0
        ' Last indexes of failed solids and failed tapers, starting at -1. The extrusion routines
        ' update them across the whole run, and they are reported once after the loop.
        Dim notcreateSolidNameIndex As Integer = -1
        Dim notcreateSolidTaperNameIndex As Integer = -1
        ' Offset of TheTireSideFace onto which fill curves are projected. It is built once, by the
        ' first character that needs fill solids, and reused after that.
        Dim OffsetFillFace() As Face = Nothing
        ' The run-wide solid and delete collections start with 65536 slots and an index of -1.
        ' Each grows with Preserve past that.
        ReDim TheSolidSinkTextBody(65535)
        TheSolidSinkTextIndex = -1
        ReDim TheSolidTextBodyTag(65535)
        TheSolidTextBodyIndex = -1
        ReDim TheSolidFillBodyTag(65535)
        TheSolidFillBodyIndex = -1
        ReDim TheSolidDeleteObject(65535)
        TheSolidDeleteIndex = -1
        ' Point on the circle of Radius_0 at TotalRotAngle, at the rotation center's height. It is
        ' projected onto the face to find the draft label plane height.
        Dim DraftValueFromPt(2) As Double
        Dim DraftLabelPlanZFound As Boolean = False
        ' Hole point bookkeeping is module-level. Both values are reset here and again after every
        ' character.
        TheHoleIndex = -1
        TheHoleSingleOffsetID = False
        ' Length of the first too-short curve found before a join. The 0.001 start value is always
        ' replaced by a measured length before the warning can show it.
        Dim ShortLineLen As Double = 0.001
        Dim ShortLineFound As Boolean = False
        ' True only for fill type 3. It is passed to CreateSolidFillProjectCurve for each
        ' character's fill solids.
        Dim UseVectReverseID As Boolean = False
        ' Character center Z from the last "CharCenter=" line. The offset and fill builders
        ' receive it even when cCenPt(2) was zeroed for line text.
        Dim CharCenterZ As Double = 0.0
        Dim AttrIndex As Integer
        ' The thresholds are module-level values changed by "CharHeight=" and by the offset step.
        ' The saved values are written back in Finally.
        Dim LineThinkLenSave As Double = CurveThinkToLineLen
        Dim ArcThinkLenSave As Double = CurveThinkToArcLen
        ' This invisible mark is the update target for deleting temporary solid leftovers in
        ' Finally.
        Dim shell2 As Session.UndoMarkId = gate.TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "实体文字残留")
        ' Outline extension passed to the fill-sheet builders: half the offset distance, or the
        ' full distance for the single-sided offset. The -1.0 start value is overwritten before
        ' its first use.
        Dim OutLineOffsetExtensionLength As Double = -1.0
        ' Records that the optimize-curve preferences were changed, so Finally restores the saved
        ' values only in that case.
        Dim OptimizeCurvePrefsSet As Boolean = False
        ' Solid strokes stay off until a "SolidTextOpened_ID=" line turns them on.
        DrawSolidText = False
        ' All parsing and drawing runs inside one Try. An exception not handled locally, such as a
        ' number CDbl cannot read, shows its text and ends the run. The Finally still restores
        ' preferences and thresholds and deletes temporary solid leftovers.
        Try
            ' Color and font start at the defaults for each run. Later "COLOR=" and "FONT=" lines
            ' override them for everything drawn after.
            ObjColor = NX_OBJ_DefaultColor
            ObjFont = NX_OBJ_DefaultFont
            ' Fill curves start on the current object layer.
            FillCurveLayer = ObjLayer
            ' The three per-character counters start empty, so an end marker before any curve has
            ' no effect.
            nCount1Scale = -1
            nCount1 = -1
            lststore1 = -1
            ' Custom tolerances replace the modeling distance and angle tolerances for every
            ' connect, join, offset and fill in this run.
            If UseCustomTolearnce Then
                distTol = TheLineTolearnce
                angleTol = TheAngleTolearnce
            Else
                gate.ufSess.Modl.AskDistanceTolerance(distTol)
                gate.ufSess.Modl.AskAngleTolerance(angleTol)
            End If
            ' Part and line numbering start at 0 for each run, and the draft plane height is
            ' searched afresh.
            ThetextFillIndex = 0
            LastTextFillIndex = 0
            TheCurveLayerNum = 0
            DraftLabelPlanZFound = False
            Dim Str2() As String
            Dim LayerStatus As Integer
            ' The from-frame is the unit X, Y and Z axes at the rotation center, shifted by the
            ' line midpoint X when total rotation is on without a cylinder. The to-frame Y points
            ' at LocationTransLineTextAngle + 90°, turned 180° for a negative Radius_1, and its
            ' origin lies Radius_1 along it. Angle 0 and radius 50 give Y = (0, 1, 0) and an
            ' origin at the center + (0, 50, 0). All of these are then mapped from WCS to ACS.
            If DrawTextToLine Then  '变直线排列文字，曲线位于以Radius_1为半径的圆柱体上，轴线为Z轴
                TheTransFromPt(0) = RotCenterPoint(0)
                TheTransFromPt(1) = RotCenterPoint(1)
                TheTransFromPt(2) = RotCenterPoint(2)
                If TotalRotAngleOn And (Not DrawTextToCylinder) Then
                    TheTransFromPt(0) = RotCenterPoint(0) + TheDrawTextLineMidPoint_X
                End If
                TheTransFromVectX(0) = 1.0
                TheTransFromVectX(1) = 0.0
                TheTransFromVectX(2) = 0.0
                TheTransFromVectY(0) = 0.0
                TheTransFromVectY(1) = 1.0
                TheTransFromVectY(2) = 0.0
                TheTransFromVectZ(0) = 0.0
                TheTransFromVectZ(1) = 0.0
                TheTransFromVectZ(2) = 1.0
                Dim dtemp1 As Double = 0.0
                ' A negative Radius_1 turns the placement direction by 180°. Because the target
                ' point lies Radius_1 along that direction, the two signs cancel for the point.
                ' Radius -50 at angle 0 gives Y = (0, -1, 0), and the point is still at the center
                ' + (0, 50, 0).
                If Radius_1 < 0 Then dtemp1 = PI
                TheTransToVectY(0) = Cos(LocationTransLineTextAngle + PI / 2 + dtemp1)
                TheTransToVectY(1) = Sin(LocationTransLineTextAngle + PI / 2 + dtemp1)
                TheTransToVectY(2) = 0.0
                TheTransToPt(0) = RotCenterPoint(0) + Radius_1 * TheTransToVectY(0)
                TheTransToPt(1) = RotCenterPoint(1) + Radius_1 * TheTransToVectY(1)
                TheTransToPt(2) = RotCenterPoint(2) + Radius_1 * TheTransToVectY(2)
                ' TheTransToVectX is computed by Vect1XtoVect2 from the new Y axis and the source
                ' Z axis. The moves below need both target X and target Y.
                Vect1XtoVect2(TheTransToVectY, TheTransFromVectZ, TheTransToVectX)
                ' The conversions run after every axis is computed. The move calls later receive
                ' only the converted points and vectors.
                MapWCS_to_ACS(TheTransFromPt)
                MapWCS_to_ACS(TheTransToPt)
                MapVectWCS_to_ACS(TheTransFromVectX)
                MapVectWCS_to_ACS(TheTransFromVectY)
                MapVectWCS_to_ACS(TheTransToVectX)
                MapVectWCS_to_ACS(TheTransToVectY)
            End If
            If gate.DrawDrftLabelText Then
                ' The draft label reference point lies Radius_0 from the rotation center at
                ' TotalRotAngle, at the center's height.
                DraftValueFromPt(0) = RotCenterPoint(0) + Radius_0 * Cos(TotalRotAngle)
                DraftValueFromPt(1) = RotCenterPoint(1) + Radius_0 * Sin(TotalRotAngle)
                DraftValueFromPt(2) = RotCenterPoint(2)
            End If
            ' The draft label height defaults to the rotation center height. It is replaced when
            ' the first face projection succeeds.
            DraftLabelPlanPt_Z = RotCenterPoint(2)
            ' The fill logs start empty for the run, with both of their indexes at -1.
            FillCurveLabelIndex = -1
            ' Fill tags and sheet objects are collected over the whole run so a later failure can
            ' delete all of them.
            ReDim FillCurveLabelTag(FillCurveBoundaryConstIndex)
            ReDim FillCurveLabelObject(FillCurveBoundaryConstIndex)
            FillCurveLabelObjectIndex = -1
            ' Records are split on LF only, and any CR stays at the end of each line. A trailing
            ' CR defeats the exact "Spline_End" match and the suffix tests, so the description
            ' needs bare LF line ends.
            Str2 = DefStringBuilder.ToString.Split(ChrW(10))  '读取字符信息
            ' This first assignment is overwritten at the top of the loop.
            srt = Str2(0)
            ' The upper bound is fixed when the loop starts. StrIndex is also advanced inside the
            ' body when a record consumes data lines, and the next pass continues after the last
            ' line consumed.
            For StrIndex = 0 To Str2.Length - 1
                srt = Str2(StrIndex)
                ' Lines after the end marker are ignored. Without the marker, parsing runs to the
                ' last line.
                If srt.EndsWith("End_Of_ugCurve_Data_File") Then Exit For
                ' Settings are read with CInt or CDbl, which follow the current culture and throw
                ' on unreadable text, or with Val. Val takes only leading digits, uses "." as the
                ' decimal point and gives 0 for non-numbers. A thrown error ends the whole run
                ' through the outer Catch.
                If srt.StartsWith("COLOR=") Then
                    ' Replace removes every occurrence of the prefix, not only the leading one.
                    ' The text left must be a whole number for CInt.
                    srt = srt.Replace("COLOR=", "")
                    ' ObjColor is module-level and is also the color given to the solid
                    ' extrusions.
                    ObjColor = CInt(srt)
                End If
                If srt.StartsWith("FONT=") Then
                    srt = srt.Replace("FONT=", "")
                    ' ObjFont is module-level and holds until the next "FONT=" line.
                    ObjFont = CInt(srt)
                End If
                If srt.StartsWith("LAYER=") Then
                    srt = srt.Replace("LAYER=", "")
                    ' The layer from the description is used only when DrawToLayerType is 2. A
                    ' layer whose status is neither 1 nor 2 is set to status 2 and a notice is
                    ' shown.
                    If DrawToLayerType = 2 Then
                        ' ObjLayer is also the layer given to labeled offset curves and to every
                        ' tool-axis line.
                        ObjLayer = CInt(srt)
                        ' Status 1 and 2 are accepted as they are. Any other status is changed to
                        ' 2 after the notice.
                        gate.ufSess.Layer.AskStatus(ObjLayer, LayerStatus)
                        If Not (LayerStatus = 2) And Not (LayerStatus = 1) Then
                            MsgBox("字库自带的图层处于关闭或者非活动状态，图层将自动打开！（目前使用的是早期格式的字库）", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "说明")
                            gate.ufSess.Layer.SetStatus(ObjLayer, 2)
                        End If
                    End If
                End If
                If srt.StartsWith("SpeciallyID=") Then
                    srt = srt.Replace("SpeciallyID=", "")
                    ' The shown code uses only the sign. A negative value styles the next main
                    ' curve.
                    SpecialFillTypeIndex = CInt(srt)
                End If
                If srt.StartsWith("ObjName=") Then
                    srt = srt.Replace("ObjName=", "")
                    ' ObjName is module-level and takes the text exactly as it follows the prefix.
                    ObjName = srt
                End If
                If srt.StartsWith("CharWidth=") Then
                    srt = srt.Replace("CharWidth=", "")
                    CharWidth = CDbl(srt)
                End If
                ' "CharCenter=" holds x, y and z separated by "/". For line text the Z is cleared
                ' from the center but kept in CharCenterZ for the fill and offset routines.
                If srt.StartsWith("CharCenter=") Then
                    srt = srt.Replace("CharCenter=", "")
                    ' A center with fewer than three "/"-separated parts makes the indexing below
                    ' throw, which ends the run through the outer Catch. "12.5/3/0" gives the
                    ' center (12.5, 3, 0).
                    CenterPnt = srt.Split("/"c)
                    cCenPt(0) = CDbl(CenterPnt(0))
                    cCenPt(1) = CDbl(CenterPnt(1))
                    cCenPt(2) = CDbl(CenterPnt(2))
                    CharCenterZ = cCenPt(2)
                    If DrawTextToLine Then cCenPt(2) = 0.0
                End If
                If srt.StartsWith("PreviewFont_ID=") Then
                    ' These flags are on only when the value contains lowercase "true".
                    ' "RoughOffset=" and the solid flags lower the case first, so they also accept
                    ' "True".
                    PreviewFont_ID = srt.Contains("true")
                End If
                If srt.StartsWith("PrevToolTapAng=") Then
                    srt = srt.Replace("PrevToolTapAng=", "")
                    ' Preview values use CDbl or CInt and apply to every later curve until their
                    ' line appears again.
                    ToolTipAng = CDbl(srt)
                End If
                If srt.StartsWith("PrevToolTipDia=") Then
                    srt = srt.Replace("PrevToolTipDia=", "")
                    ToolTipDia = CDbl(srt)
                End If
                If srt.StartsWith("PrevToolDepth=") Then
                    srt = srt.Replace("PrevToolDepth=", "")
                    ToolTipDepth = CDbl(srt)
                End If
                If srt.StartsWith("PrevMaxChord=") Then
                    srt = srt.Replace("PrevMaxChord=", "")
                    MaxChord = CDbl(srt)
                End If
                If srt.StartsWith("PrevMaxLen=") Then
                    srt = srt.Replace("PrevMaxLen=", "")
                    MaxLen = CDbl(srt)
                End If
                If srt.StartsWith("PreviewType=") Then
                    srt = srt.Replace("PreviewType=", "")
                    PreviewSecFace = CInt(srt)
                End If
                If srt.StartsWith("PrevUseRealCurve=") Then
                    PrevUseRealCurve = srt.Contains("true")
                End If
                If srt.StartsWith("CharHeight=") Then
                    srt = srt.Replace("CharHeight=", "")
                    ' The height may be an expression, and GetValueFromExpression falls back to
                    ' 10.0.
                    CharLen = GetValueFromExpression(srt, 10.0)
                    ' Thresholds scale with character height. A percentage of 5 and a CharLen of
                    ' 10 give 0.01 × 5 × 10 = 0.5. They are module-level values, so
                    ' LineThinkLenSave and ArcThinkLenSave restore them when the method ends.
                    CurveThinkToLineLen = 0.01 * CurveThinkToLineCharHeigthPercetLen * CharLen
                    CurveThinkToArcLen = 0.01 * CurveThinkToArcCharHeigthPercentLen * CharLen
                End If
                If srt.StartsWith("CharFillLine_ID=") Then
                    ' The cylinder rule is applied again each time the flag is read. For cylinder
                    ' line text whose rotation center is off the Z axis, a "true" value is always
                    ' refused.
                    UseTextLineFill = srt.Contains("true")
                    ' Fill is refused for cylinder line text unless the rotation center lies on
                    ' the Z axis, rounded to 7 decimals.
                    If (DrawTextToLine And DrawTextToCylinder) AndAlso
                        ((Not (Round(RotCenterPoint(0), 7) = 0.0)) Or (Not (Round(RotCenterPoint(1), 7) = 0.0))) Then
                        UseTextLineFill = False
                    End If
                End If
                If srt.StartsWith("CharFillLineByLib=") Then
                    UseLibForTextFillCurve = srt.Contains("true")
                    If (DrawTextToLine And DrawTextToCylinder) AndAlso
                        ((Not (Round(RotCenterPoint(0), 7) = 0.0)) Or (Not (Round(RotCenterPoint(1), 7) = 0.0))) Then
                        UseLibForTextFillCurve = False
                    End If
                End If
                If srt.StartsWith("CharFillLineType=") Then
                    srt = srt.Replace("CharFillLineType=", "")
                    ' The type is passed to CreatCharFillCurveAuto. Type 3 also reverses the
                    ' fill-solid projection.
                    FillLineType = CInt(srt)
                End If
                If srt.StartsWith("CharFillLineAngle=") Then
                    srt = srt.Replace("CharFillLineAngle=", "")
                    FillLineAngleValue = CDbl(srt)
                End If
                If srt.StartsWith("CharFillLineDist=") Then
                    srt = srt.Replace("CharFillLineDist=", "")
                    FillLineDistValue = CDbl(srt)
                End If
                If srt.StartsWith("CharFillLineStartDelat=") Then
                    srt = srt.Replace("CharFillLineStartDelat=", "")
                    FillLineStartDelatValue = CDbl(srt)
                End If
                If srt.StartsWith("CharColorIndex=") Then
                    srt = srt.Replace("CharColorIndex=", "")
                    ' Category 0 selects the C0 labels and counters. Any other value selects C1.
                    ThetextFillCategory = CInt(srt)
                End If
                If srt.StartsWith("TextPartAreaIndex=") Then
                    srt = srt.Replace("TextPartAreaIndex=", "")
                    ' A part index that cannot be read as a whole number throws and ends the run.
                    ThetextFillIndex = CInt(srt)
                    ' A new positive part index that differs from the previous one restarts the
                    ' line number at 0, so lines are counted per part. A part index of 0 never
                    ' resets the line number.
                    If ThetextFillIndex > 0 AndAlso LastTextFillIndex <> ThetextFillIndex Then
                        TheCurveLayerNum = 0
                    End If
                    ' LastTextFillIndex remembers the part, so repeating the same part index does
                    ' not restart the line count.
                    LastTextFillIndex = ThetextFillIndex
                    ' The labels are rebuilt here so curves of a new part use its number at once,
                    ' without waiting for the next "End_Of_Line".
                    If Update_ReplaceFirst Then
                        TextLabel0 = "Text_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        TextLabel1 = "Text_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        OfstLabel0 = "Ofst_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        OfstLabel1 = "Ofst_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        FillLabel0 = "Fill_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        FillLabel1 = "Fill_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        HoleLabel0 = "Hole_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        HoleLabel1 = "Hole_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        ScndLabel0 = "Scnd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        ScndLabel1 = "Scnd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        ThrdLabel0 = "Thrd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        ThrdLabel1 = "Thrd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        FouthLabel0 = "Fouth_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        FouthLabel1 = "Fouth_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        FiveLabel0 = "Five_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        FiveLabel1 = "Five_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        SixLabel0 = "Six_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        SixLabel1 = "Six_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        SevenLabel0 = "Seven_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        SevenLabel1 = "Seven_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        EightLabel0 = "Eight_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        EightLabel1 = "Eight_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        NineLabel0 = "Nine_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        NineLabel1 = "Nine_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapText3DLabel0 = "WrapText3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapText3DLabel1 = "WrapText3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapOfst3DLabel0 = "WrapOfst3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapOfst3DLabel1 = "WrapOfst3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapFill3DLabel0 = "WrapFill3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapFill3DLabel1 = "WrapFill3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapHole3DLabel0 = "WrapHole3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapHole3DLabel1 = "WrapHole3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapScnd3DLabel0 = "WrapScnd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapScnd3DLabel1 = "WrapScnd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapThrd3DLabel0 = "WrapThrd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapThrd3DLabel1 = "WrapThrd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapFouth3DLabel0 = "WrapFouth3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapFouth3DLabel1 = "WrapFouth3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapFive3DLabel0 = "WrapFive3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapFive3DLabel1 = "WrapFive3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapSix3DLabel0 = "WrapSix3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapSix3DLabel1 = "WrapSix3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapSeven3DLabel0 = "WrapSeven3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapSeven3DLabel1 = "WrapSeven3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapEight3DLabel0 = "WrapEight3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapEight3DLabel1 = "WrapEight3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapNine3DLabel0 = "WrapNine3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapNine3DLabel1 = "WrapNine3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapText2DLabel0 = "WrapText2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapText2DLabel1 = "WrapText2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapOfst2DLabel0 = "WrapOfst2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapOfst2DLabel1 = "WrapOfst2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapFill2DLabel0 = "WrapFill2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapFill2DLabel1 = "WrapFill2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapHole2DLabel0 = "WrapHole2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapHole2DLabel1 = "WrapHole2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapScnd2DLabel0 = "WrapScnd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapScnd2DLabel1 = "WrapScnd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapThrd2DLabel0 = "WrapThrd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapThrd2DLabel1 = "WrapThrd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapFouth2DLabel0 = "WrapFouth2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapFouth2DLabel1 = "WrapFouth2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapFive2DLabel0 = "WrapFive2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapFive2DLabel1 = "WrapFive2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapSix2DLabel0 = "WrapSix2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapSix2DLabel1 = "WrapSix2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapSeven2DLabel0 = "WrapSeven2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapSeven2DLabel1 = "WrapSeven2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapEight2DLabel0 = "WrapEight2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapEight2DLabel1 = "WrapEight2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                        WrapNine2DLabel0 = "WrapNine2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                        WrapNine2DLabel1 = "WrapNine2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    End If
                End If
                If srt.StartsWith("OutLineOffset_ID=") Then
                    ' The outline offset flag is read here. Its effect on DeleteInputCurve and on
                    ' the preferences is applied later in this same pass, after all prefix tests.
                    OUTLineoffsetID = srt.Contains("true")
                End If
                If srt.StartsWith("DeleteInputCurve_ID=") Then
                    DeleteInputCurve = srt.Contains("true")
                End If
                If srt.StartsWith("ConnectTanCurveForOffset_ID=") Then
                    SetConnectCurveForOffset = srt.Contains("true")
                End If
                If srt.StartsWith("BlendOffsetCurveVert_ID=") Then
                    BlendOffsetCurve = srt.Contains("true")
                End If
                If srt.StartsWith("BlendOffsetUseMaxNotchAngle_ID=") Then
                    BlendOffsetCurveSetMaxNotchAngle = srt.Contains("true")
                End If
                If srt.StartsWith("BlendOffsetMaxNotchAngle=") Then
                    srt = srt.Replace("BlendOffsetMaxNotchAngle=", "")
                    ' Val reads "15deg" as 15 and text with no leading number as 0. A zero notch
                    ' angle is then passed on unchanged.
                    BlendOffsetCurveMaxNotchAngle = Val(srt)
                End If
                If srt.StartsWith("BlendOffsetCurveRad=") Then
                    srt = srt.Replace("BlendOffsetCurveRad=", "")
                    TheBlendOffsetCurveRad = Val(srt)
                End If
                If srt.StartsWith("FillLineExtenValue_ID=") Then
                    srt = srt.Replace("FillLineExtenValue_ID=", "")
                    ' This value uses CDbl, so the whole text must be a number in the current
                    ' culture. Trailing units are not dropped as they are with Val.
                    BlendFillLineExtensionLen = CDbl(srt)
                End If
                If srt.StartsWith("ExtensionFillLineID=") Then
                    ExtensionFillLine = srt.Contains("true")
                End If
                If srt.StartsWith("TheFillDistType=") Then
                    srt = srt.Replace("TheFillDistType=", "")
                    FilleCurevelayer = CInt(srt)
                End If
                If srt.StartsWith("SingleOffsetID=") Then
                    CreatHoleOnlyForSingleOffset = srt.Contains("true")
                    ' Every character end first replaces TheHoleSingleOffsetID with the combined
                    ' flag and later sets it to False. Hole points are recorded only while it is
                    ' True, so a character's holes are recorded only if a "SingleOffsetID=" line
                    ' with "true" comes after the previous character end.
                    TheHoleSingleOffsetID = CreatHoleOnlyForSingleOffset
                End If
                If srt.StartsWith("HoleMoveFollowSingleOffsetID=") Then
                    MoveHoleFollowSingleOffset = srt.Contains("true")
                End If
                If srt.StartsWith("StandardOffsetID=") Then
                    StandardOffsetID = srt.Contains("true")
                End If
                If srt.StartsWith("RectOffsetCurveEnd_ID=") Then
                    OffsetCurveEndOpen = srt.Contains("true")
                End If
                If srt.StartsWith("OutLineOffset_Value=") Then
                    srt = srt.Replace("OutLineOffset_Value=", "")
                    ' Val reads the leading number. A negative value is accepted, and the
                    ' single-sided offset then passes it negated again.
                    OffsetDist = Val(srt)
                End If
                If srt.StartsWith("OutLineExtensionValue=") Then
                    srt = srt.Replace("OutLineExtensionValue=", "")
                    OffsetCurveExtension = Val(srt)
                End If
                If srt.StartsWith("RoughOffset=") Then
                    RoughOffset = srt.ToLower.Contains("true")
                End If
                If srt.StartsWith("SolidTextOpened_ID=") Then
                    DrawSolidText = srt.ToLower.Contains("true")
                End If
                If srt.StartsWith("SolidTextCreate_ID=") Then
                    ' Solid lettering also needs TheCreateSolidText_Switch and is never built for
                    ' cylinder line text. SolidTextCreSolid stays True once set, for the check
                    ' after the loop.
                    DrawSolidTextRot = srt.ToLower.Contains("true") And TheCreateSolidText_Switch
                    If DrawTextToLine And DrawTextToCylinder Then DrawSolidTextRot = False
                    If DrawSolidTextRot Then
                        SolidTextCreSolid = True
                    End If
                End If
                If srt.StartsWith("SolidSinkTextCreate_ID=") Then
                    SolidSinkText = srt.ToLower.Contains("true")
                End If
                If srt.StartsWith("SolidTextHeight=") Then
                    srt = srt.Replace("SolidTextHeight=", "")
                    ' Val takes only the leading number. An empty value gives a height of 0.
                    SolidFillHeight = Val(srt)
                End If
                If srt.StartsWith("SolidTextTaper=") Then
                    srt = srt.Replace("SolidTextTaper=", "")
                    SolidFillTaper = Val(srt)
                End If
                If srt.StartsWith("SolidFillCurveWidth=") Then
                    srt = srt.Replace("SolidFillCurveWidth=", "")
                    SolidFillTaperWidth = Val(srt)
                End If
                If srt.StartsWith("SolidSingleTextLineWidth=") Then
                    srt = srt.Replace("SolidSingleTextLineWidth=", "")
                    LineFillWidth = Val(srt)
                End If
                If srt.StartsWith("SolidFillCurveTaper=") Then
                    srt = srt.Replace("SolidFillCurveTaper=", "")
                    SolidFillTaperRad = Val(srt)
                End If
                If srt.StartsWith("SolidFillHeightDelat=") Then
                    srt = srt.Replace("SolidFillHeightDelat=", "")
                    OffsetSolidFillWidth = Val(srt)
                End If
                If srt.StartsWith("SolidFillTopDia=") Then
                    srt = srt.Replace("SolidFillTopDia=", "")
                    SolidFillTopDia = Val(srt)
                End If
                If srt.StartsWith("SolidFillSectionShape=") Then
                    srt = srt.Replace("SolidFillSectionShape=", "")
                    ' Shape 0 uses the taper-width profile, and any other whole number selects the
                    ' top-arc profile with SolidFillTopDia.
                    SectionShapeType = CInt(srt)
                End If
                ' These checks run after every record line, not only after a settings line.
                ' DeleteInputCurve can never stay on while the outline offset is off. The
                ' optimize-curve preferences set here are restored in Finally once they have
                ' been set.
                If OUTLineoffsetID = False Then DeleteInputCurve = False
                If OUTLineoffsetID Or UseTextLineFill Then
                    OptimizeCurvePrefsSet = True
                    ' The preferences are written again after every record line while either
                    ' switch is on. They stay in force until Finally restores them.
                    gate.TheWorkPart.Preferences.Modeling.OptimizeCurve = True
                    gate.TheWorkPart.Preferences.Modeling.OptimizeCurveDistanceToleranceFactor = TheDistTolScale
                    gate.TheWorkPart.Preferences.Modeling.OptimizeCurveAngleToleranceFactor = TheAngleTolScale
                End If
                ' The boundary conflict message appears at most once per run because
                ' IDDrawBoundCheck is cleared after it.
                If ID_DrawFontBoundary Then
                    If IDDrawBoundCheck Then
                        If UseTextLineFill OrElse OUTLineoffsetID Then
                            MsgBox("字体轮廓偏置或图案填充功能打开时，无法绘制边框！字体隐藏也不彻底。请关闭这两项功能。", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "出现错误")
                            IDDrawBoundCheck = False
                        End If
                    End If
                    ' With hidden text curves, the fill, preview and offset options are forced off
                    ' after every record line. This overrides whatever the description sets.
                    If HideTextCurve Then
                        UseTextLineFill = False
                        UseLibForTextFillCurve = False
                        PreviewFont_ID = False
                        PrevUseRealCurve = False
                        OUTLineoffsetID = False
                        SetConnectCurveForOffset = False
                        BlendOffsetCurve = False
                        BlendOffsetCurveSetMaxNotchAngle = False
                        ' The notch angle goes back to its 15.0 default instead of being switched
                        ' off like the other values.
                        BlendOffsetCurveMaxNotchAngle = 15.0
                        OffsetCurveEndOpen = False
                        RoughOffset = False
                        DeleteInputCurve = False
                    End If
                End If
                ' Program names in the description are ignored when operations are created
                ' manually.
                If Not NXCAMSetup.CreatOperManul AndAlso srt.StartsWith("ProgName=") Then
                    srt = srt.Replace("ProgName=", "")
                    ' LastOutIsLB gates this block. Without it OperProgramName keeps its earlier
                    ' value for every curve.
                    If LastOutIsLB Then
                        ' The name is checked against the "/"-separated list with a slash on each
                        ' side, so "P1" matches "/P1/" but not "/P10/". With TheOutPutName
                        ' "/P1/P2", the tested string is "/P1/P2/".
                        If (TheOutPutName & "/").Contains("/" & srt & "/") Then  '程序名验证
                            Valid_Oper_Name_index += 1
                            ' A repeated name gets the session start string and a running number
                            ' appended. The number rises with every repeat in the run, so two
                            ' repeats of "P1" get suffixes "_1" and "_2".
                            OperProgramName = srt & gate.TheStartTimeStr & "_" & Valid_Oper_Name_index.ToString
                        Else
                            OperProgramName = srt
                        End If
                        ' The name is added to TheOutPutName with "/" as the separator.
                        TheOutPutName = TheOutPutName & "/" & OperProgramName
                    End If
                End If
                ' This block runs once per character: the record starts with "End_Of_" and at
                ' least one main or secondary curve has been collected. "End_Of_Line" also starts
                ' with "End_Of_", so it closes the last character of its line here and then also
                ' triggers the line-end block below. The block needs DefaultModel to be 2. Without
                ' it, none of this per-character work runs, the per-character arrays are never
                ' reset, and curves accumulate over the whole run.
                If gate.DefaultModel = 2 AndAlso (srt.StartsWith("End_Of_") And (nCount1 >= 0 Or nCount1Scale >= 0)) Then
                    ' The fill extension applies only when ExtensionFillLine is on. Otherwise it
                    ' is set to zero here for this and all later characters.
                    If Not ExtensionFillLine Then BlendFillLineExtensionLen = 0.0
                    ' Holes follow the offset only when the single-sided offset and the follow
                    ' option are both set. The flag is cleared again after each character.
                    TheHoleSingleOffsetID = CreatHoleOnlyForSingleOffset And MoveHoleFollowSingleOffset
                    ' ObjLayerArray_1_ProjLibInfoIndex is still -1 only for the first character,
                    ' so this warning appears at most once per run.
                    If (TheHoleSingleOffsetID And OUTLineoffsetID) AndAlso ObjLayerArray_1_ProjLibInfoIndex < 0 Then  '单侧偏置，且孔跟随曲线偏置
                        MsgBox("单向轮廓偏置以及排气孔跟随偏置轮廓功能同时打开！此时，如果排气孔没有位于主曲线轮廓中，会出现较大的位置偏差！建议关闭跟随轮廓移动功能。", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "警告")
                    End If
                    ' ObjLayerArrayIndex numbers the characters of the current line from 0. It is
                    ' written through TheAttribInfo3 on each new curve and reset at "End_Of_Line".
                    ObjLayerArray_1_ProjLibInfoIndex = ObjLayerArray_1_ProjLibInfoIndex + 1
                    ObjLayerArrayIndex = ObjLayerArrayIndex + 1
                    ' The plain offset routine, used when neither the standard nor the
                    ' single-sided offset is chosen, always gets tangent-connected input.
                    If (Not StandardOffsetID) And (Not CreatHoleOnlyForSingleOffset) Then SetConnectCurveForOffset = True
                    If OUTLineoffsetID Then
                        If SetConnectCurveForOffset Then
                            ' Before connecting, the line and arc thresholds are raised to at
                            ' least 1.05 × OffsetDist. With an offset of 1.0 both become at least
                            ' 1.05. The raised values stay for later characters until a
                            ' "CharHeight=" line recomputes them. The saved values are written
                            ' back in Finally.
                            If CurveThinkToArcLen < 1.05 * OffsetDist Then CurveThinkToArcLen = 1.05 * OffsetDist
                            If CurveThinkToLineLen < 1.05 * OffsetDist Then CurveThinkToLineLen = 1.05 * OffsetDist
                            ' The tangent angle setting is in degrees and PiDivBy180 converts it,
                            ' so 10° becomes about 0.1745 rad. The fill, offset and join below all
                            ' read cTagArray1 and nCount1 after this call.
                            ConnectTanCurves(cTagArray1, nCount1, CurveThinkToTanAngle * PiDivBy180, angleTol, distTol, True, TheSpline_Type, True, LongTanCurveJoinedID)
                        End If
                    End If
                    ' Sheet features returned by the fill builders for this character.
                    Dim FeatureCurve() As NXObject
                    Dim FeatureCurveIndex As Integer
                    ' The library fill needs at least one "_1" outline in the character. The plain
                    ' fill uses every main curve.
                    If UseTextLineFill Or (UseLibForTextFillCurve And lststore1 >= 0) Then  '创建填充曲线
                        ' The fill has its own Try. Its Finally queues the raw hatch lines for
                        ' deletion whether or not the fill succeeded.
                        Try
                            ' The flag is set before the attempt, so the deletion of queued
                            ' objects after the loop is enabled even when this fill fails with a
                            ' caught error.
                            FillSheetCreated = True
                            FeatureCurve = Nothing
                            If OUTLineoffsetID Then
                                ' With an outline offset, the fill extension is shortened by half
                                ' the offset: 0.3 - 0.5 × 1.0 = -0.2. A single-sided offset
                                ' shortens it by another half offset (-0.7 in the same example).
                                ' It also passes the full offset as the outline extension instead
                                ' of half.
                                ExtensionValue = BlendFillLineExtensionLen - 0.5 * OffsetDist
                            Else
                                ExtensionValue = BlendFillLineExtensionLen
                            End If
                            ' With an offset of 1.0 the outline extension is 0.5, or 1.0 for the
                            ' single-sided offset.
                            OutLineOffsetExtensionLength = 0.5 * OffsetDist
                            If CreatHoleOnlyForSingleOffset Then
                                OutLineOffsetExtensionLength = OffsetDist
                                If OUTLineoffsetID Then ExtensionValue = ExtensionValue - 0.5 * OffsetDist
                            End If
                            Try
                                ' When both fill switches are on, the library flag wins, as long
                                ' as the character has "_1" curves. Otherwise the plain fill
                                ' builds from all main curves as they stand after the tangent
                                ' connect, before any offset or join.
                                If UseLibForTextFillCurve Then
                                    ' The library fill builds its sheet only from the "_1" curves
                                    ' in cTagArray11.
                                    If Not gate.CreateFillCurveSheetByExtrusionOnlyForAuto(cTagArray11, lststore1, distTol, angleTol, False, TextFillCurve, FeatureCurve, ExtensionValue, BlendFillLineExtensionLen, CharCenterZ, OUTLineoffsetID And StandardOffsetID And BlendOffsetCurve, BlendOffsetCurveSetMaxNotchAngle, BlendOffsetCurveMaxNotchAngle, TheBlendOffsetCurveRad, OutLineOffsetExtensionLength) Then
                                        MsgBox("1.创建字体局部填充曲线失败！字库中对应的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、有间隙等情况" & vbCrLf & vbCrLf &
                                               "2.出错文字以及其后的所有文字将被删除！请检查出错字符字库" & vbCrLf & vbCrLf &
                                               "3.填充延伸量是否过大？", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "出现错误")
                                        ' The character's curves, all fill curves and sheets
                                        ' recorded so far and, when updating, the linked reference
                                        ' curve are deleted. The method then returns, so this
                                        ' character and all later ones are not drawn. The outer
                                        ' Finally still restores the preferences and thresholds.
                                        Call DeleteCurveWhenError(cTagArray1, nCount1)
                                        ' The array is trimmed to the filled length so the delete
                                        ' routine sees only real entries. An index of -1 leaves an
                                        ' empty array.
                                        ReDim Preserve FillCurveLabelTag(FillCurveLabelIndex)
                                        ' The fill curves are deleted by tag and the sheet
                                        ' features as objects, after the current character's own
                                        ' curves.
                                        Call DeleteCurveWhenError(FillCurveLabelTag, FillCurveLabelIndex)
                                        ReDim Preserve FillCurveLabelObject(FillCurveLabelObjectIndex)
                                        Call DeleteSpecifyNXObject(FillCurveLabelObject)
                                        Try
                                            If Update_ReplaceFirst Then
                                                ' The linked reference curve is deleted only in
                                                ' update mode, and a failure there is ignored.
                                                gate.ufSess.Obj.DeleteObject(HzkLinkedRefCurveTag)
                                            End If
                                        Catch ex0 As Exception
                                        End Try
                                        Exit Sub
                                    End If
                                ElseIf Not gate.CreateFillCurveSheetByExtrusionOnlyForAuto(cTagArray1, nCount1, distTol, angleTol, False, TextFillCurve, FeatureCurve, ExtensionValue, BlendFillLineExtensionLen, CharCenterZ, OUTLineoffsetID And StandardOffsetID And BlendOffsetCurve, BlendOffsetCurveSetMaxNotchAngle, BlendOffsetCurveMaxNotchAngle, TheBlendOffsetCurveRad, OutLineOffsetExtensionLength) Then
                                    MsgBox("1.创建填充曲线失败！原始曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、有间隙等情况" & vbCrLf & vbCrLf &
                                           "2.出错文字以及其后的所有文字将被删除！请检查出错字符" & vbCrLf & vbCrLf &
                                           "3.填充延伸量是否过大？", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "出现错误")
                                    ' Same cleanup and early return as the library fill path
                                    ' above.
                                    Call DeleteCurveWhenError(cTagArray1, nCount1)
                                    ReDim Preserve FillCurveLabelTag(FillCurveLabelIndex)
                                    Call DeleteCurveWhenError(FillCurveLabelTag, FillCurveLabelIndex)
                                    ReDim Preserve FillCurveLabelObject(FillCurveLabelObjectIndex)
                                    Call DeleteSpecifyNXObject(FillCurveLabelObject)
                                    Try
                                        If Update_ReplaceFirst Then
                                            gate.ufSess.Obj.DeleteObject(HzkLinkedRefCurveTag)
                                        End If
                                    Catch ex0 As Exception
                                    End Try
                                    Exit Sub
                                End If
                                ' The sheet features are recorded so they can be removed if a
                                ' later step fails. FillCurveLabelObject grows only past
                                ' FillCurveBoundaryConstIndex.
                                For FillObjIndex = 0 To FeatureCurve.Length - 1
                                    FillCurveLabelObjectIndex = FillCurveLabelObjectIndex + 1
                                    If FillCurveLabelObjectIndex > FillCurveBoundaryConstIndex Then ReDim Preserve FillCurveLabelObject(FillCurveLabelObjectIndex)
                                    FillCurveLabelObject(FillCurveLabelObjectIndex) = FeatureCurve(FillObjIndex)
                                Next
                                ' The hatch lines come back in cTagArrayTextFillLine, with
                                ' ReamLstStore as the last index (-1 for none). Their tags are
                                ' also logged in FillCurveLabelTag for failure cleanup.
                                Call CreatCharFillCurveAuto(FillLineType, CharLen, CharWidth, cCenPt, FillLineAngleValue, FillLineDistValue, FillLineStartDelatValue,
                                                           cTagArrayTextFillLine, ReamLstStore, RotCenterPoint, DrawTextToArc, FilleCurevelayer, ThetextFillIndex, ThetextFillCategory)
                                ' The loop runs zero times when no hatch line was made, since
                                ' ReamLstStore is then -1.
                                For FillIndex = 0 To ReamLstStore
                                    FillCurveLabelIndex = FillCurveLabelIndex + 1
                                    If FillCurveLabelIndex > FillCurveBoundaryConstIndex Then ReDim Preserve FillCurveLabelTag(FillCurveLabelIndex)
                                    FillCurveLabelTag(FillCurveLabelIndex) = cTagArrayTextFillLine(FillIndex)    '生成文字的填充曲线
                                Next
                            Catch ex As Exception
                                ' An error while building the fill deletes every fill curve and
                                ' sheet recorded so far in the run, then processing goes on.
                                Try
                                    Call DeleteCurveWhenError(FillCurveLabelTag, FillCurveLabelIndex)
                                    Call DeleteSpecifyNXObject(FillCurveLabelObject)
                                Catch ex0 As Exception
                                End Try
                            End Try
                            Try
                                ' Only the projected copies in LineArray are kept. The raw hatch
                                ' lines are deleted in the Finally below.
                                LineArrayIndex = -1
                                ' Projection runs only when at least one raw hatch line exists.
                                If ReamLstStore >= 0 Then
                                    '将填充曲线投影到填充平面
                                    Call CreateFillProjectCurve(cTagArrayTextFillLine, TextFillCurve, LineArray)
                                    ' LineArrayIndex comes from the returned array. If the routine
                                    ' leaves LineArray empty or unset, the Catch below resets the
                                    ' index to -1.
                                    LineArrayIndex = LineArray.Length - 1
                                    For tempcount = 0 To LineArrayIndex
                                        ' Projected fill curves take TheFillColor before they are
                                        ' labeled.
                                        gate.ufSess.Obj.SetColor(LineArray(tempcount).Tag, TheFillColor)
                                        If Update_ReplaceFirst Then
                                            objID = LineArray(tempcount)
                                            ' A curve that already carries the main-title
                                            ' attribute is skipped. A new one gets the character
                                            ' index and the Fill label of its category.
                                            If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                                                TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                                objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                                '创建填充曲线的标签
                                                If ThetextFillCategory = 0 Then
                                                    TheAttribInfo2.StringValue = FillLabel0
                                                    objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                    FillCount0 = FillCount0 + 1
                                                Else
                                                    TheAttribInfo2.StringValue = FillLabel1
                                                    objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                    FillCount1 = FillCount1 + 1
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Catch ex As Exception
                                ' After a projection error, LineArrayIndex = -1 means no fill
                                ' curves are added to the character.
                                LineArrayIndex = -1
                            End Try
                            ' If FeatureCurve is still Nothing here, reading its Length throws.
                            ' The empty Catch then ends the fill block, and its Finally still
                            ' queues the raw hatch lines for deletion.
                            FeatureCurveIndex = FeatureCurve.Length - 1
                            ' The sheet features are deleted now when the input outline is being
                            ' deleted, or for cylinder line text. Otherwise they go to
                            ' ObjectFindColl and are removed at the end of the run, because
                            ' FillSheetCreated is set.
                            If (OUTLineoffsetID And DeleteInputCurve) Or (DrawTextToLine And DrawTextToCylinder) Then
                                Try
                                    ' InterpartDelay is set before queuing. The delete then
                                    ' happens on an update against a new invisible mark.
                                    gate.TheSess.UpdateManager.InterpartDelay = True
                                    testShell = gate.TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                                    gate.TheSess.UpdateManager.AddObjectsToDeleteList(FeatureCurve)
                                    gate.TheSess.UpdateManager.DoUpdate(testShell)
                                Catch ex As Exception
                                    ' If the delete fails, an update still runs on a fresh mark.
                                    testShell = gate.TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                                    gate.TheSess.UpdateManager.DoUpdate(testShell)
                                End Try
                            Else
                                ' ObjectFindColl grows with Preserve only past CurveBoundary.
                                If ObjectFindLastIndex + FeatureCurveIndex > CurveBoundary Then ReDim Preserve ObjectFindColl(ObjectFindLastIndex + FeatureCurveIndex)
                                ' With 10 queued objects and three new features (index 2), the
                                ' list must reach index 12, and slots 10 to 12 are filled.
                                For tempcount = 0 To FeatureCurveIndex
                                    ObjectFindColl(tempcount + ObjectFindLastIndex) = FeatureCurve(tempcount)
                                Next
                                ' The next free slot advances by the number of features,
                                ' FeatureCurveIndex + 1.
                                ObjectFindLastIndex = ObjectFindLastIndex + FeatureCurveIndex + 1
                            End If
                        Catch ex As Exception
                        Finally
                            ' This runs even after a failure. Each raw hatch line is queued for
                            ' deletion on its own, and one that cannot be found is skipped without
                            ' stopping the rest.
                            gate.TheSess.UpdateManager.ClearErrorList()
                            gate.TheSess.UpdateManager.InterpartDelay = True
                            testShell = gate.TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                            For tempcount5 = 0 To ReamLstStore
                                Try
                                    ' NXObjectManager.Get turns each tag back into an object. A
                                    ' tag that no longer resolves throws, and only that one line
                                    ' is skipped.
                                    gate.TheSess.UpdateManager.AddToDeleteList(CType(NXObjectManager.Get(cTagArrayTextFillLine(tempcount5)), NXObject))
                                Catch ex As Exception
                                End Try
                            Next
                            Try
                                ' An update failure is ignored and processing goes on with the
                                ' offset step.
                                gate.TheSess.UpdateManager.DoUpdate(testShell)
                            Catch ex As Exception
                            End Try
                        End Try
                    End If
                    If OUTLineoffsetID Then
                        ' Each offset routine adds its new curves after the existing ones in
                        ' cTagArray1 and raises nCount1. OffsetStartIndex marks the first new
                        ' curve, so the labeling loop below touches only offset results. The
                        ' single-sided offset passes the negative distance.
                        OffsetStartIndex = nCount1 + 1
                        ' With five main curves (nCount1 = 4), the first offset result lands at
                        ' index 5, which is OffsetStartIndex.
                        If CreatHoleOnlyForSingleOffset Then
                            gate.CreateCurveSingleOffsetByByExtrusionOnlyForAuto(cTagArray1, nCount1, distTol, angleTol, False, -OffsetDist, CharCenterZ, BlendOffsetCurve, BlendOffsetCurveSetMaxNotchAngle, BlendOffsetCurveMaxNotchAngle, TheBlendOffsetCurveRad)
                        ElseIf StandardOffsetID Then
                            ' Only the two-sided and plain offsets receive DeleteInputCurve. The
                            ' single-sided call does not take that flag.
                            gate.CreateCurveDoubleOffsetByByExtrusionOnlyForAuto(cTagArray1, nCount1, distTol, angleTol, False, OffsetDist, CharCenterZ, DeleteInputCurve, BlendOffsetCurve, BlendOffsetCurveSetMaxNotchAngle, BlendOffsetCurveMaxNotchAngle, TheBlendOffsetCurveRad)
                        Else
                            ' The plain offset is the only one that uses the extension, open-end
                            ' and rough options.
                            TheOffsetCurveSub(cTagArray1, nCount1, OffsetDist, distTol, DeleteInputCurve, OffsetCurveExtension, OffsetCurveEndOpen, RoughOffset)
                        End If
                        ' Offset curves are labeled here unless the input was deleted by a
                        ' two-sided or a plain offset. In that case the character-end loop below
                        ' labels every remaining main curve as Ofst. A curve that already carries
                        ' the main-title attribute is skipped, so the first label it gets is the
                        ' one it keeps.
                        If Update_ReplaceFirst AndAlso (CreatHoleOnlyForSingleOffset Or Not ((Not CreatHoleOnlyForSingleOffset) And DeleteInputCurve)) Then
                            ' The condition above reduces to CreatHoleOnlyForSingleOffset Or Not
                            ' DeleteInputCurve. Labels are written here for a single-sided offset,
                            ' or when the input curves were kept.
                            For tempcount4 = OffsetStartIndex To nCount1
                                objID = NXObjectManager.Get(cTagArray1(tempcount4))
                                If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                                    ' Offset results are moved to ObjLayer before they are
                                    ' labeled.
                                    gate.ufSess.Obj.SetLayer(cTagArray1(tempcount4), ObjLayer)
                                    TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                    objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                    If CreatHoleOnlyForSingleOffset Then
                                        ' Single-sided offsets also record the offset distance
                                        ' through TheAttribInfo4, for example "1".
                                        TheAttribInfo4.StringValue = OffsetDist.ToString
                                        objID.SetUserAttribute(TheAttribInfo4, Update.Option.Now)
                                    End If
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = OfstLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        OfstCount0 = OfstCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = OfstLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        OfstCount1 = OfstCount1 + 1
                                    End If
                                End If
                            Next
                        End If
                        ' A False ProgramRunContinue after the offset stops the run. The
                        ' character's curves, pending originals, projected fill, fill records,
                        ' queued objects and the linked reference curve are removed, then the
                        ' method returns. Each delete is wrapped separately, so one failure does
                        ' not skip the rest.
                        If ProgramRunContinue = False Then
                            ' ProgramRunContinue is module-level and is read right after the
                            ' offset call. This method never sets it.
                            MsgBox("曲线偏置失败！处理方案如下：" & vbCrLf & vbCrLf & vbCrLf &
                                   "1.减小偏置量，重试" & vbCrLf & vbCrLf &
                                   "2.勾选<高级设置>中的<相切合并，离散简化>，适当调整偏置公差，重试" & vbCrLf & vbCrLf &
                                   "3.使用内部字库命令，对字库进行相切合并，然后简化样条曲线" & vbCrLf & vbCrLf &
                                   "4.也可在专用QQ群里提问" & vbCrLf & vbCrLf & vbCrLf &
                                   "出错文字以及其后的所有文字将被删除！请核查出错字符", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "出现错误")
                            Call DeleteCurveWhenError(cTagArray1, nCount1)
                            Try
                                ' Pending originals are deleted here only when the plain offset
                                ' ran with input deletion.
                                If DeleteInputCurve And Not CreatHoleOnlyForSingleOffset And Not StandardOffsetID Then Call DeleteTheWasterObject(ObjectFindColl, ObjectFindLastIndex)
                            Catch ex As Exception
                            End Try
                            Try
                                Call DeleteSpecifyNXObject(LineArray)
                            Catch ex As Exception
                            End Try
                            Try
                                If UseTextLineFill Or (UseLibForTextFillCurve And lststore1 >= 0) Then
                                    Call DeleteCurveWhenError(FillCurveLabelTag, FillCurveLabelIndex)
                                    Call DeleteSpecifyNXObject(FillCurveLabelObject)
                                End If
                            Catch ex As Exception
                            End Try
                            Try
                                Call DeleteSpecifyNXObject(ObjectFindColl)
                            Catch ex As Exception
                            End Try
                            Try
                                If Update_ReplaceFirst Then
                                    gate.ufSess.Obj.DeleteObject(HzkLinkedRefCurveTag)
                                End If
                            Catch ex As Exception
                            End Try
                            Exit Sub
                        End If
                    End If
                    ' Joining needs at least two main curves.
                    If JoinCurve And nCount1 >= 1 Then  '连接曲线
                        ' The short-curve check stops at the first curve whose length is at or
                        ' below distTol. ShortLineLen then keeps that length for the warning at
                        ' the end of the run.
                        If Not ShortLineFound Then
                            ' Each curve's full length, parameters 0 to 1, is measured in part
                            ' units. A curve exactly as long as distTol counts as short.
                            For tempcount = 0 To nCount1
                                gate.ufSess.Curve.AskArcLength(cTagArray1(tempcount), 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, ShortLineLen)
                                If ShortLineLen <= distTol Then
                                    ShortLineFound = True
                                    Exit For
                                End If
                            Next
                        End If
                        ' The originals are queued in ObjectFindColl before joining so they are
                        ' deleted at the end of the run.
                        If ObjectFindLastIndex + nCount1 > CurveBoundary Then ReDim Preserve ObjectFindColl(ObjectFindLastIndex + nCount1)
                        For tempcount = 0 To nCount1
                            ObjectFindColl(tempcount + ObjectFindLastIndex) = NXObjectManager.Get(cTagArray1(tempcount))
                        Next
                        ObjectFindLastIndex = ObjectFindLastIndex + nCount1 + 1
                        ' The join receives the tolerances and the spline type. Every later step
                        ' uses cTagArray1 and nCount1 as they are after this call.
                        Call TheJoinCurveSub(cTagArray1, nCount1, angleTol, distTol, TheSpline_Type)
                    End If
                    ' Projected fill curves are added to the main list so they get program
                    ' attributes, labels and the same moves as the outline.
                    If (UseTextLineFill Or (UseLibForTextFillCurve And lststore1 >= 0)) And LineArrayIndex >= 0 Then
                        ' With nCount1 = 4 and three projected curves (LineArrayIndex = 2), the
                        ' array grows to index 7, slots 5 to 7 get the fill curves, and nCount1
                        ' becomes 7.
                        ReDim Preserve cTagArray1(nCount1 + LineArrayIndex + 1)
                        For tempcount = 0 To LineArrayIndex
                            cTagArray1(nCount1 + tempcount + 1) = LineArray(tempcount).Tag
                        Next
                        nCount1 = nCount1 + LineArrayIndex + 1
                    End If
                    ' Only the last curve of a character can carry program flag 1. Division by a
                    ' character count of 3 gives 0 on the first two characters and 1 on the third,
                    ' then the counter restarts. With division on, the end of a line always gives
                    ' 1. Here srt is still the "End_Of_" record, so the "End_Of_Line" test sees
                    ' the character-end marker.
                    For tempcount4 = 0 To nCount1
                        ' Every curve gets a program flag, including appended fill curves. Only
                        ' the last index can get something other than 0.
                        If tempcount4 = nCount1 Then  '生成默认的线条属性
                            If NXCAMSetup.ProgramDiv Then
                                If NXCAMSetup.DivByChar Then
                                    ProgDivCharIndex = ProgDivCharIndex + 1
                                    ' The counter resets whenever flag 1 is given, so a line end
                                    ' also restarts the count for the next line. With DivByCharNum
                                    ' 3, characters 1 and 2 get 0 and character 3 gets 1.
                                    If ProgDivCharIndex >= NXCAMSetup.DivByCharNum Or srt.Contains("End_Of_Line") Then
                                        SetCurveAttribute(cTagArray1(tempcount4), 1, OperProgramName)
                                        ProgDivCharIndex = 0
                                    Else
                                        SetCurveAttribute(cTagArray1(tempcount4), 0, OperProgramName)
                                    End If
                                ElseIf srt.Contains("End_Of_Line") Then
                                    SetCurveAttribute(cTagArray1(tempcount4), 1, OperProgramName)
                                Else
                                    SetCurveAttribute(cTagArray1(tempcount4), 0, OperProgramName)
                                End If
                            Else  '默认每个字符生成一个程序
                                SetCurveAttribute(cTagArray1(tempcount4), 0, OperProgramName)
                            End If
                        Else
                            SetCurveAttribute(cTagArray1(tempcount4), 0, OperProgramName)
                        End If
                        ' Each final curve of the character, fill curves included, gets a preview
                        ' when PreviewFont_ID is on.
                        If PreviewFont_ID Then
                            CreatePreviewCurve(cTagArray1(tempcount4), ToolTipDia, ToolTipDepth, ToolTipAng, PreviewSecFace,
                                               MaxChord, MaxLen, distTol, PrevUseRealCurve)
                        End If
                        If Update_ReplaceFirst Then
                            objID = NXObjectManager.Get(cTagArray1(tempcount4))
                            If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                                TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                ' Main curves are labeled Ofst when the input was deleted and the
                                ' single-sided and standard offsets are not both on. Otherwise
                                ' they are labeled Text. Offset curves already labeled above keep
                                ' their label because of the attribute check.
                                If ((Not CreatHoleOnlyForSingleOffset) Or (Not StandardOffsetID)) And DeleteInputCurve Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = OfstLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        OfstCount0 = OfstCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = OfstLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        OfstCount1 = OfstCount1 + 1
                                    End If
                                ElseIf ThetextFillCategory = 0 Then    '创建文字曲线的标签
                                    TheAttribInfo2.StringValue = TextLabel0
                                    objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                    TextCount0 = TextCount0 + 1
                                Else
                                    TheAttribInfo2.StringValue = TextLabel1
                                    objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                    TextCount1 = TextCount1 + 1
                                End If
                            End If
                        End If
                    Next
                    ' Face work runs only when a side face index is set. Otherwise the only move
                    ' is the line-text plane move further down, if that layout is on.
                    If TheTireSideFaceIndex >= 0 Then
                        ' StartWidthTransform gates the face relation and solids. The projection
                        ' axis line and the wrap are separate checks inside the same face-index
                        ' block.
                        If gate.StartWidthTransform Then
                            Dim untransCenPnt(2) As Double
                            untransCenPnt(0) = cCenPt(0)
                            untransCenPnt(1) = cCenPt(1)
                            untransCenPnt(2) = cCenPt(2)
                            ' For line text the curves are first moved from the flat layout into
                            ' the target frame. TransPlaneID then stops the plane move after this
                            ' block from moving them a second time. The character center passed on
                            ' is the target point mapped back to the work frame.
                            If DrawTextToLine Then
                                TransPlaneID = False
                                untransCenPnt(0) = TheTransToPt(0)
                                untransCenPnt(1) = TheTransToPt(1)
                                untransCenPnt(2) = TheTransToPt(2)
                                MapACS_to_WCS(untransCenPnt)
                                Call MoveObjByTwoCsys(TheTransFromPt, TheTransFromVectX, TheTransFromVectY, TheTransToPt, TheTransToVectX, TheTransToVectY, cTagArray1, nCount1)
                                Call MoveObjByTwoCsys(TheTransFromPt, TheTransFromVectX, TheTransFromVectY, TheTransToPt, TheTransToVectX, TheTransToVectY, cTagArrayScale, nCount1Scale)
                                TransPlaneID = True
                            End If
                            ' CharRelationCount is taken after the fill curves were appended, so
                            ' they are related to the face as well.
                            CharRelationCount = nCount1
                            ReDim CharRelationTag(CharRelationCount)
                            ' ScaleRelationTag receives the results for the secondary curves and
                            ' hole circles.
                            Dim ScaleRelationCount As Integer = nCount1Scale
                            Dim ScaleRelationTag(ScaleRelationCount) As Tag
                            CreateTextFeatureCurve = True
                            ' RelactionCharCurveToFace returns the character center on the face in
                            ' CenScale1 and its normal in FaceReturnTransofrm2dTransPt.
                            ' CreateTextFeatureCurve is read after the call and gates both the
                            ' axis line and the solids.
                            RelactionCharCurveToFace(untransCenPnt, RotCenterPoint, cTagArray1, CharRelationCount, CharRelationTag, CreateTextFeatureCurve, CenScale1, FaceXVect, FaceYVect, FaceReturnTransofrm2dTransPt)
                            ' Both calls share CreateTextFeatureCurve, CenScale1 and the normal
                            ' arrays, so the code below reads whatever the second call leaves in
                            ' them.
                            RelactionCharCurveToFace(untransCenPnt, RotCenterPoint, cTagArrayScale, ScaleRelationCount, ScaleRelationTag, CreateTextFeatureCurve, CenScale1, FaceXVect, FaceYVect, FaceReturnTransofrm2dTransPt)
                            If Update_ReplaceFirst Then
                                ' TheAttribInfo is one shared object. Its Title must be set here
                                ' because the line-end block and the cylinder block reuse it with
                                ' other titles.
                                TheAttribInfo.Title = "SelbelixChar_CenPt_AxisVect"
                                ' The center/axis attribute holds "<char
                                ' index>_<cx>_<cy>_<cz>_<nx>_<ny>_<nz>", with the center rounded
                                ' to 10 places and the normal to 8. An example is
                                ' "0_12.5_3_0_0_0_1".
                                TheAttribInfo.StringValue = ObjLayerArrayIndex.ToString & "_" & Round(CenScale1(0), 10).ToString & "_" & Round(CenScale1(1), 10).ToString & "_" & Round(CenScale1(2), 10).ToString & "_" & Round(FaceReturnTransofrm2dTransPt(0), 8).ToString & "_" & Round(FaceReturnTransofrm2dTransPt(1), 8).ToString & "_" & Round(FaceReturnTransofrm2dTransPt(2), 8).ToString
                                ' Every main and secondary curve of the character gets the same
                                ' center/axis value.
                                For AttrIndex = 0 To CharRelationCount
                                    CType(NXObjectManager.Get(cTagArray1(AttrIndex)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                                Next
                                For AttrIndex = 0 To ScaleRelationCount
                                    CType(NXObjectManager.Get(cTagArrayScale(AttrIndex)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                                Next
                            End If
                            ' The draft label plane height comes from the first character whose
                            ' projection onto the face succeeds. Later characters keep that
                            ' height.
                            If gate.DrawDrftLabelText And Not DraftLabelPlanZFound Then
                                Dim DraftProjPt(2) As Double
                                ' When the projection does not succeed, the flag stays False and
                                ' the next character tries again.
                                If GetOnePointProjToFace(DraftValueFromPt, DraftProjPt) Then
                                    ' The projected point is converted from ACS to WCS before its
                                    ' Z becomes the label plane height.
                                    MapACS_to_WCS(DraftProjPt)
                                    DraftLabelPlanPt_Z = DraftProjPt(2)
                                    DraftLabelPlanZFound = True
                                End If
                            End If
                            If CreateTextFeatureCurve Then   '若创建了特征线段
                                ' The tool-axis line is CharLen long along the face normal. For
                                ' line text only the first character gets one, while other layouts
                                ' draw one per character.
                                If gate.DrawToolAxisLine And firstlineID Then
                                    line1.start_point(0) = CenScale1(0)
                                    line1.start_point(1) = CenScale1(1)
                                    line1.start_point(2) = CenScale1(2)
                                    line1.end_point(0) = CenScale1(0) + CharLen * FaceReturnTransofrm2dTransPt(0)
                                    line1.end_point(1) = CenScale1(1) + CharLen * FaceReturnTransofrm2dTransPt(1)
                                    line1.end_point(2) = CenScale1(2) + CharLen * FaceReturnTransofrm2dTransPt(2)
                                    gate.ufSess.Curve.CreateLine(line1, linetag1)
                                    SetCurveAttribute(linetag1, 0, OperProgramName)
                                    ' The axis line gets program flag 0 and is styled as a width-2
                                    ' centerline in TheCenterLineColor. It is then named and
                                    ' placed on ObjLayer.
                                    gate.ufSess.Obj.SetLineWidth(linetag1, 2)
                                    gate.ufSess.Obj.SetFont(linetag1, UFConstants.UF_OBJ_FONT_CENTERLINE)
                                    gate.ufSess.Obj.SetColor(linetag1, TheCenterLineColor)
                                    gate.ufSess.Obj.SetName(linetag1, "TransformTextCurveCenter_LINE")
                                    gate.ufSess.Obj.SetLayer(linetag1, ObjLayer)
                                    If DrawTextToLine Then firstlineID = False
                                End If
                                ' Solid text needs Update_ReplaceFirst because the curves are
                                ' sorted by labels that are written only in that mode. After one
                                ' failure, SolidTextContinue stays False for the rest of the run.
                                If Update_ReplaceFirst And DrawSolidTextRot And SolidTextContinue Then
                                    ' SolidTextTag can hold every main curve. cTagArraySolidText1
                                    ' is sized 7 × CharRelationCount + 6, so a count of 3 gives
                                    ' indexes up to 27.
                                    ReDim SolidTextTag(CharRelationCount)
                                    ReDim cTagArraySolidText1(7 * CharRelationCount + 6)
                                    ' The fill list is renewed with 50001 slots for each
                                    ' character.
                                    ReDim ETextCurveTagSolidIter(50000)
                                    LstSolidStoreIter = -1
                                    EstSolidStoreIter = -1
                                    ReamLstSolidStore = -1
                                    Try
                                        ' TheAttribInfo3 is rewritten on every main curve here,
                                        ' including curves that already carry a label.
                                        For SolidIndex = 0 To CharRelationCount
                                            objID = NXObjectManager.Get(cTagArray1(SolidIndex))
                                            TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                            objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                            If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) Then
                                                Dim attrstr1 As String = objID.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1).StringValue
                                                ' Sorting is by label prefix, ignoring case: text_
                                                ' gives outlines, ofst_ gives offsets and fill_
                                                ' gives projected fill curves. Curves with other
                                                ' labels are not used for solids.
                                                If attrstr1.ToLower.StartsWith("text_") Then
                                                    LstSolidStoreIter = LstSolidStoreIter + 1
                                                    SolidTextTag(LstSolidStoreIter) = cTagArray1(SolidIndex)
                                                End If
                                                If attrstr1.ToLower.StartsWith("ofst_") Then
                                                    EstSolidStoreIter = EstSolidStoreIter + 1
                                                    cTagArraySolidText1(EstSolidStoreIter) = cTagArray1(SolidIndex)
                                                End If
                                                If attrstr1.ToLower.StartsWith("fill_") Then
                                                    ReamLstSolidStore = ReamLstSolidStore + 1
                                                    If ReamLstSolidStore > 50000 Then
                                                        ReDim Preserve ETextCurveTagSolidIter(ReamLstSolidStore)
                                                    End If
                                                    ETextCurveTagSolidIter(ReamLstSolidStore) = cTagArray1(SolidIndex)
                                                End If
                                            End If
                                        Next
                                        ' The lists are trimmed so the extrusion routines get
                                        ' exact arrays. A list that stayed empty keeps its full
                                        ' size with an index of -1.
                                        If LstSolidStoreIter >= 0 Then ReDim Preserve SolidTextTag(LstSolidStoreIter)
                                        If EstSolidStoreIter >= 0 Then ReDim Preserve cTagArraySolidText1(EstSolidStoreIter)
                                        If ReamLstSolidStore >= 0 Then ReDim Preserve ETextCurveTagSolidIter(ReamLstSolidStore)
                                        ' A single-sided offset extrudes the text and offset
                                        ' curves together. Other offsets extrude the offset curves
                                        ' only. With no offset, the closed text outlines are
                                        ' extruded, or, when DrawSolidText is on, the text curves
                                        ' are treated as single strokes of width LineFillWidth.
                                        If OUTLineoffsetID Then
                                            If CreatHoleOnlyForSingleOffset Then
                                                ' The array is sized to hold both lists. Three text
                                                ' curves (index 2) and four offset curves (index 3)
                                                ' give an upper bound of 6, which is seven slots.
                                                Dim SolidOffsetTag(LstSolidStoreIter + EstSolidStoreIter + 1) As Tag
                                                Dim SolidOffsetIndex As Integer = -1
                                                For SolidIndex = 0 To LstSolidStoreIter
                                                    SolidOffsetIndex = SolidOffsetIndex + 1
                                                    SolidOffsetTag(SolidOffsetIndex) = SolidTextTag(SolidIndex)
                                                Next
                                                For SolidIndex = 0 To EstSolidStoreIter
                                                    SolidOffsetIndex = SolidOffsetIndex + 1
                                                    SolidOffsetTag(SolidOffsetIndex) = cTagArraySolidText1(SolidIndex)
                                                Next
                                                ' The extrusion runs from -CharLen to CharLen about
                                                ' the face point and normal. For offset-based solids
                                                ' the blend arguments are passed as off, with radius
                                                ' -1.0 and 180.0 in the notch-angle slot.
                                                If Not gate.CreateSolidTextByExtrusion(SolidOffsetTag, SolidOffsetIndex, -CharLen, CharLen, distTol, angleTol,
                                                                                       CenScale1, FaceReturnTransofrm2dTransPt, SolidFillTaper, SolidFillHeight, ObjColor,
                                                                                       notcreateSolidNameIndex, notcreateSolidTaperNameIndex,
                                                                                       False, -1.0, False, False, 180.0, SolidSinkText) Then
                                                    MsgBox("创建实体字体失败！后面的字符将不再创建实体！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况")
                                                    SolidTextContinue = False
                                                End If
                                            ElseIf Not gate.CreateSolidTextByExtrusion(cTagArraySolidText1, EstSolidStoreIter, -CharLen, CharLen, distTol, angleTol,
                                                                                       CenScale1, FaceReturnTransofrm2dTransPt, SolidFillTaper, SolidFillHeight, ObjColor,
                                                                                       notcreateSolidNameIndex, notcreateSolidTaperNameIndex,
                                                                                       False, -1.0, False, False, 180.0, SolidSinkText) Then
                                                MsgBox("创建实体字体失败！后面的字符将不再创建实体！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况")
                                                SolidTextContinue = False
                                            End If
                                        ElseIf Not DrawSolidText Then
                                            ' Closed outlines without an offset are extruded with
                                            ' the run's blend radius and notch settings.
                                            If Not gate.CreateSolidTextByExtrusion(SolidTextTag, LstSolidStoreIter, -CharLen, CharLen, distTol, angleTol,
                                                                                   CenScale1, FaceReturnTransofrm2dTransPt, SolidFillTaper, SolidFillHeight, ObjColor,
                                                                                   notcreateSolidNameIndex, notcreateSolidTaperNameIndex,
                                                                                   True, TheBlendOffsetCurveRad, BlendOffsetCurve, BlendOffsetCurveSetMaxNotchAngle, BlendOffsetCurveMaxNotchAngle, SolidSinkText) Then
                                                MsgBox("创建实体字体失败！后面的字符将不再创建实体！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况")
                                                SolidTextContinue = False
                                            End If
                                        ElseIf Not gate.CreateSingleCurveSolidTextByExtrusion(SolidTextTag, LstSolidStoreIter, -CharLen, CharLen, distTol, angleTol,
                                                                                              CenScale1, FaceReturnTransofrm2dTransPt, SolidFillTaper, SolidFillHeight, ObjColor,
                                                                                              LineFillWidth, notcreateSolidNameIndex, notcreateSolidTaperNameIndex, SolidSinkText, True) Then
                                            MsgBox("创建实体字体失败！后面的字符将不再创建实体！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况")
                                            SolidTextContinue = False
                                        End If
                                        ' Fill solids are made only when fill is on, no earlier
                                        ' fill-solid error has occurred and the character has fill
                                        ' curves.
                                        If ((UseTextLineFill Or (UseLibForTextFillCurve And lststore1 >= 0)) And ThreeDFontModelID) AndAlso ReamLstSolidStore >= 0 Then
                                            ' The current WCS is saved in baseViewTag before the
                                            ' fill work, which may change it.
                                            Dim baseViewTag As Tag = Tag.Null
                                            ' The WCS is saved and its display hidden here. The
                                            ' Finally below restores both.
                                            gate.ufSess.Csys.AskWcs(baseViewTag)
                                            gate.ufSess.Csys.SetWcsDisplay(0)
                                            '将填充曲线投影到偏置面上，并创建填充实体
                                            Dim FaceCurveBodyLine() As Tag = Nothing
                                            ' checkEntity receives the section string of one fill
                                            ' curve. checkEntity1 collects the fill bodies made
                                            ' for this character, with k1Index as the last index.
                                            Dim checkEntity(3) As Tag
                                            Dim k1 As Integer
                                            Dim j1 As Integer = -1
                                            Dim k1Index As Integer = -1
                                            Dim fillTag As Tag = Tag.Null
                                            Dim checkEntity1() As Tag = Nothing
                                            ' curveLen starts at distTol and is replaced by each
                                            ' measured length.
                                            Dim curveLen As Double = distTol
                                            Dim pointIndex As Integer = -1
                                            Try
                                                ' The offset face is built once, for the first
                                                ' character that needs it, and then reused for all
                                                ' later characters. For raised text its distance is
                                                ' SolidFillHeight - OffsetSolidFillWidth, which is
                                                ' 0.6 - 0.2 = 0.4 with the defaults. Sunk text uses
                                                ' -OffsetSolidFillWidth, or -SolidFillHeight +
                                                ' OffsetSolidFillWidth (-0.4) when an outline offset
                                                ' is on.
                                                If OffsetFillFace Is Nothing Then
                                                    If SolidSinkText Then
                                                        If Not OUTLineoffsetID Then
                                                            Module_CreatCurve.CreateSurFaceOffset(TheTireSideFace, -OffsetSolidFillWidth, distTol, OffsetFillFace)
                                                        Else
                                                            SolidFillVect(0) = -FaceReturnTransofrm2dTransPt(0)
                                                            SolidFillVect(1) = -FaceReturnTransofrm2dTransPt(1)
                                                            SolidFillVect(2) = -FaceReturnTransofrm2dTransPt(2)
                                                            Module_CreatCurve.CreateSurFaceOffset(TheTireSideFace, -SolidFillHeight + OffsetSolidFillWidth, distTol, OffsetFillFace)
                                                        End If
                                                    Else
                                                        SolidFillVect(0) = FaceReturnTransofrm2dTransPt(0)
                                                        SolidFillVect(1) = FaceReturnTransofrm2dTransPt(1)
                                                        SolidFillVect(2) = FaceReturnTransofrm2dTransPt(2)
                                                        Module_CreatCurve.CreateSurFaceOffset(TheTireSideFace, SolidFillHeight - OffsetSolidFillWidth, distTol, OffsetFillFace)
                                                    End If
                                                End If
                                                ' Fill type 3 projects along the reversed direction.
                                                If FillLineType = 3 Then
                                                    UseVectReverseID = True
                                                Else
                                                    UseVectReverseID = False
                                                End If
                                                ' CreateSolidFillProjectCurve receives the
                                                ' character's fill curves, the offset face, the face
                                                ' normal and the reverse flag. It returns the
                                                ' projected curves in FaceCurveBodyLine.
                                                Module_CreatCurve.CreateSolidFillProjectCurve(ETextCurveTagSolidIter, distTol, angleTol, OffsetFillFace, FaceReturnTransofrm2dTransPt, FaceCurveBodyLine, UseVectReverseID, 0.0)
                                                If FaceCurveBodyLine IsNot Nothing Then   '若获取到了处于偏置面上的投影曲线，则创建填充实体
                                                    j1 = FaceCurveBodyLine.Length - 1
                                                    ' An empty result array makes no fill solid for this
                                                    ' character.
                                                    If j1 >= 0 Then
                                                        ReDim checkEntity1(j1)
                                                        For k1 = 0 To j1
                                                            ' Without an outline offset the section follows the
                                                            ' face normal, and with one it follows
                                                            ' SolidFillVect. Section shape 0 uses the taper
                                                            ' width and angle, and any other value uses the
                                                            ' top-arc profile with SolidFillTopDia. The height
                                                            ' includes TheSolidFillBoolean3DStock.
                                                            If Not OUTLineoffsetID Then
                                                                If SectionShapeType = 0 Then
                                                                    Module_CreatCurve.CreateFillCurveSectionStringByTireFace(FaceCurveBodyLine(k1), FaceReturnTransofrm2dTransPt, SolidFillTaperWidth, SolidFillTaperRad, SolidFillHeight + Module_CreatCurve.TheSolidFillBoolean3DStock, 0.0, checkEntity, pointIndex, True)
                                                                Else
                                                                    Module_CreatCurve.CreateFillCurveTopArcSectionString(FaceCurveBodyLine(k1), FaceReturnTransofrm2dTransPt, SolidFillTaperRad, SolidFillHeight + Module_CreatCurve.TheSolidFillBoolean3DStock, checkEntity, pointIndex, True, SolidFillTopDia)
                                                                End If
                                                            ElseIf SectionShapeType = 0 Then
                                                                Module_CreatCurve.CreateFillCurveSectionStringByTireFace(FaceCurveBodyLine(k1), SolidFillVect, SolidFillTaperWidth, SolidFillTaperRad, SolidFillHeight + Module_CreatCurve.TheSolidFillBoolean3DStock, 0.0, checkEntity, pointIndex, True)
                                                            Else
                                                                Module_CreatCurve.CreateFillCurveTopArcSectionString(FaceCurveBodyLine(k1), SolidFillVect, SolidFillTaperRad, SolidFillHeight + Module_CreatCurve.TheSolidFillBoolean3DStock, checkEntity, pointIndex, True, SolidFillTopDia)
                                                            End If
                                                            ' Each projected curve is measured after its section
                                                            ' is built. A 0.05-long curve is skipped, and so is
                                                            ' one whose section call left pointIndex below 0.
                                                            gate.ufSess.Curve.AskArcLength(FaceCurveBodyLine(k1), 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, curveLen)
                                                            ' Curves shorter than 0.1, or curves that give no
                                                            ' section points, produce no solid.
                                                            If Not (curveLen < 0.1 Or pointIndex < 0) Then
                                                                ' A fill body is made from the section and the
                                                                ' projected curve. Sinking is requested only for
                                                                ' sunk text with an outline offset.
                                                                Module_NX_CAM.CreateFill3DObject(checkEntity, FaceCurveBodyLine(k1), distTol, OUTLineoffsetID And SolidSinkText, fillTag)
                                                                If fillTag <> Tag.Null Then
                                                                    TheSolidFillBodyIndex = TheSolidFillBodyIndex + 1
                                                                    k1Index = k1Index + 1
                                                                    ' The run-wide fill body list grows one slot at a
                                                                    ' time past 65535.
                                                                    If TheSolidFillBodyIndex > 65535 Then ReDim Preserve TheSolidFillBodyTag(TheSolidFillBodyIndex)
                                                                    TheSolidFillBodyTag(TheSolidFillBodyIndex) = fillTag
                                                                    checkEntity1(k1Index) = fillTag
                                                                End If
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            Catch ex As Exception
                                                ' One error here turns fill solids off for the rest
                                                ' of the run.
                                                ThreeDFontModelID = False
                                            Finally
                                                ' The saved WCS and its display are restored even
                                                ' after an error.
                                                gate.ufSess.Csys.SetWcs(baseViewTag)
                                                gate.ufSess.Csys.SetWcsDisplay(1)
                                                Try  '删除实体参数
                                                    ' Body parameters are removed only from the fill
                                                    ' bodies made for this character, and k1Index counts
                                                    ' just those.
                                                    If k1Index >= 0 Then
                                                        ' checkEntity1 is trimmed to the bodies actually
                                                        ' made before their parameters are removed.
                                                        ReDim Preserve checkEntity1(k1Index)
                                                        gate.ufSess.Modl.DeleteBodyParms(checkEntity1)
                                                    End If
                                                Catch ex As Exception
                                                End Try
                                            End Try
                                        End If
                                    Catch ex As Exception
                                        ' Any solid-text error shows its details and stops further
                                        ' solids for the run.
                                        MsgBox("创建实体字体失败！后面的字符将不再创建实体！所选的曲线必须封闭、成单链，不能出现多条曲线重合、相互交叉、间隙等情况。具体错误信息如下：" & vbCrLf & vbCrLf & ex.ToString)
                                        SolidTextContinue = False
                                    End Try
                                End If
                            End If
                        End If
                        ' The projection layout draws its own axis line, separate from the face
                        ' relation above.
                        If gate.StartWithProjectText AndAlso gate.DrawToolAxisLine Then
                            CreateTextFeatureCurve = True
                            GetCharNormalLineData(cCenPt, CreateTextFeatureCurve, CenScale1, FaceReturnTransofrm2dTransPt)
                            ' The axis line is drawn only when GetCharNormalLineData leaves
                            ' CreateTextFeatureCurve True. The normal is made unit length first,
                            ' so the line is exactly CharLen long.
                            If CreateTextFeatureCurve Then
                                line1.start_point(0) = CenScale1(0)
                                line1.start_point(1) = CenScale1(1)
                                line1.start_point(2) = CenScale1(2)
                                UnitVect(FaceReturnTransofrm2dTransPt)
                                line1.end_point(0) = CenScale1(0) + CharLen * FaceReturnTransofrm2dTransPt(0)
                                line1.end_point(1) = CenScale1(1) + CharLen * FaceReturnTransofrm2dTransPt(1)
                                line1.end_point(2) = CenScale1(2) + CharLen * FaceReturnTransofrm2dTransPt(2)
                                gate.ufSess.Curve.CreateLine(line1, linetag1)
                                SetCurveAttribute(linetag1, 0, OperProgramName)
                                gate.ufSess.Obj.SetLineWidth(linetag1, 2)
                                gate.ufSess.Obj.SetFont(linetag1, UFConstants.UF_OBJ_FONT_CENTERLINE)
                                gate.ufSess.Obj.SetColor(linetag1, TheCenterLineColor)
                                ' The name separates this axis line from the face and wrap axis
                                ' lines.
                                gate.ufSess.Obj.SetName(linetag1, "ProjTextCurveCenter_LINE")
                                gate.ufSess.Obj.SetLayer(linetag1, ObjLayer)
                            End If
                        End If
                        ' Each main curve, then each secondary curve, is converted. The first Null
                        ' result stops that list. WrapIndex is the last filled slot of the
                        ' combined list, so a secondary result takes the slot of a failed main
                        ' curve.
                        If gate.StartWidthWrap Then
                            '进行排式切换
                            Dim WrapIndex As Integer = -1
                            ' The result arrays have one slot per main and secondary curve.
                            ReDim LineObjectWrap(nCount1 + nCount1Scale + 1)
                            ' With nCount1 = 4 and nCount1Scale = 1, both arrays get seven slots,
                            ' indexes 0 to 6.
                            ReDim LineCircWrap(nCount1 + nCount1Scale + 1)
                            ' Any error inside this wrap block is ignored.
                            Try
                                Module_TransScaleCurve.ProgressWrapTotalNum = nCount1
                                ' ProgressWrapTotalNum is set to the last main index before
                                ' conversion starts.
                                For tempcount = 0 To nCount1
                                    Module_TransScaleCurve.CreateTransScaleCurveAuto(cTagArray1(tempcount), distTol, MaxSplineDivChordOfCurve, MaxSplineDivLengthOfCurve, Module_TransScaleCurve.WrapAutoBaseRadValue, RotCenterPoint,
                                                              Module_TransScaleCurve.WrapAutoProjZValue, Module_TransScaleCurve.WrapAutoTextOption, LineObjectWrap(tempcount), LineCircWrap(tempcount))
                                    ' A Null 3D result ends the main loop, and WrapIndex stays at
                                    ' the last success.
                                    If LineObjectWrap(tempcount) = Tag.Null Then Exit For
                                    WrapIndex = tempcount
                                Next
                                For tempcount = 0 To nCount1Scale
                                    ' With five main curves of which the third fails, WrapIndex is
                                    ' 1 after the main loop, so the first secondary result goes to
                                    ' slot 2.
                                    WrapIndex = WrapIndex + 1
                                    Module_TransScaleCurve.CreateTransScaleCurveAuto(cTagArrayScale(tempcount), distTol, MaxSplineDivChordOfCurve, MaxSplineDivLengthOfCurve, Module_TransScaleCurve.WrapAutoBaseRadValue, RotCenterPoint,
                                                              Module_TransScaleCurve.WrapAutoProjZValue, Module_TransScaleCurve.WrapAutoTextOption, LineObjectWrap(WrapIndex), LineCircWrap(WrapIndex))
                                    If LineObjectWrap(WrapIndex) = Tag.Null Then
                                        ' A failed secondary result steps WrapIndex back, so its
                                        ' slot is not counted.
                                        WrapIndex = WrapIndex - 1
                                        Exit For
                                    End If
                                Next
                                ' Options 0 and 2 also produce the wrapped character center and
                                ' normal. These feed the axis line and the wrap center/axis
                                ' attribute.
                                If Module_TransScaleCurve.WrapAutoTextOption = 0 Or Module_TransScaleCurve.WrapAutoTextOption = 2 Then  '是否创建一条特征投影曲线
                                    ' The wrapped center is derived from the flat center, the base
                                    ' radius and the rotation center.
                                    Module_TransScaleCurve.GetTransScaleCharCenPt(cCenPt, distTol, Module_TransScaleCurve.WrapAutoBaseRadValue, RotCenterPoint, wrapchcenpt)
                                    CreateTextFeatureCurve = True  '是否创建特征线
                                    GetCharNormalLineData(wrapchcenpt, CreateTextFeatureCurve, CenScale1, FaceReturnTransofrm2dTransPt)
                                    ' The normal is made unit length before the axis line is
                                    ' drawn, so the line is exactly CharLen long.
                                    UnitVect(FaceReturnTransofrm2dTransPt)
                                    If gate.DrawToolAxisLine Then
                                        If CreateTextFeatureCurve Then
                                            line1.start_point(0) = CenScale1(0)
                                            line1.start_point(1) = CenScale1(1)
                                            line1.start_point(2) = CenScale1(2)
                                            line1.end_point(0) = CenScale1(0) + CharLen * FaceReturnTransofrm2dTransPt(0)
                                            line1.end_point(1) = CenScale1(1) + CharLen * FaceReturnTransofrm2dTransPt(1)
                                            line1.end_point(2) = CenScale1(2) + CharLen * FaceReturnTransofrm2dTransPt(2)
                                            gate.ufSess.Curve.CreateLine(line1, linetag1)
                                            SetCurveAttribute(linetag1, 0, OperProgramName)
                                            gate.ufSess.Obj.SetLineWidth(linetag1, 2)
                                            gate.ufSess.Obj.SetFont(linetag1, UFConstants.UF_OBJ_FONT_CENTERLINE)
                                            gate.ufSess.Obj.SetColor(linetag1, TheCenterLineColor)
                                            gate.ufSess.Obj.SetLayer(linetag1, ObjLayer)
                                            gate.ufSess.Obj.SetName(linetag1, "WrapTextCurveCenter_LINE")
                                        End If
                                    End If
                                End If
                                ' The 3D wrap results are added after the current main curves and
                                ' count toward nCount1.
                                ReDim Preserve cTagArray1(nCount1 + WrapIndex + 1)
                                ' With nCount1 = 7 and WrapIndex = 4, the array reaches index 12,
                                ' and slots 8 to 12 get the 3D results.
                                For tempcount = 0 To WrapIndex
                                    cTagArray1(nCount1 + tempcount + 1) = LineObjectWrap(tempcount)
                                    ' Each wrap result gets program flag 0.
                                    SetCurveAttribute(LineObjectWrap(tempcount), 0, OperProgramName)
                                    If Update_ReplaceFirst Then
                                        objID = NXObjectManager.Get(LineObjectWrap(tempcount))  '3D坐标排式
                                        ' Single-sided offsets record the offset distance on each
                                        ' wrap result as well.
                                        If CreatHoleOnlyForSingleOffset Then
                                            TheAttribInfo4.StringValue = OffsetDist.ToString
                                            objID.SetUserAttribute(TheAttribInfo4, Update.Option.Now)
                                        End If
                                        TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                        objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                        ' Labels come from the "WrapCurveTypeUseTemp" attribute on
                                        ' each wrap result. The first matching prefix wins, and
                                        ' anything unmatched is labeled as text.
                                        If objID.HasUserAttribute("WrapCurveTypeUseTemp", NXObject.AttributeType.Any, -1) Then
                                            StrValue1 = objID.GetUserAttribute("WrapCurveTypeUseTemp", NXObject.AttributeType.Any, -1).StringValue
                                            If ThetextFillCategory = 0 Then
                                                ' Select Case True takes the first Case whose test
                                                ' is True, so prefix order matters. A "fill_3d" kind
                                                ' is tested only after hole and the eight secondary
                                                ' kinds.
                                                Select Case True
                                                    Case StrValue1.ToLower.StartsWith("hole_3d")
                                                        TheAttribInfo2.StringValue = WrapHole3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapHole3DCount0 = WrapHole3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("scnd_3d")
                                                        TheAttribInfo2.StringValue = WrapScnd3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapScnd3DCount0 = WrapScnd3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("thrd_3d")
                                                        TheAttribInfo2.StringValue = WrapThrd3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapThrd3DCount0 = WrapThrd3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("fouth_3d")
                                                        TheAttribInfo2.StringValue = WrapFouth3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapFouth3DCount0 = WrapFouth3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("five_3d")
                                                        TheAttribInfo2.StringValue = WrapFive3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapFive3DCount0 = WrapFive3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("six_3d")
                                                        TheAttribInfo2.StringValue = WrapSix3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapSix3DCount0 = WrapSix3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("seven_3d")
                                                        TheAttribInfo2.StringValue = WrapSeven3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapSeven3DCount0 = WrapSeven3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("eight_3d")
                                                        TheAttribInfo2.StringValue = WrapEight3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapEight3DCount0 = WrapEight3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("nine_3d")
                                                        TheAttribInfo2.StringValue = WrapNine3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapNine3DCount0 = WrapNine3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("fill_3d")
                                                        TheAttribInfo2.StringValue = WrapFill3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapFill3DCount0 = WrapFill3DCount0 + 1
                                                    Case StrValue1.ToLower.StartsWith("ofst_3d")
                                                        TheAttribInfo2.StringValue = WrapOfst3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapOfst3DCount0 = WrapOfst3DCount0 + 1
                                                    Case Else    '文字
                                                        TheAttribInfo2.StringValue = WrapText3DLabel0
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapText3DCount0 = WrapText3DCount0 + 1
                                                End Select
                                            Else
                                                Select Case True
                                                    Case StrValue1.ToLower.StartsWith("hole_3d")
                                                        TheAttribInfo2.StringValue = WrapHole3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapHole3DCount1 = WrapHole3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("scnd_3d")
                                                        TheAttribInfo2.StringValue = WrapScnd3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapScnd3DCount1 = WrapScnd3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("thrd_3d")
                                                        TheAttribInfo2.StringValue = WrapThrd3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapThrd3DCount1 = WrapThrd3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("fouth_3d")
                                                        TheAttribInfo2.StringValue = WrapFouth3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapFouth3DCount1 = WrapFouth3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("five_3d")
                                                        TheAttribInfo2.StringValue = WrapFive3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapFive3DCount1 = WrapFive3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("six_3d")
                                                        TheAttribInfo2.StringValue = WrapSix3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapSix3DCount1 = WrapSix3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("seven_3d")
                                                        TheAttribInfo2.StringValue = WrapSeven3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapSeven3DCount1 = WrapSeven3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("eight_3d")
                                                        TheAttribInfo2.StringValue = WrapEight3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapEight3DCount1 = WrapEight3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("nine_3d")
                                                        TheAttribInfo2.StringValue = WrapNine3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapNine3DCount1 = WrapNine3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("fill_3d")
                                                        TheAttribInfo2.StringValue = WrapFill3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapFill3DCount1 = WrapFill3DCount1 + 1
                                                    Case StrValue1.ToLower.StartsWith("ofst_3d")
                                                        TheAttribInfo2.StringValue = WrapOfst3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapOfst3DCount1 = WrapOfst3DCount1 + 1
                                                    Case Else    '文字
                                                        TheAttribInfo2.StringValue = WrapText3DLabel1
                                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                        WrapText3DCount1 = WrapText3DCount1 + 1
                                                End Select
                                            End If
                                        End If
                                        ' The wrap center/axis attribute is written only under
                                        ' options 0 and 2, and only when a normal was found. Its
                                        ' value has the same layout as the face center/axis
                                        ' attribute.
                                        If CreateTextFeatureCurve And (Module_TransScaleCurve.WrapAutoTextOption = 0 Or Module_TransScaleCurve.WrapAutoTextOption = 2) Then
                                            TheAttribInfo.Title = "SelbelixWrapChar_CenPt_AxisVect"
                                            TheAttribInfo.StringValue = ObjLayerArrayIndex.ToString & "_" & Round(CenScale1(0), 10).ToString & "_" & Round(CenScale1(1), 10).ToString & "_" & Round(CenScale1(2), 10).ToString & "_" & Round(FaceReturnTransofrm2dTransPt(0), 8).ToString & "_" & Round(FaceReturnTransofrm2dTransPt(1), 8).ToString & "_" & Round(FaceReturnTransofrm2dTransPt(2), 8).ToString
                                            objID.SetUserAttribute(TheAttribInfo, Update.Option.Now)
                                        End If
                                    End If
                                Next
                                ' The 3D results are counted into nCount1 here, before any 2D ones
                                ' are appended.
                                nCount1 = nCount1 + WrapIndex + 1
                                ' Option 2 also adds the 2D results, placed after the 3D ones
                                ' because nCount1 has already been raised.
                                If Module_TransScaleCurve.WrapAutoTextOption = 2 Then
                                    ' With nCount1 = 12 and WrapIndex = 4, the array is extended
                                    ' to index 17.
                                    ReDim Preserve cTagArray1(nCount1 + WrapIndex + 1)
                                    For tempcount = 0 To WrapIndex
                                        cTagArray1(nCount1 + tempcount + 1) = LineCircWrap(tempcount)
                                        SetCurveAttribute(LineCircWrap(tempcount), 0, OperProgramName)
                                        If Update_ReplaceFirst Then
                                            objID = NXObjectManager.Get(LineCircWrap(tempcount))  '2D坐标排式
                                            If CreatHoleOnlyForSingleOffset Then
                                                TheAttribInfo4.StringValue = OffsetDist.ToString
                                                objID.SetUserAttribute(TheAttribInfo4, Update.Option.Now)
                                            End If
                                            TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                            objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                            If objID.HasUserAttribute("WrapCurveTypeUseTemp", NXObject.AttributeType.Any, -1) Then
                                                StrValue1 = objID.GetUserAttribute("WrapCurveTypeUseTemp", NXObject.AttributeType.Any, -1).StringValue
                                                If ThetextFillCategory = 0 Then
                                                    Select Case True
                                                        Case StrValue1.ToLower.StartsWith("hole_2d")
                                                            TheAttribInfo2.StringValue = WrapHole2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapHole2DCount0 = WrapHole2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("scnd_2d")
                                                            TheAttribInfo2.StringValue = WrapScnd2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapScnd2DCount0 = WrapScnd2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("thrd_2d")
                                                            TheAttribInfo2.StringValue = WrapThrd2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapThrd2DCount0 = WrapThrd2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("fouth_2d")
                                                            TheAttribInfo2.StringValue = WrapFouth2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapFouth2DCount0 = WrapFouth2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("five_2d")
                                                            TheAttribInfo2.StringValue = WrapFive2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapFive2DCount0 = WrapFive2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("six_2d")
                                                            TheAttribInfo2.StringValue = WrapSix2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapSix2DCount0 = WrapSix2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("seven_2d")
                                                            TheAttribInfo2.StringValue = WrapSeven2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapSeven2DCount0 = WrapSeven2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("eight_2d")
                                                            TheAttribInfo2.StringValue = WrapEight2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapEight2DCount0 = WrapEight2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("nine_2d")
                                                            TheAttribInfo2.StringValue = WrapNine2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapNine2DCount0 = WrapNine2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("fill_2d")
                                                            TheAttribInfo2.StringValue = WrapFill2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapFill2DCount0 = WrapFill2DCount0 + 1
                                                        Case StrValue1.ToLower.StartsWith("ofst_2d")
                                                            TheAttribInfo2.StringValue = WrapOfst2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapOfst2DCount0 = WrapOfst2DCount0 + 1
                                                        Case Else    '文字
                                                            TheAttribInfo2.StringValue = WrapText2DLabel0
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapText2DCount0 = WrapText2DCount0 + 1
                                                    End Select
                                                Else
                                                    Select Case True
                                                        Case StrValue1.ToLower.StartsWith("hole_2d")
                                                            TheAttribInfo2.StringValue = WrapHole2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapHole2DCount1 = WrapHole2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("scnd_2d")
                                                            TheAttribInfo2.StringValue = WrapScnd2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapScnd2DCount1 = WrapScnd2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("thrd_2d")
                                                            TheAttribInfo2.StringValue = WrapThrd2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapThrd2DCount1 = WrapThrd2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("fouth_2d")
                                                            TheAttribInfo2.StringValue = WrapFouth2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapFouth2DCount1 = WrapFouth2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("five_2d")
                                                            TheAttribInfo2.StringValue = WrapFive2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapFive2DCount1 = WrapFive2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("six_2d")
                                                            TheAttribInfo2.StringValue = WrapSix2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapSix2DCount1 = WrapSix2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("seven_2d")
                                                            TheAttribInfo2.StringValue = WrapSeven2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapSeven2DCount1 = WrapSeven2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("eight_2d")
                                                            TheAttribInfo2.StringValue = WrapEight2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapEight2DCount1 = WrapEight2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("nine_2d")
                                                            TheAttribInfo2.StringValue = WrapNine2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapNine2DCount1 = WrapNine2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("fill_2d")
                                                            TheAttribInfo2.StringValue = WrapFill2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapFill2DCount1 = WrapFill2DCount1 + 1
                                                        Case StrValue1.ToLower.StartsWith("ofst_2d")
                                                            TheAttribInfo2.StringValue = WrapOfst2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapOfst2DCount1 = WrapOfst2DCount1 + 1
                                                        Case Else    '文字
                                                            TheAttribInfo2.StringValue = WrapText2DLabel1
                                                            objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                                            WrapText2DCount1 = WrapText2DCount1 + 1
                                                    End Select
                                                End If
                                            End If
                                        End If
                                    Next
                                    ' nCount1 now includes the 2D results, so the plane moves and
                                    ' the buffer reset that follow cover them.
                                    nCount1 = nCount1 + WrapIndex + 1
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    ' This move runs only if the curves were not already moved for a face.
                    If DrawTextToLine And Not TransPlaneID Then  '若不在圆柱面上，对曲线实施平面平移
                        ' Without a cylinder, each character is moved once between the two frames
                        ' computed before the loop.
                        If Not DrawTextToCylinder Then
                            Call MoveObjByTwoCsys(TheTransFromPt, TheTransFromVectX, TheTransFromVectY, TheTransToPt, TheTransToVectX, TheTransToVectY, cTagArray1, nCount1)
                            Call MoveObjByTwoCsys(TheTransFromPt, TheTransFromVectX, TheTransFromVectY, TheTransToPt, TheTransToVectX, TheTransToVectY, cTagArrayScale, nCount1Scale)
                        Else
                            ' The move starts from the character's own center, so each character
                            ' gets its own angle around the cylinder.
                            Dim PrevTransFromPnt5(2) As Double
                            PrevTransFromPnt5(0) = cCenPt(0)
                            PrevTransFromPnt5(1) = cCenPt(1)
                            PrevTransFromPnt5(2) = cCenPt(2)
                            ' RotCenterPoint(2) is added to the from-point height only when the
                            ' curves were built directly on the cylinder. This must match the
                            ' condition used when each record was drawn.
                            If Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then PrevTransFromPnt5(2) = cCenPt(2) + RotCenterPoint(2)
                            Dim PrevTransAxisVect As Double = 0.0
                            ' With a midpoint X of 20 and Radius_0 of 50, the extra angle is 0.4
                            ' rad.
                            If TotalRotAngleOn Then
                                ' With total rotation on, the line midpoint offset is added as an
                                ' extra angle, TheDrawTextLineMidPoint_X / Radius_0.
                                PrevTransAxisVect = TheDrawTextLineMidPoint_X / Radius_0
                            End If
                            Dim PrevTransAxisVect1 As Double = Radius_1
                            ' With total radius on, Radius_0 sets the placement radius and the
                            ' height is raised by Radius_1 - Radius_0.
                            If TotalRadiusOn Then
                                PrevTransAxisVect1 = Radius_0
                            End If
                            ' Arc length is converted to an angle here. A character centered at x
                            ' = 5 on radius 50 turns by -0.1 rad. A negative radius adds π so the
                            ' text sits on the opposite side.
                            Dim PrevTransAxisVect2 As Double = -PrevTransFromPnt5(0) / PrevTransAxisVect1
                            If PrevTransAxisVect1 < 0.0 Then PrevTransAxisVect2 = PrevTransAxisVect2 + PI
                            TheTransToVectY(0) = Cos(LocationTransLineTextAngle + PI / 2 + PrevTransAxisVect2 + PrevTransAxisVect)
                            TheTransToVectY(1) = Sin(LocationTransLineTextAngle + PI / 2 + PrevTransAxisVect2 + PrevTransAxisVect)
                            TheTransToVectY(2) = 0.0
                            TheTransToPt(0) = RotCenterPoint(0) + PrevTransAxisVect1 * TheTransToVectY(0)
                            TheTransToPt(1) = RotCenterPoint(1) + PrevTransAxisVect1 * TheTransToVectY(1)
                            ' The character's Y coordinate becomes its height along the cylinder
                            ' axis. The target Y axis passed to the move is the Z axis.
                            TheTransToPt(2) = RotCenterPoint(2) + PrevTransAxisVect1 * TheTransToVectY(2) + cCenPt(1)
                            ' With a character center Y of 8 and the rotation center at Z 0, the
                            ' target height is 8. With TotalRadiusOn, Radius_1 55 and Radius_0 50
                            ' add 5 more, giving 13.
                            If TotalRadiusOn Then
                                TheTransToPt(2) = TheTransToPt(2) + Radius_1 - Radius_0
                            End If
                            ' The target X axis is derived again from this character's Y axis.
                            Vect1XtoVect2(TheTransToVectY, TheTransFromVectZ, TheTransToVectX)
                            MapWCS_to_ACS(PrevTransFromPnt5)
                            MapWCS_to_ACS(TheTransToPt)
                            MapVectWCS_to_ACS(TheTransToVectX)
                            MapVectWCS_to_ACS(TheTransToVectY)
                            ' A copy is mapped so that TheTransFromVectZ itself stays in WCS terms
                            ' for the next character.
                            Dim TheTransFromVectZBlock1(2) As Double
                            TheTransFromVectZBlock1(0) = TheTransFromVectZ(0)
                            TheTransFromVectZBlock1(1) = TheTransFromVectZ(1)
                            TheTransFromVectZBlock1(2) = TheTransFromVectZ(2)
                            MapVectWCS_to_ACS(TheTransFromVectZBlock1)
                            Call MoveObjByTwoCsys(PrevTransFromPnt5, TheTransFromVectX, TheTransFromVectY, TheTransToPt, TheTransToVectX, TheTransFromVectZBlock1, cTagArray1, nCount1)
                            Call MoveObjByTwoCsys(PrevTransFromPnt5, TheTransFromVectX, TheTransFromVectY, TheTransToPt, TheTransToVectX, TheTransFromVectZBlock1, cTagArrayScale, nCount1Scale)
                            ' Cylinder characters store the target point and the negated target Y
                            ' in the center/axis attribute, in place of a face center and normal.
                            If Update_ReplaceFirst Then
                                For tempcount5 = 0 To nCount1
                                    objID = NXObjectManager.Get(cTagArray1(tempcount5))
                                    TheAttribInfo.Title = "SelbelixChar_CenPt_AxisVect"
                                    ' The stored normal is -TheTransToVectY. For a positive radius
                                    ' it points from the character toward the cylinder axis,
                                    ' because the target point lies at the radius along
                                    ' TheTransToVectY.
                                    TheAttribInfo.StringValue = ObjLayerArrayIndex.ToString & "_" & Round(TheTransToPt(0), 10).ToString & "_" & Round(TheTransToPt(1), 10).ToString & "_" & Round(TheTransToPt(2), 10).ToString & "_" & Round(-TheTransToVectY(0), 8).ToString & "_" & Round(-TheTransToVectY(1), 8).ToString & "_" & Round(-TheTransToVectY(2), 8).ToString
                                    objID.SetUserAttribute(TheAttribInfo, Update.Option.Now)
                                    ' Cylinder characters also get the "CylinderCharID" marker.
                                    TheAttribInfo.Title = "CylinderCharID"
                                    TheAttribInfo.StringValue = "This is Cylinder_Char"
                                    objID.SetUserAttribute(TheAttribInfo, Update.Option.Now)
                                Next
                                For tempcount5 = 0 To nCount1Scale
                                    objID = NXObjectManager.Get(cTagArrayScale(tempcount5))
                                    TheAttribInfo.Title = "SelbelixChar_CenPt_AxisVect"
                                    TheAttribInfo.StringValue = ObjLayerArrayIndex.ToString & "_" & Round(TheTransToPt(0), 10).ToString & "_" & Round(TheTransToPt(1), 10).ToString & "_" & Round(TheTransToPt(2), 10).ToString & "_" & Round(-TheTransToVectY(0), 8).ToString & "_" & Round(-TheTransToVectY(1), 8).ToString & "_" & Round(-TheTransToVectY(2), 8).ToString
                                    objID.SetUserAttribute(TheAttribInfo, Update.Option.Now)
                                    TheAttribInfo.Title = "CylinderCharID"
                                    TheAttribInfo.StringValue = "This is Cylinder_Char"
                                    objID.SetUserAttribute(TheAttribInfo, Update.Option.Now)
                                Next
                            End If
                        End If
                    End If
                    ' The per-character buffers are replaced by fresh arrays of 50001 slots,
                    ' dropping any growth. The curves themselves remain in the part.
                    ReDim cTagArray1(50000)
                    ReDim cTagArray11(50000)
                    nCount1Scale = -1
                    nCount1 = -1  '数组索引归零
                    lststore1 = -1
                    ' Hole bookkeeping is cleared for each character. The next character's holes
                    ' are recorded only if a "SingleOffsetID=" line sets the flag True again.
                    TheHoleIndex = -1
                    TheHoleSingleOffsetID = False
                    ' Character numbering restarts on each line.
                    If srt.Contains("End_Of_Line") Then ObjLayerArrayIndex = -1
                End If
                ' The labels are rebuilt from the current part and line numbers before the counts
                ' are written. This makes each "_AllIndex" title match the labels given out during
                ' the line. The line number advances only after the counts are stored.
                If Update_ReplaceFirst AndAlso srt.Contains("End_Of_Line") Then  '每行结束标志
                    ' With solid text active, NX_PartCleanup3D runs once at each line end.
                    If DrawSolidTextRot And SolidTextContinue Then
                        gate.NX_PartCleanup3D()
                    End If
                    TextLabel0 = "Text_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    TextLabel1 = "Text_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    OfstLabel0 = "Ofst_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    OfstLabel1 = "Ofst_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    FillLabel0 = "Fill_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    FillLabel1 = "Fill_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    HoleLabel0 = "Hole_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    HoleLabel1 = "Hole_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    ScndLabel0 = "Scnd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    ScndLabel1 = "Scnd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    ThrdLabel0 = "Thrd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    ThrdLabel1 = "Thrd_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    FouthLabel0 = "Fouth_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    FouthLabel1 = "Fouth_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    FiveLabel0 = "Five_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    FiveLabel1 = "Five_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    SixLabel0 = "Six_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    SixLabel1 = "Six_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    SevenLabel0 = "Seven_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    SevenLabel1 = "Seven_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    EightLabel0 = "Eight_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    EightLabel1 = "Eight_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    NineLabel0 = "Nine_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    NineLabel1 = "Nine_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapText3DLabel0 = "WrapText3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapText3DLabel1 = "WrapText3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapOfst3DLabel0 = "WrapOfst3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapOfst3DLabel1 = "WrapOfst3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapFill3DLabel0 = "WrapFill3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapFill3DLabel1 = "WrapFill3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapHole3DLabel0 = "WrapHole3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapHole3DLabel1 = "WrapHole3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapScnd3DLabel0 = "WrapScnd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapScnd3DLabel1 = "WrapScnd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapThrd3DLabel0 = "WrapThrd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapThrd3DLabel1 = "WrapThrd3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapFouth3DLabel0 = "WrapFouth3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapFouth3DLabel1 = "WrapFouth3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapFive3DLabel0 = "WrapFive3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapFive3DLabel1 = "WrapFive3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapSix3DLabel0 = "WrapSix3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapSix3DLabel1 = "WrapSix3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapSeven3DLabel0 = "WrapSeven3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapSeven3DLabel1 = "WrapSeven3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapEight3DLabel0 = "WrapEight3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapEight3DLabel1 = "WrapEight3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapNine3DLabel0 = "WrapNine3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapNine3DLabel1 = "WrapNine3D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapText2DLabel0 = "WrapText2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapText2DLabel1 = "WrapText2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapOfst2DLabel0 = "WrapOfst2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapOfst2DLabel1 = "WrapOfst2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapFill2DLabel0 = "WrapFill2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapFill2DLabel1 = "WrapFill2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapHole2DLabel0 = "WrapHole2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapHole2DLabel1 = "WrapHole2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapScnd2DLabel0 = "WrapScnd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapScnd2DLabel1 = "WrapScnd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapThrd2DLabel0 = "WrapThrd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapThrd2DLabel1 = "WrapThrd2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapFouth2DLabel0 = "WrapFouth2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapFouth2DLabel1 = "WrapFouth2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapFive2DLabel0 = "WrapFive2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapFive2DLabel1 = "WrapFive2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapSix2DLabel0 = "WrapSix2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapSix2DLabel1 = "WrapSix2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapSeven2DLabel0 = "WrapSeven2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapSeven2DLabel1 = "WrapSeven2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapEight2DLabel0 = "WrapEight2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapEight2DLabel1 = "WrapEight2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    WrapNine2DLabel0 = "WrapNine2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C0"
                    WrapNine2DLabel1 = "WrapNine2D_P" & ThetextFillIndex.ToString & "_L" & TheCurveLayerNum.ToString & "_C1"
                    ' Each stored count is the last index used, not a total. Three text curves
                    ' store "2", and -1 means that kind had no curves on the line. TheAttribInfo
                    ' is one shared object whose Title is reassigned throughout this method, so
                    ' the Title must be set before every write.
                    TheAttribInfo.Title = TextLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = TextCount0.ToString
                    ' All counts go to TheTextGroupObj, one group object shared by every line.
                    ' Each title carries the part, line and category, so different lines do not
                    ' overwrite each other.
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = TextLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = TextCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = OfstLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = OfstCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = OfstLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = OfstCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = FillLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = FillCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = FillLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = FillCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = HoleLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = HoleCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = HoleLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = HoleCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = ScndLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = ScndCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = ScndLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = ScndCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = ThrdLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = ThrdCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = ThrdLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = ThrdCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = FouthLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = FouthCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = FouthLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = FouthCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = FiveLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = FiveCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = FiveLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = FiveCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = SixLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = SixCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = SixLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = SixCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = SevenLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = SevenCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = SevenLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = SevenCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = EightLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = EightCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = EightLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = EightCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = NineLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = NineCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = NineLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = NineCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapText3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapText3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapText3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapText3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapOfst3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapOfst3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapOfst3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapOfst3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFill3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFill3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFill3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFill3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapHole3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapHole3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapHole3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapHole3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapScnd3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapScnd3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapScnd3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapScnd3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapThrd3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapThrd3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapThrd3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapThrd3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFouth3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFouth3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFouth3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFouth3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFive3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFive3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFive3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFive3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSix3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSix3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSix3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSix3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSeven3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSeven3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSeven3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSeven3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapEight3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapEight3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapEight3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapEight3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapNine3DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapNine3DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapNine3DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapNine3DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapText2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapText2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapText2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapText2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapOfst2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapOfst2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapOfst2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapOfst2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFill2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFill2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFill2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFill2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapHole2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapHole2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapHole2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapHole2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapScnd2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapScnd2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapScnd2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapScnd2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapThrd2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapThrd2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapThrd2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapThrd2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFouth2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFouth2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFouth2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFouth2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFive2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFive2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapFive2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapFive2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSix2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSix2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSix2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSix2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSeven2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSeven2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapSeven2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapSeven2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapEight2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapEight2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapEight2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapEight2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapNine2DLabel0 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapNine2DCount0.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    TheAttribInfo.Title = WrapNine2DLabel1 & "_AllIndex"
                    TheAttribInfo.StringValue = WrapNine2DCount1.ToString
                    CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                    ' Counters restart at -1 so that the first curve of each kind on the next line
                    ' gets index 0.
                    TextCount0 = -1
                    TextCount1 = -1
                    OfstCount0 = -1
                    OfstCount1 = -1
                    FillCount0 = -1
                    FillCount1 = -1
                    HoleCount0 = -1
                    HoleCount1 = -1
                    ScndCount0 = -1
                    ScndCount1 = -1
                    ThrdCount0 = -1
                    ThrdCount1 = -1
                    FouthCount0 = -1
                    FouthCount1 = -1
                    FiveCount0 = -1
                    FiveCount1 = -1
                    SixCount0 = -1
                    SixCount1 = -1
                    SevenCount0 = -1
                    SevenCount1 = -1
                    EightCount0 = -1
                    EightCount1 = -1
                    NineCount0 = -1
                    NineCount1 = -1
                    ' The line number advances here, after the counts were stored under the old
                    ' number.
                    TheCurveLayerNum = TheCurveLayerNum + 1
                    ' The wrap counters restart at -1 in the same way.
                    WrapText3DCount0 = -1
                    WrapText3DCount1 = -1
                    WrapOfst3DCount0 = -1
                    WrapOfst3DCount1 = -1
                    WrapFill3DCount0 = -1
                    WrapFill3DCount1 = -1
                    WrapHole3DCount0 = -1
                    WrapHole3DCount1 = -1
                    WrapScnd3DCount0 = -1
                    WrapScnd3DCount1 = -1
                    WrapThrd3DCount0 = -1
                    WrapThrd3DCount1 = -1
                    WrapFouth3DCount0 = -1
                    WrapFouth3DCount1 = -1
                    WrapFive3DCount0 = -1
                    WrapFive3DCount1 = -1
                    WrapSix3DCount0 = -1
                    WrapSix3DCount1 = -1
                    WrapSeven3DCount0 = -1
                    WrapSeven3DCount1 = -1
                    WrapEight3DCount0 = -1
                    WrapEight3DCount1 = -1
                    WrapNine3DCount0 = -1
                    WrapNine3DCount1 = -1
                    WrapText2DCount0 = -1
                    WrapText2DCount1 = -1
                    WrapOfst2DCount0 = -1
                    WrapOfst2DCount1 = -1
                    WrapFill2DCount0 = -1
                    WrapFill2DCount1 = -1
                    WrapHole2DCount0 = -1
                    WrapHole2DCount1 = -1
                    WrapScnd2DCount0 = -1
                    WrapScnd2DCount1 = -1
                    WrapThrd2DCount0 = -1
                    WrapThrd2DCount1 = -1
                    WrapFouth2DCount0 = -1
                    WrapFouth2DCount1 = -1
                    WrapFive2DCount0 = -1
                    WrapFive2DCount1 = -1
                    WrapSix2DCount0 = -1
                    WrapSix2DCount1 = -1
                    WrapSeven2DCount0 = -1
                    WrapSeven2DCount1 = -1
                    WrapEight2DCount0 = -1
                    WrapEight2DCount1 = -1
                    WrapNine2DCount0 = -1
                    WrapNine2DCount1 = -1
                End If
                ' This InStr has no CompareMethod, so it follows the project's Option Compare
                ' setting. The arc, three-point arc and spline tests below always ignore case.
                If InStr(srt, "* Line") > 0 Then  '判断是否绘制直线段
                    flag = False
                    ' A header ending in "_1" marks the outline for the library fill. The test
                    ' runs before the data line replaces srt.
                    If srt.EndsWith("_1") Then flag = True
                    ' Suffix rule for curve records. "_1" marks an outline that also feeds the
                    ' library fill. "_2" to "_9" send the curve to the secondary array and pick
                    ' the labels Scnd, Thrd, Fouth, Five, Six, Seven, Eight and Nine, in that
                    ' order. Any other ending makes an ordinary main curve. Arcs, three-point arcs
                    ' and splines follow the same rule.
                    scndline0 = srt.EndsWith("_2")
                    scndline1 = srt.EndsWith("_3")
                    scndline2 = srt.EndsWith("_4")
                    scndline3 = srt.EndsWith("_5")
                    scndline4 = srt.EndsWith("_6")
                    scndline5 = srt.EndsWith("_7")
                    scndline6 = srt.EndsWith("_8")
                    scndline7 = srt.EndsWith("_9")
                    ' The geometry values sit on the next record line, so the loop index is
                    ' advanced here to consume it, and the For loop resumes after that data line.
                    ' The later checks in this same pass test the data line. A data line must
                    ' therefore never contain "* Arc", "* 3Arc", "* Spline" or "* Point".
                    StrIndex = StrIndex + 1
                    srt = Str2(StrIndex)
                    ' Six comma-separated numbers: start point x, y, z, then end point x, y, z.
                    SpRtn = srt.Split(v1(0))
                    ' Extra fields are ignored. A data line with fewer than six fields throws and
                    ' ends the run.
                    s11(0) = CDbl(SpRtn(0))
                    s11(1) = CDbl(SpRtn(1))
                    s11(2) = CDbl(SpRtn(2))
                    s21(0) = CDbl(SpRtn(3))
                    s21(1) = CDbl(SpRtn(4))
                    s21(2) = CDbl(SpRtn(5))
                    ' Secondary curves go to cTagArrayScale. They are never offset, filled, joined
                    ' or used for solids. They are still moved, related to faces and wrapped
                    ' together with the main curves.
                    If scndline0 OrElse scndline1 OrElse scndline2 OrElse scndline3 OrElse scndline4 OrElse scndline5 OrElse scndline6 OrElse scndline7 Then
                        ' The secondary counter advances before the curve is made, so the new tag
                        ' fills the next slot.
                        nCount1Scale = nCount1Scale + 1
                        If nCount1Scale > 50000 Then ReDim Preserve cTagArrayScale(nCount1Scale)
                        ' Curves are built directly on the cylinder of Radius_1 only for cylinder
                        ' line text with no outline offset and no fill. Otherwise the flat form is
                        ' drawn. The same condition appears for every record type. It also decides
                        ' whether RotCenterPoint(2) is added to the from-point height in the
                        ' cylinder move, so all these places must change together.
                        If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            Call CreateLine_To_UgSplineCurve(s11, s21, cTagArrayScale(nCount1Scale), cCenPt, Radius_1)
                        Else
                            Call CreateLine_ug_Curve(s11, s21, cTagArrayScale(nCount1Scale))
                        End If
                        ' Secondary curves get program flag 1. Main curves get 0 except where the
                        ' character-end loop sets it.
                        SetCurveAttribute(cTagArrayScale(nCount1Scale), 1, OperProgramName)
                        If Update_ReplaceFirst Then
                            objID = NXObjectManager.Get(cTagArrayScale(nCount1Scale))
                            ' Labeling runs only for curves without the main-title attribute. The
                            ' suffix flags choose one label and one counter.
                            If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                                TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                If scndline0 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ScndLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount0 = ScndCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ScndLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount1 = ScndCount1 + 1
                                    End If
                                End If
                                If scndline1 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ThrdLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount0 = ThrdCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ThrdLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount1 = ThrdCount1 + 1
                                    End If
                                End If
                                If scndline2 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FouthLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount0 = FouthCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FouthLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount1 = FouthCount1 + 1
                                    End If
                                End If
                                If scndline3 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FiveLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount0 = FiveCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FiveLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount1 = FiveCount1 + 1
                                    End If
                                End If
                                If scndline4 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SixLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount0 = SixCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SixLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount1 = SixCount1 + 1
                                    End If
                                End If
                                If scndline5 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SevenLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount0 = SevenCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SevenLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount1 = SevenCount1 + 1
                                    End If
                                End If
                                If scndline6 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = EightLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount0 = EightCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = EightLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount1 = EightCount1 + 1
                                    End If
                                End If
                                If scndline7 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = NineLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount0 = NineCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = NineLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount1 = NineCount1 + 1
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' Main curves take the next cTagArray1 slot. They are the ones later
                        ' connected, filled, offset and joined.
                        nCount1 = nCount1 + 1
                        ' Past the first 50001 slots, the array grows one slot per curve with
                        ' Preserve.
                        If nCount1 > 50000 Then ReDim Preserve cTagArray1(nCount1)
                        If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            Call CreateLine_To_UgSplineCurve(s11, s21, cTagArray1(nCount1), cCenPt, Radius_1)
                        Else
                            Call CreateLine_ug_Curve(s11, s21, cTagArray1(nCount1))
                        End If
                        ' A negative "SpeciallyID=" value styles only the next main curve drawn
                        ' (width 2, font 3, fill color), then resets to 0. Each further styled
                        ' curve needs its own negative "SpeciallyID=" line.
                        If SpecialFillTypeIndex < 0 Then
                            gate.ufSess.Obj.SetLineWidth(cTagArray1(nCount1), 2)
                            gate.ufSess.Obj.SetFont(cTagArray1(nCount1), UFConstants.UF_OBJ_FONT_PHANTOM)
                            gate.ufSess.Obj.SetColor(cTagArray1(nCount1), TheFillColor)
                            SpecialFillTypeIndex = 0
                        End If
                        ' "_1" curves are also kept in cTagArray11, the input for the library
                        ' fill. Both arrays hold the same tags.
                        If flag Then
                            lststore1 = lststore1 + 1
                            If lststore1 > 50000 Then
                                ReDim Preserve cTagArray11(lststore1)
                            End If
                            cTagArray11(lststore1) = cTagArray1(nCount1)
                        End If
                    End If
                End If
                ' This test ignores case and runs in the same pass as the line test, on whatever
                ' srt holds at that point.
                If InStr(srt, "* Arc", CompareMethod.Text) > 0 Then  '判断是否绘制圆弧段
                    flag = False
                    If srt.EndsWith("_1") Then flag = True
                    scndline0 = srt.EndsWith("_2")
                    scndline1 = srt.EndsWith("_3")
                    scndline2 = srt.EndsWith("_4")
                    scndline3 = srt.EndsWith("_5")
                    scndline4 = srt.EndsWith("_6")
                    scndline5 = srt.EndsWith("_7")
                    scndline6 = srt.EndsWith("_8")
                    scndline7 = srt.EndsWith("_9")
                    StrIndex = StrIndex + 1
                    srt = Str2(StrIndex)
                    ' The arc data is radius, start angle and end angle, then center x, y, z. This
                    ' is the same order as the hole call below, which passes 0.5 × CharHoleDia and
                    ' the angles 0 and 360.
                    SpRtn = srt.Split(v1(0))
                    v11 = CDbl(SpRtn(0))
                    v22 = CDbl(SpRtn(1))
                    v32 = CDbl(SpRtn(2))
                    s22(0) = CDbl(SpRtn(3))
                    s22(1) = CDbl(SpRtn(4))
                    s22(2) = CDbl(SpRtn(5))
                    If scndline0 OrElse scndline1 OrElse scndline2 OrElse scndline3 OrElse scndline4 OrElse scndline5 OrElse scndline6 OrElse scndline7 Then
                        nCount1Scale = nCount1Scale + 1
                        If nCount1Scale > 50000 Then ReDim Preserve cTagArrayScale(nCount1Scale)
                        If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            ' Cylinder arcs receive the character center and Radius_1, like the
                            ' other cylinder curves.
                            Call CreateArc_ug_Curve(s22, v11, v22, v32, cTagArrayScale(nCount1Scale), cCenPt, Radius_1)
                        Else
                            Call CreateArc_ug_Curve(s22, v11, v22, v32, cTagArrayScale(nCount1Scale))
                        End If
                        SetCurveAttribute(cTagArrayScale(nCount1Scale), 1, OperProgramName)
                        If Update_ReplaceFirst Then
                            objID = NXObjectManager.Get(cTagArrayScale(nCount1Scale))
                            If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                                TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                If scndline0 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ScndLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount0 = ScndCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ScndLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount1 = ScndCount1 + 1
                                    End If
                                End If
                                If scndline1 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ThrdLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount0 = ThrdCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ThrdLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount1 = ThrdCount1 + 1
                                    End If
                                End If
                                If scndline2 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FouthLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount0 = FouthCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FouthLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount1 = FouthCount1 + 1
                                    End If
                                End If
                                If scndline3 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FiveLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount0 = FiveCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FiveLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount1 = FiveCount1 + 1
                                    End If
                                End If
                                If scndline4 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SixLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount0 = SixCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SixLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount1 = SixCount1 + 1
                                    End If
                                End If
                                If scndline5 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SevenLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount0 = SevenCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SevenLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount1 = SevenCount1 + 1
                                    End If
                                End If
                                If scndline6 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = EightLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount0 = EightCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = EightLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount1 = EightCount1 + 1
                                    End If
                                End If
                                If scndline7 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = NineLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount0 = NineCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = NineLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount1 = NineCount1 + 1
                                    End If
                                End If
                            End If
                        End If
                    Else
                        nCount1 = nCount1 + 1
                        If nCount1 > 50000 Then ReDim Preserve cTagArray1(nCount1)
                        If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            Call CreateArc_ug_Curve(s22, v11, v22, v32, cTagArray1(nCount1), cCenPt, Radius_1)
                        Else
                            Call CreateArc_ug_Curve(s22, v11, v22, v32, cTagArray1(nCount1))
                        End If
                        If SpecialFillTypeIndex < 0 Then
                            gate.ufSess.Obj.SetLineWidth(cTagArray1(nCount1), 2)
                            gate.ufSess.Obj.SetFont(cTagArray1(nCount1), UFConstants.UF_OBJ_FONT_PHANTOM)
                            gate.ufSess.Obj.SetColor(cTagArray1(nCount1), TheFillColor)
                            SpecialFillTypeIndex = 0
                        End If
                        If flag Then
                            lststore1 = lststore1 + 1
                            If lststore1 > 50000 Then
                                ReDim Preserve cTagArray11(lststore1)
                            End If
                            cTagArray11(lststore1) = cTagArray1(nCount1)
                        End If
                    End If
                End If
                ' A three-point arc header does not contain "* Arc", because the "3" follows the
                ' space, so the arc branch above does not take it.
                If InStr(srt, "* 3Arc", CompareMethod.Text) > 0 Then  '判断是否绘制三点圆弧段
                    flag = False
                    If srt.EndsWith("_1") Then flag = True
                    scndline0 = srt.EndsWith("_2")
                    scndline1 = srt.EndsWith("_3")
                    scndline2 = srt.EndsWith("_4")
                    scndline3 = srt.EndsWith("_5")
                    scndline4 = srt.EndsWith("_6")
                    scndline5 = srt.EndsWith("_7")
                    scndline6 = srt.EndsWith("_8")
                    scndline7 = srt.EndsWith("_9")
                    StrIndex = StrIndex + 1
                    srt = Str2(StrIndex)
                    ' Nine numbers: the three points the arc passes through, each as x, y, z.
                    SpRtn3Arc = srt.Split(v1(0))
                    s31(0) = CDbl(SpRtn3Arc(0))
                    s31(1) = CDbl(SpRtn3Arc(1))
                    s31(2) = CDbl(SpRtn3Arc(2))
                    s32(0) = CDbl(SpRtn3Arc(3))
                    s32(1) = CDbl(SpRtn3Arc(4))
                    s32(2) = CDbl(SpRtn3Arc(5))
                    s33(0) = CDbl(SpRtn3Arc(6))
                    s33(1) = CDbl(SpRtn3Arc(7))
                    s33(2) = CDbl(SpRtn3Arc(8))
                    If scndline0 OrElse scndline1 OrElse scndline2 OrElse scndline3 OrElse scndline4 OrElse scndline5 OrElse scndline6 OrElse scndline7 Then
                        nCount1Scale = nCount1Scale + 1
                        If nCount1Scale > 50000 Then ReDim Preserve cTagArrayScale(nCount1Scale)
                        If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            Call CreateArc3_ug_Curve(s31, s32, s33, cTagArrayScale(nCount1Scale), cCenPt, Radius_1)
                        Else
                            Call CreateArc3_ug_Curve(s31, s32, s33, cTagArrayScale(nCount1Scale))
                        End If
                        SetCurveAttribute(cTagArrayScale(nCount1Scale), 1, OperProgramName)
                        If Update_ReplaceFirst Then
                            objID = NXObjectManager.Get(cTagArrayScale(nCount1Scale))
                            If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                                TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                If scndline0 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ScndLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount0 = ScndCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ScndLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount1 = ScndCount1 + 1
                                    End If
                                End If
                                If scndline1 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ThrdLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount0 = ThrdCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ThrdLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount1 = ThrdCount1 + 1
                                    End If
                                End If
                                If scndline2 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FouthLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount0 = FouthCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FouthLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount1 = FouthCount1 + 1
                                    End If
                                End If
                                If scndline3 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FiveLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount0 = FiveCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FiveLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount1 = FiveCount1 + 1
                                    End If
                                End If
                                If scndline4 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SixLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount0 = SixCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SixLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount1 = SixCount1 + 1
                                    End If
                                End If
                                If scndline5 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SevenLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount0 = SevenCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SevenLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount1 = SevenCount1 + 1
                                    End If
                                End If
                                If scndline6 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = EightLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount0 = EightCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = EightLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount1 = EightCount1 + 1
                                    End If
                                End If
                                If scndline7 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = NineLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount0 = NineCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = NineLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount1 = NineCount1 + 1
                                    End If
                                End If
                            End If
                        End If
                    Else
                        nCount1 = nCount1 + 1
                        If nCount1 > 50000 Then ReDim Preserve cTagArray1(nCount1)
                        If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            Call CreateArc3_ug_Curve(s31, s32, s33, cTagArray1(nCount1), cCenPt, Radius_1)
                        Else
                            Call CreateArc3_ug_Curve(s31, s32, s33, cTagArray1(nCount1))
                        End If
                        If SpecialFillTypeIndex < 0 Then
                            gate.ufSess.Obj.SetLineWidth(cTagArray1(nCount1), 2)
                            gate.ufSess.Obj.SetFont(cTagArray1(nCount1), UFConstants.UF_OBJ_FONT_PHANTOM)
                            gate.ufSess.Obj.SetColor(cTagArray1(nCount1), TheFillColor)
                            SpecialFillTypeIndex = 0
                        End If
                        If flag Then
                            lststore1 = lststore1 + 1
                            If lststore1 > 50000 Then
                                ReDim Preserve cTagArray11(lststore1)
                            End If
                            cTagArray11(lststore1) = cTagArray1(nCount1)
                        End If
                    End If
                End If
                ' A spline record reads its own point lines up to "Spline_End", so one record can
                ' consume many lines.
                If InStr(srt, "* Spline", CompareMethod.Text) > 0 Then
                    '创建样条曲线
                    flag = False
                    If srt.EndsWith("_1") Then flag = True
                    scndline0 = srt.EndsWith("_2")
                    scndline1 = srt.EndsWith("_3")
                    scndline2 = srt.EndsWith("_4")
                    scndline3 = srt.EndsWith("_5")
                    scndline4 = srt.EndsWith("_6")
                    scndline5 = srt.EndsWith("_7")
                    scndline6 = srt.EndsWith("_8")
                    scndline7 = srt.EndsWith("_9")
                    ' lststore restarts at -1 for each spline. Five point lines leave it at 4, and
                    ' the trimmed point array then has five entries.
                    lststore = -1
                    ' The point buffer starts with 1001 entries and grows one slot at a time past
                    ' that.
                    ReDim SplinePtSlopeUgCurve(1000)
                    ' Point lines are read up to a line equal to "Spline_End", ignoring case. Each
                    ' point line holds x, y, z, plus three slope values when UseSplineSlop is set.
                    ' If the end line is absent, reading runs past the last line and the outer
                    ' Catch ends the run.
                    Do While StrComp(srt, "Spline_End", CompareMethod.Text) <> 0
                        StrIndex = StrIndex + 1
                        srt = Str2(StrIndex)
                        ' The end line is tested right after it is read, so it is never parsed as
                        ' a point.
                        If StrComp(srt, "Spline_End", CompareMethod.Text) = 0 Then Exit Do
                        SpRtn = srt.Split(v1(0))
                        lststore = lststore + 1
                        If lststore > 1000 Then ReDim Preserve SplinePtSlopeUgCurve(lststore)
                        ' Each entry gets its own three-element point array. Slope arrays are
                        ' sized only when slopes are read.
                        ReDim SplinePtSlopeUgCurve(lststore).pt(2)
                        SplinePtSlopeUgCurve(lststore).pt(0) = CDbl(SpRtn(0))
                        SplinePtSlopeUgCurve(lststore).pt(1) = CDbl(SpRtn(1))
                        SplinePtSlopeUgCurve(lststore).pt(2) = CDbl(SpRtn(2))
                        If UseSplineSlop Then
                            ReDim SplinePtSlopeUgCurve(lststore).slope(2)
                            SplinePtSlopeUgCurve(lststore).slope(0) = CDbl(SpRtn(3))
                            SplinePtSlopeUgCurve(lststore).slope(1) = CDbl(SpRtn(4))
                            SplinePtSlopeUgCurve(lststore).slope(2) = CDbl(SpRtn(5))
                        End If
                    Loop
                    ' Either way the array ends with exactly lststore + 1 points. With no points
                    ' it becomes empty.
                    If lststore < 1000 Then ReDim Preserve SplinePtSlopeUgCurve(lststore)
                    If scndline0 OrElse scndline1 OrElse scndline2 OrElse scndline3 OrElse scndline4 OrElse scndline5 OrElse scndline6 OrElse scndline7 Then
                        nCount1Scale = nCount1Scale + 1
                        If nCount1Scale > 50000 Then ReDim Preserve cTagArrayScale(nCount1Scale)
                        ' Radial concentric splines are used when RadialScaleOpen and
                        ' DrawTextToIni are set and StartWidthIniText is not.
                        If RadialScaleOpen And DrawTextToIni And Not gate.StartWidthIniText Then '创建径向同心曲线
                            If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                                ' The radial variant also receives the fill category, as the
                                ' radial point mapping for holes does.
                                Call CreateSpline_RadialScale(lststore, cTagArrayScale(nCount1Scale), cCenPt, Radius_1, ThetextFillCategory)
                            Else
                                Call CreateSpline_RadialScale(lststore, cTagArrayScale(nCount1Scale), ThetextFillCategory)
                            End If
                        ElseIf DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            Call CreateSpline_ug_Curve(lststore, cTagArrayScale(nCount1Scale), cCenPt, Radius_1)
                        Else
                            Call CreateSpline_ug_Curve(lststore, cTagArrayScale(nCount1Scale))
                        End If
                        SetCurveAttribute(cTagArrayScale(nCount1Scale), 1, OperProgramName)
                        If Update_ReplaceFirst Then
                            objID = NXObjectManager.Get(cTagArrayScale(nCount1Scale))
                            If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                                TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                                objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                                If scndline0 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ScndLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount0 = ScndCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ScndLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ScndCount1 = ScndCount1 + 1
                                    End If
                                End If
                                If scndline1 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = ThrdLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount0 = ThrdCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = ThrdLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        ThrdCount1 = ThrdCount1 + 1
                                    End If
                                End If
                                If scndline2 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FouthLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount0 = FouthCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FouthLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FouthCount1 = FouthCount1 + 1
                                    End If
                                End If
                                If scndline3 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = FiveLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount0 = FiveCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = FiveLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        FiveCount1 = FiveCount1 + 1
                                    End If
                                End If
                                If scndline4 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SixLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount0 = SixCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SixLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SixCount1 = SixCount1 + 1
                                    End If
                                End If
                                If scndline5 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = SevenLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount0 = SevenCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = SevenLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        SevenCount1 = SevenCount1 + 1
                                    End If
                                End If
                                If scndline6 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = EightLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount0 = EightCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = EightLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        EightCount1 = EightCount1 + 1
                                    End If
                                End If
                                If scndline7 Then
                                    If ThetextFillCategory = 0 Then
                                        TheAttribInfo2.StringValue = NineLabel0
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount0 = NineCount0 + 1
                                    Else
                                        TheAttribInfo2.StringValue = NineLabel1
                                        objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                        NineCount1 = NineCount1 + 1
                                    End If
                                End If
                            End If
                        End If
                    Else
                        nCount1 = nCount1 + 1
                        If nCount1 > 50000 Then ReDim Preserve cTagArray1(nCount1)
                        If RadialScaleOpen And DrawTextToIni And Not gate.StartWidthIniText Then '创建径向同心曲线
                            If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                                Call CreateSpline_RadialScale(lststore, cTagArray1(nCount1), cCenPt, Radius_1, ThetextFillCategory)
                            Else
                                Call CreateSpline_RadialScale(lststore, cTagArray1(nCount1), ThetextFillCategory)
                            End If
                        ElseIf DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                            Call CreateSpline_ug_Curve(lststore, cTagArray1(nCount1), cCenPt, Radius_1)
                        Else
                            Call CreateSpline_ug_Curve(lststore, cTagArray1(nCount1))
                        End If
                        If SpecialFillTypeIndex < 0 Then
                            gate.ufSess.Obj.SetLineWidth(cTagArray1(nCount1), 2)
                            gate.ufSess.Obj.SetFont(cTagArray1(nCount1), UFConstants.UF_OBJ_FONT_PHANTOM)
                            gate.ufSess.Obj.SetColor(cTagArray1(nCount1), TheFillColor)
                            SpecialFillTypeIndex = 0
                        End If
                        If flag Then
                            lststore1 = lststore1 + 1
                            If lststore1 > 50000 Then
                                ReDim Preserve cTagArray11(lststore1)
                            End If
                            cTagArray11(lststore1) = cTagArray1(nCount1)
                        End If
                    End If
                End If
                ' Each point becomes a circle of diameter CharHoleDia in the secondary list, with
                ' the fill color and font 5.
                If DrawCharHole AndAlso InStr(srt, "* Point") > 0 Then  '创建形孔（圆）
                    StrIndex = StrIndex + 1
                    srt = Str2(StrIndex)
                    SpRtn = srt.Split(v1(0))
                    ' A hole data line needs three numbers, x, y and z. Extra fields are ignored.
                    s1(0) = CDbl(SpRtn(0))
                    s1(1) = CDbl(SpRtn(1))
                    s1(2) = CDbl(SpRtn(2))
                    ' When holes follow a single-sided offset, the point is recorded in
                    ' TheHolePoint, which grows past TheHoleMaxIndex. The circle tag is stored
                    ' with it below.
                    If TheHoleSingleOffsetID Then
                        TheHoleIndex = TheHoleIndex + 1
                        If TheHoleIndex > TheHoleMaxIndex Then ReDim Preserve TheHolePoint(TheHoleIndex)
                        TheHolePoint(TheHoleIndex).x = s1(0)
                        TheHolePoint(TheHoleIndex).y = s1(1)
                        TheHolePoint(TheHoleIndex).z = s1(2)
                    End If
                    nCount1Scale = nCount1Scale + 1
                    If nCount1Scale > 50000 Then ReDim Preserve cTagArrayScale(nCount1Scale)
                    ' With radial scaling, the point is mapped before the circle is drawn.
                    If RadialScaleOpen And DrawTextToIni And Not gate.StartWidthIniText Then
                        ' The mapping rewrites s1 after TheHolePoint has stored the point as it
                        ' was read.
                        Call MapToRadialScalePt_OnWcs(s1, ScaleRadialValue, ThetextFillCategory)
                    End If
                    If DrawTextToLine AndAlso DrawTextToCylinder AndAlso Not OUTLineoffsetID AndAlso Not UseTextLineFill AndAlso Not UseLibForTextFillCurve Then
                        ' A CharHoleDia of 0.6 gives a full circle of radius 0.3, running from 0
                        ' to 360.
                        Call CreateArc_ug_Curve(s1, 0.5 * CharHoleDia, 0.0, 360.0, cTagArrayScale(nCount1Scale), cCenPt, Radius_1)
                    Else
                        Call CreateArc_ug_Curve(s1, 0.5 * CharHoleDia, 0.0, 360.0, cTagArrayScale(nCount1Scale))
                    End If
                    ' The circle tag is stored with its point, so each recorded hole keeps point
                    ' and circle together.
                    If TheHoleSingleOffsetID Then TheHolePoint(TheHoleIndex).PointArcTag = cTagArrayScale(nCount1Scale)
                    ' Hole circles get program flag 1, like the other secondary curves.
                    SetCurveAttribute(cTagArrayScale(nCount1Scale), 1, OperProgramName)
                    gate.ufSess.Obj.SetColor(cTagArrayScale(nCount1Scale), TheFillColor)
                    gate.ufSess.Obj.SetFont(cTagArrayScale(nCount1Scale), 5)
                    If Update_ReplaceFirst Then
                        objID = NXObjectManager.Get(cTagArrayScale(nCount1Scale))
                        If objID.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXObject.AttributeType.Any, -1) = False Then
                            TheAttribInfo3.StringValue = ObjLayerArrayIndex.ToString
                            objID.SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                            ' Hole circles are labeled Hole by category and raise the Hole
                            ' counters.
                            If ThetextFillCategory = 0 Then
                                TheAttribInfo2.StringValue = HoleLabel0
                                objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                HoleCount0 = HoleCount0 + 1
                            Else
                                TheAttribInfo2.StringValue = HoleLabel1
                                objID.SetUserAttribute(TheAttribInfo2, Update.Option.Now)
                                HoleCount1 = HoleCount1 + 1
                            End If
                        End If
                    End If
                End If
            Next
            ' After the loop, queued originals and fill sheets are deleted in one pass.
            Try
                ' If this delete fails, an update still runs on a fresh mark.
                If JoinCurve Or FillSheetCreated Or DeleteOriginalCurve Then
                    '删除原始曲线，防止一处绘制多个曲线
                    Call DeleteTheWasterObject(ObjectFindColl, ObjectFindLastIndex)
                End If
            Catch ex As Exception
                testShell = gate.TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                gate.TheSess.UpdateManager.DoUpdate(testShell)
            End Try
            '显示实体建立失败的字符
            If notcreateSolidNameIndex >= 0 Then
                ' The stored index is one less than the number of failed solids, so 1 is added for
                ' the message.
                MsgBox("共有 " & (notcreateSolidNameIndex + 1).ToString & " 处实体没有创建，请查明原因。", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误警告")
            End If
            '显示实体抜锥失败的字符
            If notcreateSolidTaperNameIndex >= 0 Then
                ' Taper failures are reported the same way, as the failure index plus 1.
                MsgBox("共有 " & (notcreateSolidTaperNameIndex + 1).ToString & " 处实体抜锥失败，请查明原因。建议减小双侧斜度后重新创建实体文字", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误警告")
            End If
            ' This warns when solids were requested for a face transform but no character record
            ' turned them on.
            If (gate.StartWidthTransform And TheCreateSolidText_Switch) AndAlso Not SolidTextCreSolid Then
                MsgBox("要打开至少一个输入区的实体文字功能，才能创建实体文字！", MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            End If
            ' The short-curve warning is given only when joining was on.
            If JoinCurve Then
                ' This is reported once, with the first short length found.
                If ShortLineFound Then
                    MsgBox("发现了碎线段，长度为" & Round(ShortLineLen, 5).ToString & "，小于设定的公差" & distTol.ToString & "，可能导致合并错误！请减小设定的公差后再次更新文字！", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Critical, "提示")
                End If
            End If
        Catch ex As Exception
            ' Only exceptions not handled inside reach here. The full exception text is shown,
            ' then Finally runs.
            MessageBox.Show(ex.ToString, "错误提示2")
        Finally
            ' The preferences are restored when they were set during the run.
            If OptimizeCurvePrefsSet Then
                ' The values saved in gate are written back.
                gate.TheWorkPart.Preferences.Modeling.OptimizeCurve = gate.TheModlOptimize
                gate.TheWorkPart.Preferences.Modeling.OptimizeCurveDistanceToleranceFactor = gate.TheModlOptimizeDistTolearnce
                gate.TheWorkPart.Preferences.Modeling.OptimizeCurveAngleToleranceFactor = gate.TheModlOptimizeAngleTolearnce
            End If
            CurveThinkToLineLen = LineThinkLenSave
            CurveThinkToArcLen = ArcThinkLenSave
            Try
                '删除临时实体的残留
                If TheSolidDeleteIndex >= 0 Then
                    ' Temporary solid leftovers are deleted against the mark set at the start. Any
                    ' error here is ignored.
                    gate.TheSess.UpdateManager.ClearErrorList()
                    gate.TheSess.UpdateManager.ClearDeleteList()
                    gate.TheSess.UpdateManager.InterpartDelay = True
                    ' The delete list is trimmed to its filled entries before queuing.
                    ReDim Preserve TheSolidDeleteObject(TheSolidDeleteIndex)
                    gate.TheSess.UpdateManager.AddObjectsToDeleteList(TheSolidDeleteObject)
                    ' The update runs against the mark set at the start of the method.
                    gate.TheSess.UpdateManager.DoUpdate(shell2)
                End If
            Catch ex As Exception
            End Try
        End Try
    End Sub

End Module
