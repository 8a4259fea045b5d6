' Stand-in for Siemens NX (NXOpen.UF): UI calls. Not the real product: the access lock always succeeds, the
' status line is kept, the listing window writes to standard error, and the message, point and vector
' dialogs are plain WinForms dialogs or answers queued in NXOpen.StandInDialogs.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFUi]
        ' Responses as the callers read them: LockUgAccess gives 5 when the lock is set; a vector
        ' constructor gives 2 when a vector was given (ResponseBack otherwise).
        Public Const LockSet As Integer = 5
        Public Const ResponseOk As Integer = 2
        Public Const ResponseBack As Integer = 1

        ''' <summary>Stand-in only: the last status line and the listing window's text.</summary>
        Public ReadOnly Property Status As String = ""
        Public ReadOnly Property ListingText As New System.Text.StringBuilder
        Private ListingOpen As Boolean

        Public Function [LockUgAccess](ByVal from As Integer) As Integer
            Return LockSet
        End Function

        Public Sub [UnlockUgAccess](ByVal from As Integer)
        End Sub

        Public Sub [SetStatus](ByVal message As String)
            _Status = If(message, "")
        End Sub

        Public Sub [OpenListingWindow]()
            ListingOpen = True
        End Sub
        Public Sub [IsListingWindowOpen](ByRef isOpen As Boolean)
            isOpen = ListingOpen
        End Sub
        Public Sub [WriteListingWindow](ByVal text As String)
            If Not ListingOpen Then Throw New Global.NXOpen.NXException("信息窗口未打开")
            ListingText.Append(text)
            Console.Error.Write(text)
        End Sub
        Public Sub [UpdateListingWindow]()
            Console.Error.Flush()
        End Sub
        Public Sub [ExitListingWindow]()
            ListingOpen = False
        End Sub

        ''' <summary>Shows the lines with the buttons that are on; response is the chosen button's response (0 when closed).</summary>
        Public Sub [MessageDialog](ByVal title As String, ByVal type As UiMessageDialogType, ByVal messages As String(), ByVal count As Integer, ByVal translate As Boolean,
                                   ByRef buttons As MessageButtons, ByRef response As Integer)
            Dim lines As String() = If(messages, New String() {}).Take(Math.Max(0, count)).ToArray()
            Dim labels As String() = {If(buttons.button1, buttons.label1, Nothing), If(buttons.button2, buttons.label2, Nothing), If(buttons.button3, buttons.label3, Nothing)}
            Select Case Global.NXOpen.StandInDialogs.AskButton(title, lines, labels)
                Case 1 : response = buttons.response1
                Case 2 : response = buttons.response2
                Case 3 : response = buttons.response3
                Case Else : response = 0
            End Select
        End Sub

        ''' <summary>Asks a point (absolute); on OK point() holds it and pointTag is a new point of the work part.</summary>
        Public Sub [PointConstruct](ByVal cue As String, ByRef baseMethod As PointBaseMethod, ByRef pointTag As Global.NXOpen.Tag, ByRef point As Double(), ByRef response As Integer)
            pointTag = Global.NXOpen.Tag.Null
            Dim v As Double() = Global.NXOpen.StandInDialogs.AskNumbers(Global.NXOpen.StandInDialogs.Kind.Point, cue, point)
            If v Is Nothing Then response = ResponseBack : Return
            If point Is Nothing OrElse point.Length < 3 Then point = New Double(2) {}
            point(0) = v(0) : point(1) = v(1) : point(2) = v(2)
            Dim p As Global.NXOpen.Point = Global.NXOpen.Session.GetSession().Parts.Work.Points.CreatePoint(New Global.NXOpen.Point3d(v(0), v(1), v(2)))
            If p IsNot Nothing Then pointTag = p.Tag
            response = ResponseOk
        End Sub

        ''' <summary>Asks a direction and its origin (absolute).</summary>
        Public Sub [SpecifyVector](ByVal cue As String, ByVal mode As Integer, ByVal displayConehead As Integer, ByRef direction As Double(), ByRef origin As Double(), ByRef response As Integer)
            Dim defaults As Double() = New Double(5) {}
            If direction IsNot Nothing AndAlso direction.Length >= 3 Then Array.Copy(direction, defaults, 3)
            If origin IsNot Nothing AndAlso origin.Length >= 3 Then Array.Copy(origin, 0, defaults, 3, 3)
            Dim v As Double() = Global.NXOpen.StandInDialogs.AskNumbers(Global.NXOpen.StandInDialogs.Kind.Vector, cue, defaults)
            If v Is Nothing Then response = ResponseBack : Return
            Dim length As Double = Math.Sqrt(v(0) * v(0) + v(1) * v(1) + v(2) * v(2))
            If length = 0 Then response = ResponseBack : Return
            If direction Is Nothing OrElse direction.Length < 3 Then direction = New Double(2) {}
            If origin Is Nothing OrElse origin.Length < 3 Then origin = New Double(2) {}
            For i As Integer = 0 To 2
                direction(i) = v(i) / length
                origin(i) = v(3 + i)
            Next
            response = ResponseOk
        End Sub

        Partial Public Structure [MessageButtons]
            Public [button1] As Boolean
            Public [button2] As Boolean
            Public [button3] As Boolean
            Public [label1] As String
            Public [label2] As String
            Public [label3] As String
            Public [response1] As Integer
            Public [response2] As Integer
            Public [response3] As Integer
        End Structure
        Public Enum [PointBaseMethod]
            [None] = 0
        End Enum
    End Class

End Namespace
