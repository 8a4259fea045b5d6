' Declares the form's working fields with their starting values, builds the controls through
' InitializeComponent, and disposes the designer's component container before the base form cleans
' up.
Imports System.ComponentModel
Imports NXOpen
Imports NXOpen.UF

Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private LocalYesToAll As Boolean = False
    Private LocalNoToAll As Boolean = False
    Private LocalMsgBoxResult As MsgBoxResult = MsgBoxResult.Abort
    Private LocalIniFilePath As String = TheVBtoGripPathName
    Private LocalIniFileName As String = "DalbezoConfigFile.ini"
    Private LocalBottomStock As Double = 0.0R
    Private LocalSectionIndex As Integer = -1
    Private LocalHzkWidth As Double = 0.0R
    Private LocalHzkCenRad As Double = 235.0R
    ''' <summary>
    ''' Declared with upper bound 2, so it holds three strings, indexes 0 to 2.
    ''' </summary>
    Private LocalPreDrillPt(2) As String
    Private LocalStartLocation As Integer = 0
    Private LocalHzk_Type As Integer = 0
    Private LocalHzk_PerimeterCutLenScale As Double = 3.6R

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' The components are released only on an explicit Dispose call, when disposing is
            ' True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
