' Partial form class that declares the dialog's working state (a coordinate-system tag, selected
' and existing object arrays with counters, character size, fill-line distance and angle settings,
' preview objects) along with its controls, and releases its component container when disposed.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormCharFillCurve
    Inherits System.Windows.Forms.Form

    Private LocalWcsTag As Tag
    Private LocalUserDefineObj() As NXOpen.NXObject = Nothing
    ''' <summary>
    ''' The counter starts at -1 while its array is Nothing, so the form begins with no stored
    ''' entry.
    ''' </summary>
    Private LocalUserDefineIndex As Integer = -1
    Private LocalExistFillCurveObj() As NXOpen.NXObject
    Private LocalExistFillCurveIndex As Integer
    Public ThisOutProjCurve() As NXOpen.NXObject = Nothing
    ''' <summary>
    ''' Public so code outside the form can read the output objects; the count starts at -1 beside a
    ''' Nothing array.
    ''' </summary>
    Public ThisOutProjCurveNum As Integer = -1
    Private CharHeight As Double = 10.0
    Private CharWidth As Double = 6.5
    ''' <summary>
    ''' VB array bounds are inclusive, so (2) gives three elements, indices 0 to 2.
    ''' </summary>
    Private CharCenter(2) As Double
    Private CharFillLineType As Integer = 0
    Private CharFillLine_UnitDist As Double = 1.0
    Private CharFillLine_UnitAngle As Double = 1.0
    Private CharFillLineStartDistDelat As Double = 0.0
    Private CharFillLineStartAngleDelat As Double = 0.0
    Private LocalParentGroupTag() As NXOpen.Tag
    Private LocalParentGroupIndex As Integer = -1
    Private DrawToArc As Boolean = False
    Private LocalFillRotateCenPt(2) As Double
    Private ThisPreviewExtrudeObj() As NXOpen.NXObject = Nothing

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    '覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips the container when disposing is False or no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents BtnSelectTextCurve As Button
    Friend WithEvents BtnRemoveTextCurve As Button
    Friend WithEvents CheckBoxUserCurveIniColor As CheckBox
    Friend WithEvents CheckBoxFixedUserCurve As CheckBox
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents Btn_ReSelect As Button
    Friend WithEvents LabelDistRem As Label
    Friend WithEvents TextBox_UnitAngle As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxFillDistRad As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents LabelAngleDelat As Label
    Friend WithEvents LabelSelectUseCurve As Label
    Friend WithEvents LabelSpliter_5 As Label
    Friend WithEvents LabelSpliter_4 As Label
    Friend WithEvents LabelSpliter_3 As Label
    Friend WithEvents LabelSpliter_2 As Label
    Friend WithEvents LabelSpliter_1 As Label
End Class
