' Stand-in for Siemens NX (NXOpen .NET API): the selection manager. Not the real product.
' The dialog lists the work part's objects that fit the masks, or takes an answer queued in StandInDialogs.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Selection]

        Private Shared Function Candidates(ByVal masks As MaskTriple()) As NXObject()
            Dim p As Part = Session.GetSession().Parts.Work
            If p Is Nothing Then Return New NXObject() {}
            ' Shown and selectable: not blanked, on the work layer or an active (selectable) layer.
            Return p.Objects().Where(Function(o) TypeOf o Is DisplayableObject AndAlso Not CType(o, DisplayableObject).IsBlanked AndAlso
                                         p.Layers.GetState(CType(o, DisplayableObject).Layer) <= Layer.LayerManager.ActiveState AndAlso
                                         (masks Is Nothing OrElse masks.Length = 0 OrElse masks.Any(Function(m) o.FitsMask(m)))).ToArray()
        End Function

        ''' <summary>One object, any type: response ObjectSelected, Back or Cancel.</summary>
        Public Function [SelectTaggedObject](ByVal message As String, ByVal title As String, ByVal scope As SelectionScope, ByVal includeFeatures As Boolean, ByVal keepHighlighted As Boolean,
                                             ByRef [object] As TaggedObject, ByRef cursor As Point3d) As Response
            Return SelectTaggedObject(message, title, scope, SelectionAction.ClearAndEnableSpecific, includeFeatures, keepHighlighted, Nothing, [object], cursor)
        End Function

        ''' <summary>One object that fits the masks: response ObjectSelected, Back or Cancel.</summary>
        Public Function [SelectTaggedObject](ByVal message As String, ByVal title As String, ByVal scope As SelectionScope, ByVal action As SelectionAction, ByVal includeFeatures As Boolean, ByVal keepHighlighted As Boolean,
                                             ByVal maskArray As MaskTriple(), ByRef [object] As TaggedObject, ByRef cursor As Point3d) As Response
            Dim a As StandInDialogs.Answer = StandInDialogs.AskSelection(title, message, Candidates(maskArray), False)
            If a.Kind = StandInDialogs.Kind.Cancel Then Return Response.Cancel
            [object] = a.Objects.FirstOrDefault()
            cursor = New Point3d(a.Values(0), a.Values(1), a.Values(2))
            Return CType(a.Response, Response)
        End Function

        ''' <summary>Objects that fit the masks: response Ok, Back or Cancel.</summary>
        Public Function [SelectTaggedObjects](ByVal message As String, ByVal title As String, ByVal scope As SelectionScope, ByVal action As SelectionAction, ByVal includeFeatures As Boolean, ByVal keepHighlighted As Boolean,
                                              ByVal maskArray As MaskTriple(), ByRef objectArray As TaggedObject()) As Response
            Dim a As StandInDialogs.Answer = StandInDialogs.AskSelection(title, message, Candidates(maskArray), True)
            If a.Kind = StandInDialogs.Kind.Cancel Then
                objectArray = New TaggedObject() {}
                Return Response.Cancel
            End If
            objectArray = a.Objects
            If keepHighlighted Then
                For Each d As DisplayableObject In a.Objects.OfType(Of DisplayableObject)()
                    d.Highlight()
                Next
            End If
            Return CType(a.Response, Response)
        End Function

        Partial Public Structure [MaskTriple]
            Public [SolidBodySubtype] As Integer
            Public [Subtype] As Integer
            Public [Type] As Integer
            Public Sub New(ByVal type As Integer, ByVal subtype As Integer, ByVal solidBodySubtype As Integer)
                Me.Type = type : Me.Subtype = subtype : Me.SolidBodySubtype = solidBodySubtype
            End Sub
        End Structure
        Public Enum [Response]
            [Back] = 1
            [Cancel] = 2
            [Ok] = 3
            [ObjectSelected] = 4
            [ObjectSelectedByName] = 5
        End Enum
        ' Mask numbers: UF object types, and Curve for any curve (its subtype a UF curve type, or 0/CurveSegment for any).
        Public Enum [SelectType]
            [SolidBody] = 70
            [Curve] = 10000
        End Enum
        Public Enum [SelectSubtype]
            [All] = 0
            [CurveSegment] = 1
            [Line] = 3
            [SplineCurve] = 9
        End Enum
        Public Enum [SelectSolidBodySubtype]
            [All] = 0
        End Enum
        Public Enum [SelectionAction]
            [ClearAndEnableSpecific] = 0
        End Enum
        Public Enum [SelectionScope]
            [AnyInAssembly] = 0
            [WorkPart] = 1
        End Enum
    End Class

End Namespace
