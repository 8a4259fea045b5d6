' Declares the private state of a Windows form: NX curve and arc selections, two Double sizes, a
' message-box answer, paired body and face arrays per suffix, and a CAM NC group.
Imports System.ComponentModel
Imports NXOpen.UserDefinedObjects
Imports NXOpen.Utilities
Imports NXOpenUI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private LocalHzkBoubdaryCurve As NXOpen.Curve()

    ''' <summary>
    ''' These arrays are declared without a size, so they stay Nothing until a whole array is
    ''' assigned.
    ''' </summary>
    Private LocalHzkQiCaoCurve As NXOpen.Curve()
    ''' <summary>
    ''' Doubles start at zero until they are set.
    ''' </summary>
    Private LocalHzkWidth As Double
    Private LocalHzkLineForWidth As NXOpen.Curve

    Private LocalHzkHoleArcObj As NXOpen.Arc()
    Private LocalHzkMidHoleDepth As Double

    Private LocalMsgBoxResult As MsgBoxResult



    ''' <summary>
    ''' Each suffix pairs a body array with a face array; both start as Nothing.
    ''' </summary>
    Private LocalBody_Hzk_M1() As NXOpen.Body
    Private LocalSideFace_Hzk_M1() As NXOpen.Face

    Private LocalBody_Hzk_M2() As NXOpen.Body
    Private LocalSideFace_Hzk_M2() As NXOpen.Face

    Private LocalBody_Hzk_R1() As NXOpen.Body
    Private LocalSideFace_Hzk_R1() As NXOpen.Face

    Private LocalBody_Hzk_R2() As NXOpen.Body
    Private LocalSideFace_Hzk_R2() As NXOpen.Face

    Private LocalBody_Hzk_K1() As NXOpen.Body
    Private LocalSideFace_Hzk_K1() As NXOpen.Face

    Private LocalBody_Hzk_K2() As NXOpen.Body
    Private LocalSideFace_Hzk_K2() As NXOpen.Face


    ''' <summary>
    ''' This field is Nothing until an NCGroup is assigned.
    ''' </summary>
    Private LocalHzkNcGroup As NXOpen.CAM.NCGroup


End Class
