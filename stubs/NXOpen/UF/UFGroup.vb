' Stand-in for Siemens NX (NXOpen.UF): groups in the work part. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFGroup]

        Private Shared Function GroupOf(ByVal t As Global.NXOpen.Tag) As Global.NXOpen.Group
            Dim g As Global.NXOpen.Group = TryCast(UFObj.Live(t), Global.NXOpen.Group)
            If g Is Nothing Then Throw New Global.NXOpen.NXException("对象不是组: " & CInt(t))
            Return g
        End Function

        ''' <summary>A new group in the work part holding the first count members.</summary>
        Public Sub [CreateGroup](ByVal members As Global.NXOpen.Tag(), ByVal count As Integer, ByRef group As Global.NXOpen.Tag)
            Dim p As Global.NXOpen.Part = Global.NXOpen.Session.GetSession().Parts.Work
            If p Is Nothing Then Throw New Global.NXOpen.NXException("没有工作部件")
            For i As Integer = 0 To count - 1
                UFObj.Live(members(i))
            Next
            Dim g As New Global.NXOpen.Group
            p.AddObject(g)
            For i As Integer = 0 To count - 1
                g.AddMember(members(i))
            Next
            group = g.Tag
        End Sub

        Public Sub [AddMemberToGroup](ByVal member As Global.NXOpen.Tag, ByVal group As Global.NXOpen.Tag)
            GroupOf(group).AddMember(member)
        End Sub

        Public Sub [AskGroupData](ByVal group As Global.NXOpen.Tag, ByRef members As Global.NXOpen.Tag(), ByRef count As Integer)
            members = GroupOf(group).Members()
            count = members.Length
        End Sub

        ''' <summary>The first group of the object's part that holds it, Tag.Null when none does.</summary>
        Public Sub [AskGroupOfTag](ByVal member As Global.NXOpen.Tag, ByRef group As Global.NXOpen.Tag)
            Dim o As Global.NXOpen.NXObject = UFObj.Live(member)
            Dim p As Global.NXOpen.Part = TryCast(o.OwningPart, Global.NXOpen.Part)
            group = Global.NXOpen.Tag.Null
            If p Is Nothing Then Return
            Dim g As Global.NXOpen.Group = p.ObjectsOf(Of Global.NXOpen.Group)().FirstOrDefault(Function(x) x.Members().Contains(member))
            If g IsNot Nothing Then group = g.Tag
        End Sub

        ''' <summary>Deletes the group; its members stay.</summary>
        Public Sub [UngroupAll](ByVal group As Global.NXOpen.Tag)
            Global.NXOpen.Update.Delete(GroupOf(group))
        End Sub
    End Class

End Namespace
