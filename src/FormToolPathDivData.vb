Public Class FormToolPathDivData
    Private ToolPathLenDataIndex As Integer

    Public Sub New(ByVal lastIndex As Integer)
        InitializeComponent()
        ToolPathLenDataIndex = lastIndex
    End Sub
End Class
