' Stand-in for Siemens NX (NXOpen .NET API): a collector of faces or bodies made from selection intent rules. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ScCollector]
        Inherits Global.NXOpen.NXObject

        Friend ReadOnly Rules As New List(Of SelectionIntentRule)

        Public Sub [ReplaceRules](ByVal rules As Global.NXOpen.SelectionIntentRule(), Optional ByVal createRulesWoUpdate As Boolean = False)
            Me.Rules.Clear()
            If rules IsNot Nothing Then Me.Rules.AddRange(rules.Where(Function(r) r IsNot Nothing))
        End Sub

        ''' <summary>Stand-in only: the live objects the rules select, each once.</summary>
        Public Function GetObjects() As NXObject()
            Return Rules.SelectMany(Function(r) r.Objects()).Distinct().ToArray()
        End Function

        ''' <summary>Stand-in only: the faces the collector stands for (a body gives all its faces).</summary>
        Friend Function Faces() As List(Of Face)
            Dim res As New List(Of Face)
            For Each o In GetObjects()
                If TypeOf o Is Face Then
                    res.Add(DirectCast(o, Face))
                ElseIf TypeOf o Is Body Then
                    res.AddRange(DirectCast(o, Body).GetFaces())
                End If
            Next
            Return res.Distinct().ToList()
        End Function

        ''' <summary>Stand-in only: the bodies the collector stands for (a face gives its body).</summary>
        Friend Function Bodies() As List(Of Body)
            Dim res As New List(Of Body)
            For Each o In GetObjects()
                If TypeOf o Is Body Then
                    res.Add(DirectCast(o, Body))
                ElseIf TypeOf o Is Face AndAlso DirectCast(o, Face).GetBody() IsNot Nothing Then
                    res.Add(DirectCast(o, Face).GetBody())
                End If
            Next
            Return res.Distinct().ToList()
        End Function
    End Class

End Namespace
