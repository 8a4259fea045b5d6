Option Strict Off
Imports System.IO
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Module Module_NX_CAM

    ''' <summary>
    ''' 设置GRIP交换路径：把VB与GRIP交换文件所在的文件夹写入TheVBtoGripPathFile（第一行，以"\"结尾），
    ''' 与NX_CamCreate_Sub在运行GRIP之前写的内容相同。文件夹不存在时先创建。
    ''' </summary>
    Public Sub SetGripPath(ByVal ThisOperation As NXOpen.CAM.Operation, ByVal ThisCutParam As CamCutParamStruct)
        ' A trailing backslash is stripped so the folder checks get a bare path; exactly one is
        ' added back when the line is written.
        Dim PathName As String = TheVBtoGripPathName
        If PathName.EndsWith("\") Then
            PathName = PathName.Substring(0, PathName.Length - 1)
        End If
        Dim SW As StreamWriter = Nothing
        Try
            If Not Directory.Exists(PathName) Then
                Directory.CreateDirectory(PathName)
            End If
            ' False overwrites the file, so it holds only this one line.
            SW = New StreamWriter(TheVBtoGripPathFile, False, System.Text.Encoding.Default)
            SW.WriteLine(PathName + "\")
        Catch ex As Exception
            ' A failure only shows a message, so the caller is not told and the file may be left
            ' unwritten.
            MsgBox("无法写入临时文件：" & TheVBtoGripPathFile & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        Finally
            If SW IsNot Nothing Then SW.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 将曲线(直线)绕WCS的Z轴(过WCS原点)从StartAngle旋转到EndAngle(度)，生成片体，SheetBodyTag返回片体。
    ''' 调用者取片体的第一个面作为回转面。
    ''' </summary>
    Public Sub CreateRevSheetBody(ByVal ThisCurveTag As Tag, ByVal StartAngle As Double, ByVal EndAngle As Double, ByRef SheetBodyTag As Tag)
        ' The axis is the WCS origin and Z direction, mapped to absolute coordinates before
        ' CreateRevolved uses it.
        Dim AxisPt() As Double = {0.0, 0.0, 0.0}
        Dim AxisVect() As Double = {0.0, 0.0, 1.0}
        MapWCS_to_ACS(AxisPt)
        MapVectWCS_to_ACS(AxisVect)
        Dim Limits() As String = {StartAngle.ToString(), EndAngle.ToString()}
        Dim Objects() As Tag = {ThisCurveTag}
        Dim Features() As Tag = Nothing
        ' Cleared first, so the result stays Tag.Null when no feature is produced.
        SheetBodyTag = Tag.Null
        ' Nullsign makes a new body instead of merging with existing ones.
        ufSess.Modl.CreateRevolved(Objects, Limits, AxisPt, AxisVect, FeatureSigns.Nullsign, Features)
        If Features IsNot Nothing AndAlso Features.Length > 0 Then
            ' Only the body of the first feature is returned.
            ufSess.Modl.AskFeatBody(Features(0), SheetBodyTag)
        End If
    End Sub

End Module
