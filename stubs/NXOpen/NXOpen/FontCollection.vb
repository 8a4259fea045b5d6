' Stand-in for Siemens NX (NXOpen .NET API): the part's font table. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [FontCollection]
        Inherits Global.NXOpen.TaggedObject
        Private ReadOnly Fonts As New List(Of String)

        ''' <summary>The font's index in the part (1-based), adding it when it is new.</summary>
        Public Function [AddFont](ByVal name As String, ByVal type As Global.NXOpen.FontCollection.Type) As Integer
            Dim i As Integer = Fonts.FindIndex(Function(f) String.Equals(f, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Fonts.Add(name) : i = Fonts.Count - 1
            Return i + 1
        End Function
        Public Enum [Type]
            [Standard] = 0
        End Enum
    End Class

End Namespace
