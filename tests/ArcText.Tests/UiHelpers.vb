Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Runs code that opens modal windows: a timer on the test thread answers them. Message boxes
''' are closed (or answered with the button captioned Choice, where they have one) and their texts kept, OnMessage
''' running first while each is still on screen; other
''' modal forms go to the given handler.
''' </summary>
Public Module UiHelpers
    Public Function RunAnswering(ByVal Work As Action, Optional ByVal OnForm As Func(Of Form, Boolean) = Nothing, Optional ByVal Choice As String = Nothing, Optional ByVal OnMessage As Action = Nothing) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Answered As New HashSet(Of Form)
        Dim TheTimer As New Timer With {.Interval = 100}
        AddHandler TheTimer.Tick,
            Sub()
                For Each ThisForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If Answered.Contains(ThisForm) Then Continue For
                    If ThisForm.GetType.Name.Contains("MessageBox") Then
                        Dim TextField As FieldInfo = ThisForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Texts.Add(If(TextField Is Nothing, ThisForm.Text, CStr(TextField.GetValue(ThisForm))))
                        Answered.Add(ThisForm)
                        If OnMessage IsNot Nothing Then OnMessage()
                        Dim Chosen As Button = ThisForm.Controls.OfType(Of Button)().FirstOrDefault(Function(b) Choice IsNot Nothing AndAlso b.Text.Replace("&", "") = Choice)
                        If Chosen IsNot Nothing Then Chosen.PerformClick() Else ThisForm.Close()
                    ElseIf OnForm IsNot Nothing AndAlso ThisForm.Modal AndAlso OnForm(ThisForm) Then
                        Answered.Add(ThisForm)
                    End If
                Next
            End Sub
        TheTimer.Start()
        Try
            Work()
        Finally
            TheTimer.Stop()
            TheTimer.Dispose()
        End Try
        Return Texts
    End Function

    ''' <summary>
    ''' Answers the stand-in's selection dialog as the user does by hand: selects the rows of the Targets in its list and
    ''' presses 确定, or presses 取消 when the list does not offer them all.
    ''' </summary>
    Public Function PickFromSelectionList(ByVal ParamArray Targets() As Object) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim Rows As ListViewItem() = f.Controls.OfType(Of ListView)().Single().Items.Cast(Of ListViewItem)().Where(Function(i) Targets.Contains(i.Tag)).ToArray()
                   Dim Offered As Boolean = Rows.Length = Targets.Length
                   If Offered Then Array.ForEach(Rows, Sub(r) r.Selected = True)
                   f.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().Single(Function(b) b.Text = If(Offered, "确定", "取消")).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>The text's curves among Curves (not the centre line and arc, nor hidden helpers), each as points along it.</summary>
    Public Function TextCurvePoints(ByVal Curves As IEnumerable(Of NXOpen.Curve)) As List(Of Double()())
        Dim Result As New List(Of Double()())
        For Each c As NXOpen.Curve In Curves
            If c.Name.Contains("CENTER") OrElse c.IsBlanked Then Continue For
            Dim Pts As Double() = Nothing, n As Integer
            NXOpen.UF.UFSession.GetUFSession().Modl.AskCurvePoints(c.Tag, 0.001, 0, 0, n, Pts)
            Result.Add(Enumerable.Range(0, n).Select(Function(i) New Double() {Pts(3 * i), Pts(3 * i + 1), Pts(3 * i + 2)}).ToArray())
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Displays a new part, activates the form as a return to it does, then displays the first part
    ''' again; gives back the messages the form showed.
    ''' </summary>
    Public Function ActivateWithAnotherPartDisplayed(ByVal p As NXOpen.Part, ByVal f As Form) As List(Of String)
        gate.TheSess.Parts.NewPart(IO.Path.Combine(HostSession.TempFolder, "other_part.prt"))
        Try
            Return RunAnswering(Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty}))
        Finally
            gate.TheSess.Parts.Display = p
            gate.TheSess.Parts.Work = p
        End Try
    End Function

    Public Function ShowForm(Of T As Form)(ByVal ThisForm As T) As T
        ThisForm.Show()
        Application.DoEvents()
        Return ThisForm
    End Function

    ''' <summary>Runs Work with the thread's culture one whose decimal separator is a comma (de-DE), then puts the culture back.</summary>
    Public Sub WhereTheDecimalSeparatorIsAComma(ByVal Work As Action)
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Work()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub
End Module
