' Declares the form's per-instance state and its construction and disposal, with the Hzk index
' fields starting at -1, the yes/no-to-all flags false, and default lengths preset.
Imports System.Windows.Forms
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Assemblies
Partial Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim LocalHzkBoundaryIndex As Integer = -1
    Dim LocalHzkQiCaoIndex As Integer = -1
    Dim LocalHzkHoleArcIndex As Integer = -1
    Dim LocalYesToAll As Boolean = False
    Dim LocalNoToAll As Boolean = False
    ''' <summary>
    ''' Each array has upper bound 2, so it holds three Doubles, indices 0 to 2.
    ''' </summary>
    Dim LocalTransFormIniPt(2) As Double
    Dim LocalTransFormVectX(2) As Double
    Dim LocalTransFormVectY(2) As Double
    Dim LocalDrillHzkPt_Top(2) As Double
    Dim LocalDrillHzkPt_Bot(2) As Double
    Dim LocalDrillHzkPt_Enage(2) As Double
    Dim LocalDrillHzkPt_ClearPt(2) As Double
    Dim LocalMillHzkPt_ClearPt(2) As Double
    Dim LocalMillHzkPt_Top(2) As Double
    Dim LocalMillHzkPt_Bot(2) As Double
    ''' <summary>
    ''' These lengths start at fixed defaults until code elsewhere changes them.
    ''' </summary>
    Dim LocalM1_Len As Double = 5.0
    Dim LocalM2_Len As Double = 5.0
    Dim LocalK1_Len As Double = 10.0
    Dim LocalK2_Len As Double = 5.0
    Dim LocalClosedKongDaoID As Boolean = False
    Dim LocalClosedKongDaoOffset As Double = 1.0
    Dim LocalHzkCenPtOnFace_Wcs(2) As Double


    Dim LocalIniFilePath As String = TheVBtoGripPathName
    Dim LocalIniFileName As String = "HzkConfigFile.ini"

    ''' <summary>
    ''' Field initializers run before this body, so all defaults are set before the designer
    ''' controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
