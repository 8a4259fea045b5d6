' These form handlers set up and use a shared base machining coordinate system (MCS) for laying
' out movable-type blocks. The base MCS is named by TextBoxNewBaseMcs and sits under the root of
' the CAM geometry view; the creation handler refuses to make it if that name already exists.
' TransformNcGroup finds the same MCS by name and repositions a program group's operations onto
' it, using the target frame held in LocalTransFormIniPt, LocalTransFormVectX and
' LocalTransFormVectY. That frame is filled by LabelSelectCsysTo and can be previewed with
' LabelDisplayLocation. The remaining handlers open the NX template folder and show help messages.
Imports System.Windows.Forms
Imports NXOpen
Imports System.Text.Encoding
Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

    '------------------------------


    Private Sub LabelCreateNewBaseMcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCreateNewBaseMcs.Click

        Dim theAllNcMcsGroup As NXOpen.CAM.NCGroup = Nothing


        ' The name search starts from the geometry view root, so only groups found under that view
        ' count as an existing MCS.
        theAllNcMcsGroup = TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry)

        Dim McsName As String = TextBoxNewBaseMcs.Text

        '----------判断是否已有同名的坐标系-----------------------------
        TheNewBaseHzkMcs = Nothing
        ' TheNewBaseHzkMcs is cleared first so that a result left over from an earlier lookup
        ' cannot be mistaken for a match on the current name.
        Call SearchCamGroupByName(McsName, theAllNcMcsGroup, TheNewBaseHzkMcs)


        If TheNewBaseHzkMcs IsNot Nothing Then
            '----已经存在排料的坐标系。重新指定一个新的------------
            MsgBox("排料公共坐标系已经存在！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "坐标系已存在")
            ' A name that already exists blocks creation, so repeated clicks never make a second
            ' MCS with the same name.
            Exit Sub
        End If

        '--------------设置活字块排料加工坐标系--------------------------------------
        Try

            ' The arrays start as the world origin, X axis (1,0,0) and Y axis (0,1,0). They pass
            ' through GetPtAndVectFromCsys and then CreateMcsByVect in that order, so the new MCS
            ' is built from whatever the picking step leaves in them.
            Dim ThisNewBaseMcsIniPt(2) As Double

            Dim ThisNewBaseMcsVectX(2) As Double
            Dim ThisNewBaseMcsVectY(2) As Double

            ThisNewBaseMcsIniPt(0) = 0
            ThisNewBaseMcsIniPt(1) = 0
            ThisNewBaseMcsIniPt(2) = 0

            ThisNewBaseMcsVectX(0) = 1
            ThisNewBaseMcsVectX(1) = 0
            ThisNewBaseMcsVectX(2) = 0

            ThisNewBaseMcsVectY(0) = 0
            ThisNewBaseMcsVectY(1) = 1
            ThisNewBaseMcsVectY(2) = 0

            Dim ThisNewBaseMcsName As String = TextBoxNewBaseMcs.Text

            Call GetPtAndVectFromCsys("指定活字块排料加工用的公共坐标系(MCS)", ThisNewBaseMcsIniPt, ThisNewBaseMcsVectX, ThisNewBaseMcsVectY)

            Call CreateMcsByVect(ThisNewBaseMcsName, ThisNewBaseMcsIniPt, ThisNewBaseMcsVectX, ThisNewBaseMcsVectY)

            ' Refreshes the NX interface after creation, before the confirmation message is shown.
            ufSess.UiOnt.Refresh()

            MsgBox("排料公共坐标系创建完毕！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "坐标系已创建")

        Catch ex As Exception

            ' A failure in either picking or creating ends up here, and the success message is
            ' skipped.
            MsgBox(ex.Message)


        End Try
        '--------------------------------------

    End Sub



    Private Sub TransformNcGroup(ByVal ThisProgGroup As NXOpen.CAM.NCGroup)

        Dim ThisProgGroupTag As NXOpen.Tag = ThisProgGroup.Tag

        Dim theAllNcMcsGroup As NXOpen.CAM.NCGroup = Nothing

        Try

            '----------先查找活字块排料的坐标系-------------
            theAllNcMcsGroup = TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry)

            ' The name is read from the text box at call time, so editing the box between creating
            ' and transforming changes which MCS is looked up.
            Dim McsName As String = TextBoxNewBaseMcs.Text

            '----------判断是否已有同名的坐标系-----------------------------
            TheNewBaseHzkMcs = Nothing
            Call SearchCamGroupByName(McsName, theAllNcMcsGroup, TheNewBaseHzkMcs)

            If TheNewBaseHzkMcs Is Nothing Then
                '----没有排料的坐标系。重新指定一个新的------------
                MsgBox("没有找到活字块排料用的公共加工坐标系，请在坐标系设置页面重新新指定！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "请指定公共坐标系")
                ' When no base MCS is found, the form is enabled, shown and brought to the front
                ' so the user can set one, and the group is left untouched.
                Me.Enabled = True

                Me.Visible = True

                Me.BringToFront()

                Exit Sub
            Else
                '-------调用公共函数变换操作到指定的坐标系------------------
                Call RePoistionNcGroupOperation(ThisProgGroupTag, TheNewBaseHzkMcs, LocalTransFormIniPt, LocalTransFormVectX, LocalTransFormVectY)
                '------------------------------------
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub


    Private Sub LabelImportNewBaseMcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelImportNewBaseMcs.Click

        ' Fills the MCS name box from the selected node, so the transform can target an existing
        ' group.
        GetTextBoxNameBySelectedNode(TextBoxNewBaseMcs)

    End Sub

    Private Sub LabelSelectCsysTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectCsysTo.Click

        ' Stores the picked target frame in the shared fields that TransformNcGroup and the
        ' preview both read.
        Call GetPtAndVectFromCsys("指定要变换到的目标坐标系", LocalTransFormIniPt, LocalTransFormVectX, LocalTransFormVectY)

    End Sub

    Private Sub LabelDisplayLocation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelDisplayLocation.Click

        ' The cones start at the target origin and point along the stored X and Y vectors, so a
        ' wrong axis is visible before transforming.
        ufSess.Disp.LabeledConehead(0, LocalTransFormIniPt, LocalTransFormVectX, 0, "X")

        ufSess.Disp.LabeledConehead(0, LocalTransFormIniPt, LocalTransFormVectY, 0, "Y")

        Dim dispPropModeling As NXOpen.UF.UFObj.DispProps
        dispPropModeling = Nothing

        Dim modelingView As NXOpen.Tag = 0
        ' The text and point below are drawn temporarily in the current work view, marking the
        ' origin with "O" and a plus marker.
        ufSess.View.AskWorkView(modelingView) ''UF_VIEW_ask_work_view(modelingView)

        ufSess.Disp.DisplayTemporaryText(modelingView, _
            NXOpen.UF.UFDisp.ViewType.UseViewTag, "O ", LocalTransFormIniPt, NXOpen.UF.UFDisp.TextRef.Topright, _
            dispPropModeling, DisplayScreenSize, 1)

        ufSess.Disp.DisplayTemporaryPoint(modelingView, _
            NXOpen.UF.UFDisp.ViewType.UseViewTag, LocalTransFormIniPt, dispPropModeling, NXOpen.UF.UFDisp.PolyMarker.Plus)

    End Sub

    Private Sub LabelOpenTemplatePath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelOpenTemplatePath.Click

        ' The folder is built from the UGII_BASE_DIR environment variable, and nothing happens
        ' when that folder does not exist.
        Dim thePortPath As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\MACH\resource\template_part\metric"

        If My.Computer.FileSystem.DirectoryExists(thePortPath) Then


            Dim myProcess As System.Diagnostics.Process

            myProcess = New System.Diagnostics.Process()

            Dim str As String

            str = System.Environment.SystemDirectory

            ' The parent of the system directory holds explorer.exe, which is started with the
            ' template folder as its argument.
            str = System.IO.Directory.GetParent(str).FullName

            Try

                Call Process.Start(str & "\" & "explorer.exe", thePortPath)


            Catch ex As Exception

                MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "Error")

            Finally

                myProcess.Dispose()

            End Try

        End If


    End Sub

    ''' <summary>
    ''' Shows which operations to edit in each of the three template part files.
    ''' </summary>
    Private Sub Label86_Click(sender As Object, e As EventArgs) Handles Label86.Click
        Dim strMsg As String

        strMsg = ""

        strMsg = strMsg & "模板文件使用说明" & vbCrLf

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & "用UGNX打开要更改的模板文件，按照以下方法更改，然后保存即可"


        strMsg = strMsg & vbCrLf & ""


        strMsg = strMsg & vbCrLf & "1 BoundaryOpen.prt文件，只需更改固定轴操作"

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & "2 mill_planar_DALBEZO.prt文件，只需更改平面铣和平面轮廓铣操作"

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & "3 drill_dalbezo.prt文件，只需更改标准钻和攻丝操作"

        MsgBox(strMsg, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "模板文件更改方法")

    End Sub

    ''' <summary>
    ''' Lists the order of setup: base MCS first, then a target coordinate system for each block,
    ''' then ticking the transform option.
    ''' </summary>
    Private Sub Label87_Click(sender As Object, e As EventArgs) Handles Label87.Click
        Dim strMsg As String

        strMsg = ""

        strMsg = strMsg & "活字块排料变换说明" & vbCrLf

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & "1 事先创建一个总的排料坐标系"


        strMsg = strMsg & vbCrLf & ""


        strMsg = strMsg & vbCrLf & "2 为每个活字块创建一个变换位置坐标系"

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & "3 勾选变换选项。"

        strMsg = strMsg & vbCrLf & ""

        strMsg = strMsg & vbCrLf & "上述三个步骤完成后，活字块程序就会变换到指定位置。"

        MsgBox(strMsg, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "排料变换说明")

    End Sub

End Class
