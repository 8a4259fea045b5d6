' Part of the CAD stand-ins (not a real product): registers a stand-in application class under its CLSID, the way
' installing the product registers its COM class on Windows, so that Type.GetTypeFromCLSID finds it under Mono.
Option Strict On
Imports System.Reflection

Namespace CadStandIn

    Public Module ComRegistration

        ''' <summary>
        ''' Mono answers Type.GetTypeFromCLSID from a cache of CLSID types before it builds a COM wrapper type (whose
        ''' activation aborts the runtime here, having no COM). Putting each class in that cache under its Guid makes
        ''' the lookup return the class itself. Elsewhere (no such cache) this does nothing.
        ''' </summary>
        Public Sub Register(ParamArray ByVal classes() As Type)
            Dim runtimeType = GetType(Type).Assembly.GetType("System.RuntimeType")
            Dim cache = runtimeType?.GetField("clsid_types", BindingFlags.NonPublic Or BindingFlags.Static)
            If cache Is Nothing Then Return
            SyncLock runtimeType
                If cache.GetValue(Nothing) Is Nothing Then cache.SetValue(Nothing, New Dictionary(Of Guid, Type))
            End SyncLock
            Dim known = CType(cache.GetValue(Nothing), Dictionary(Of Guid, Type))
            SyncLock known
                For Each t In classes
                    known(t.GUID) = t
                Next
            End SyncLock
        End Sub

    End Module

End Namespace
