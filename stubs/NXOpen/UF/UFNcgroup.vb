' Stand-in for Siemens NX (NXOpen.UF): CAM groups and their members, answered from the part's CAM objects. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.CAM

Namespace Global.NXOpen.UF

    Partial Public Class [UFNcgroup]

        Private Shared Function Grp(ByVal t As Global.NXOpen.Tag) As NCGroup
            Dim g = TryCast(Global.NXOpen.TaggedObject.Find(t), NCGroup)
            If g Is Nothing Then Throw New Global.NXOpen.NXException("不是 CAM 组: " & CInt(t))
            Return g
        End Function
        Private Shared Function Obj(ByVal t As Global.NXOpen.Tag) As CAMObject
            Dim o = TryCast(Global.NXOpen.TaggedObject.Find(t), CAMObject)
            If o Is Nothing Then Throw New Global.NXOpen.NXException("不是 CAM 对象: " & CInt(t))
            Return o
        End Function

        Public Sub [IsGroup](ByVal obj As Global.NXOpen.Tag, ByRef answer As Boolean)
            answer = TypeOf Global.NXOpen.TaggedObject.Find(obj) Is NCGroup
        End Sub
        Public Sub [AcceptMember](ByVal group As Global.NXOpen.Tag, ByVal member As Global.NXOpen.Tag)
            Dim reason As String = Nothing
            Dim g = Grp(group), o = Obj(member)
            If Not g.CanAccept(o, reason) Then Throw New Global.NXOpen.NXException(reason)
            g.Accept(o)
        End Sub
        Public Sub [CanAcceptMember](ByVal group As Global.NXOpen.Tag, ByVal member As Global.NXOpen.Tag, ByRef answer As Boolean, ByRef reason As String)
            Dim g = TryCast(Global.NXOpen.TaggedObject.Find(group), NCGroup)
            Dim o = TryCast(Global.NXOpen.TaggedObject.Find(member), CAMObject)
            If g Is Nothing Then answer = False : reason = "不是 CAM 组" : Return
            answer = g.CanAccept(o, reason)
        End Sub
        ''' <summary>Puts member into group before or after the anchor member.</summary>
        Public Sub [InsertMember](ByVal group As Global.NXOpen.Tag, ByVal member As Global.NXOpen.Tag, ByVal anchor As Global.NXOpen.Tag, ByVal position As Global.NXOpen.UF.UFNcgroup.Position)
            Grp(group).Accept(Obj(member), anchor, position = Position.Before)
        End Sub
        Public Sub [AskMemberList](ByVal group As Global.NXOpen.Tag, ByRef count As Integer, ByRef members As Global.NXOpen.Tag())
            members = Grp(group).GetMembers().Select(Function(m) m.Tag).ToArray()
            count = members.Length
        End Sub
        Public Sub [AskMemberInList](ByVal group As Global.NXOpen.Tag, ByVal index As Integer, ByRef member As Global.NXOpen.Tag)
            Dim ms = Grp(group).GetMembers()
            If index < 0 OrElse index >= ms.Length Then Throw New Global.NXOpen.NXException("成员序号超出范围: " & index)
            member = ms(index).Tag
        End Sub
        Public Sub [IsAMember](ByVal group As Global.NXOpen.Tag, ByVal member As Global.NXOpen.Tag, ByRef answer As Boolean, ByRef index As Integer)
            Dim ms = Grp(group).GetMembers().Select(Function(m) m.Tag).ToList()
            index = ms.IndexOf(member)
            answer = index >= 0
        End Sub
        ''' <summary>The root of the view the object's group lives in (for an operation, the program view).</summary>
        Public Sub [AskRootOfObject](ByVal obj As Global.NXOpen.Tag, ByRef root As Global.NXOpen.Tag)
            Dim o As CAMObject = Me.Obj(obj)
            Dim v = If(o.Kind = "OPERATION", CAMSetup.View.ProgramOrder, o.HomeView)
            Dim cur As CAMObject = o
            While cur.ParentIn(v) IsNot Nothing
                cur = cur.ParentIn(v)
            End While
            root = cur.Tag
        End Sub
        Public Enum [Position]
            [After] = 0
            [Before] = 1
        End Enum
    End Class

End Namespace
