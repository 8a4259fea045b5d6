' Partial designer-backed Windows Forms class that holds the form's state (arrays of NXOpen tags,
' their indices, an undo mark and a type value) and ties the component container's lifetime to the
' form's disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormManuFill3DCreate
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelDeleteSolidText As Label

#Region "  "
    Public LocalIniSelectedNXObjTag() As NXOpen.Tag = Nothing
    Private LocalIniTextCurveTag() As NXOpen.Tag
    ''' <summary>
    ''' Starts at -1, one below the first valid array index of 0.
    ''' </summary>
    Public LocalIniTextCurveIndex As Integer = -1

    Public LocalUndoMarkId_SolidText As NXOpen.Session.UndoMarkId


    '分割好的 3D中的曲线信息
    Private LocalClassifyCharCurve() As Comput.SeparateCurveTextStruct = Nothing
    Private LocalClassifyCharIndex As Integer

    Private LocalForSolidFillCurveTag() As NXOpen.Tag = Nothing
    Private LocalForSolidFillCurveIndex As Integer

    Private LocalNowTireFaceTag() As NXOpen.Tag = Nothing
    Private LocalNowTireFaceIndex As Integer = -1

    Private LocalSolidTextType As Integer = 0

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, and only when the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base disposal still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
