Imports NXOpen

''' <summary>
''' 刀轨拆分长度: the tool-path split length of each tool group that FormAddNXOper collected in
''' ToolPathLenDataStruct(0 .. last index). OK stores each length in the tool group's
''' "ToolPathSegmentLength" attribute, where the tool-path division reads it.
''' </summary>
Public Class FormToolPathDivData
    Private ToolPathLenDataIndex As Integer

    Public Sub New(ByVal lastIndex As Integer)
        InitializeComponent()
        ToolPathLenDataIndex = lastIndex
    End Sub

    Private Sub FormToolPathDivData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridViewTool.Rows.Clear()
        For i As Integer = 0 To ToolPathLenDataIndex
            DataGridViewTool.Rows.Add(ToolPathLenDataStruct(i).ToolName, ToolPathLenDataStruct(i).ToolPathLength.ToString)
        Next
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Dim TheAttrib As NXObject.AttributeInformation = Nothing
        TheAttrib.Type = NXObject.AttributeType.String
        TheAttrib.Array = False
        TheAttrib.Title = "ToolPathSegmentLength"
        Try
            For i As Integer = 0 To ToolPathLenDataIndex
                ToolPathLenDataStruct(i).ToolPathLength = Val(DataGridViewTool.Rows(i).Cells(1).Value)
                If ToolPathLenDataStruct(i).ToolNcGroup IsNot Nothing Then
                    TheAttrib.StringValue = ToolPathLenDataStruct(i).ToolPathLength.ToString
                    ToolPathLenDataStruct(i).ToolNcGroup.SetUserAttribute(TheAttrib, NXOpen.Update.Option.Now)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>FormAddNXOper hides itself before showing this dialog; it comes back here.</summary>
    Private Sub FormToolPathDivData_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then Me.Owner.Visible = True
    End Sub
End Class
