' Refreshes the CAM operation navigator in its Order, Geometry, Mctool and Method tree views by
' switching to each in turn and refreshing it. The current view is read first and handled last, so
' the navigator ends on the view it started on.
Partial Module Module_NX_CAM


    ''' <summary>  Refresh UiOnt:支持所有视图 </summary>
    Public Sub Refresh_CAM_UiOnt()
        ' AskView fills this by reference. Its value picks the branch and the view restored at the
        ' end.
        Dim temp_enumTreeMode As NXOpen.UF.UFUiOnt.TreeMode
        gate.ufSess.UiOnt.AskView(temp_enumTreeMode)

        ' Only these four modes have a branch. Any other value refreshes nothing and leaves the
        ' view as it was.
        Select Case temp_enumTreeMode
            Case NXOpen.UF.UFUiOnt.TreeMode.Order
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Geometry)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Mctool)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Method)
                gate.ufSess.UiOnt.Refresh()
                ' Each branch ends by switching back to the starting view. Starting in Order, the
                ' visits run Geometry, Mctool, Method, Order. Without this last pair the navigator
                ' would be left on Method.
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Order)
                gate.ufSess.UiOnt.Refresh()

            Case NXOpen.UF.UFUiOnt.TreeMode.Geometry
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Mctool)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Method)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Order)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Geometry)
                gate.ufSess.UiOnt.Refresh()

            Case NXOpen.UF.UFUiOnt.TreeMode.Mctool
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Geometry)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Method)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Order)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Mctool)
                gate.ufSess.UiOnt.Refresh()

            Case NXOpen.UF.UFUiOnt.TreeMode.Method
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Geometry)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Mctool)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Order)
                gate.ufSess.UiOnt.Refresh()
                gate.ufSess.UiOnt.SwitchView(NXOpen.UF.UFUiOnt.TreeMode.Method)
                gate.ufSess.UiOnt.Refresh()
        End Select

    End Sub
End Module
