' Partial form class holding disposal logic, the grid column fields and private state, with the
' constructor running InitializeComponent. State fields start empty or False, with one index at
' -1, and nothing in this part changes them.
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.Positioning
Imports System.Windows
Imports System.Windows.Forms

Imports NXOpen.Features
Imports NXOpen.GeometricUtilities
Imports NXOpen.GeometricUtilities.FeatureOperations
Imports NXOpen.BlockStyler
Imports System.Data
Imports System.DirectoryServices
Imports System
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices 'Marshal
Imports NXOpen.UF.UFConstants

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form's disposal still runs even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone and only the base class cleans up.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Text-box columns of a DataGridView, declared WithEvents so handlers can attach to them
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents ColumnSinkHoleia_22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnStickHoleCount_23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnHoleDepth_24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSinkDepth_25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLinkHoleRadMoveDist_26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnOffsetSideDist_27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnHoleTopArcTag_28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnHoleLong_29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPerimeter_30 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private LocalBottomFaceHasBeenComput As Boolean = False

    ''' <summary>
    ''' New Double(2) gives upper bound 2, so this holds three values at indices 0 to 1 to 2, all
    ''' starting at 0.
    ''' </summary>
    Private LocalBottomPt() As Double = New Double(2) {}

    Private LoclHzkTopArcSelected As Boolean = False

    Private LocalHzkDataHasBeenOutPut As Boolean = False


    Private LocalHzkHoleMove As Boolean = False

    ''' <summary>
    ''' Stays Nothing until assigned, so any read must first check for Nothing.
    ''' </summary>
    Private LocalTireSideFace() As NXOpen.Face = Nothing

    Private LocalTireFaceIndex As Integer


    Private LocalHzkLinkHoleMoveParam() As LocalHzkHoleMoveStruct

    ''' <summary>
    ''' Starts at -1, which matches no element of an array.
    ''' </summary>
    Private LocalHzkLinkHoleMoveIndex As Integer = -1

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

End Class
