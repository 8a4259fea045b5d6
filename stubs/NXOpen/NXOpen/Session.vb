' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Session]
        Public Sub [ApplicationSwitchImmediate](Optional ByVal a0 As String = Nothing)
        End Sub
        Private _CAMSession As Global.NXOpen.CAM.CAMSession
        Public Property [CAMSession] As Global.NXOpen.CAM.CAMSession
            Get
                If _CAMSession Is Nothing Then _CAMSession = New Global.NXOpen.CAM.CAMSession()
                Return _CAMSession
            End Get
            Set(value As Global.NXOpen.CAM.CAMSession)
                _CAMSession = value
            End Set
        End Property
        Public Sub [CreateCamSession]()
        End Sub
        Public Sub [DeleteAllUndoMarks]()
        End Sub
        Public Sub [DeleteUndoMark](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Public Function [DoesUndoMarkExist](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByRef a1 As String = Nothing) As Boolean
            Return Nothing
        End Function
        Public Sub [ExecuteGrip](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Object = Nothing)
        End Sub
        Public Shared ReadOnly Property [GetSession] As Global.NXOpen.Session
            Get
                Return Nothing
            End Get
        End Property
        Public Function [IsCamSessionInitialized]() As Boolean
            Return Nothing
        End Function
        Private _LogFile As Global.NXOpen.LogFile
        Public Property [LogFile] As Global.NXOpen.LogFile
            Get
                If _LogFile Is Nothing Then _LogFile = New Global.NXOpen.LogFile()
                Return _LogFile
            End Get
            Set(value As Global.NXOpen.LogFile)
                _LogFile = value
            End Set
        End Property
        Private _NewPartCleanup As Global.NXOpen.PartCleanup
        Public Property [NewPartCleanup] As Global.NXOpen.PartCleanup
            Get
                If _NewPartCleanup Is Nothing Then _NewPartCleanup = New Global.NXOpen.PartCleanup()
                Return _NewPartCleanup
            End Get
            Set(value As Global.NXOpen.PartCleanup)
                _NewPartCleanup = value
            End Set
        End Property
        Private _Parts As Global.NXOpen.PartCollection
        Public Property [Parts] As Global.NXOpen.PartCollection
            Get
                If _Parts Is Nothing Then _Parts = New Global.NXOpen.PartCollection()
                Return _Parts
            End Get
            Set(value As Global.NXOpen.PartCollection)
                _Parts = value
            End Set
        End Property
        Private _Preferences As Global.NXOpen.SessionPreferences
        Public Property [Preferences] As Global.NXOpen.SessionPreferences
            Get
                If _Preferences Is Nothing Then _Preferences = New Global.NXOpen.SessionPreferences()
                Return _Preferences
            End Get
            Set(value As Global.NXOpen.SessionPreferences)
                _Preferences = value
            End Set
        End Property
        Public Function [SetUndoMark](Optional ByVal a0 As Global.NXOpen.Session.MarkVisibility = Nothing, Optional ByVal a1 As String = Nothing) As Global.NXOpen.Session.UndoMarkId
            Return Nothing
        End Function
        Public Sub [SetUndoMarkName](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Public Sub [UndoToMark](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Private _UpdateManager As Global.NXOpen.Update
        Public Property [UpdateManager] As Global.NXOpen.Update
            Get
                If _UpdateManager Is Nothing Then _UpdateManager = New Global.NXOpen.Update()
                Return _UpdateManager
            End Get
            Set(value As Global.NXOpen.Update)
                _UpdateManager = value
            End Set
        End Property
        Public Enum [MarkVisibility]
            [Invisible] = 0
            [Visible] = 1
        End Enum
        Public Enum [UndoMarkId]
            [None] = 0
        End Enum
    End Class

End Namespace
