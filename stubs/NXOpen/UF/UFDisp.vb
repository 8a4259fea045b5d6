' Stand-in for Siemens NX (NXOpen.UF): display calls. Not the real product: temporary display and refresh
' draw nothing here; colours come from a fixed palette; highlight is kept as the object's flag.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFDisp]
        ' The fixed palette: 216 colours, a 6x6x6 cube of levels 0, 0.2 .. 1; index 1 is white, 216 black.
        Public Const PaletteSize As Integer = 216

        ''' <summary>Stand-in only: the RGB (0..1) of a palette index.</summary>
        Public Shared Function PaletteColor(ByVal index As Integer) As Double()
            If index < 1 OrElse index > PaletteSize Then Throw New Global.NXOpen.NXException("颜色号无效: " & index)
            Dim k As Integer = PaletteSize - index
            Return New Double() {(k \ 36) / 5.0, ((k \ 6) Mod 6) / 5.0, (k Mod 6) / 5.0}
        End Function

        ''' <summary>The palette index nearest to an RGB colour (0..1); the lowest index wins a tie.</summary>
        Public Sub [AskClosestColor](ByVal colorModel As Integer, ByRef values As Double(), ByVal method As Integer, ByRef colorIndex As Integer)
            ' The colorModel and method arguments are ignored here: values are always read as RGB
            ' and compared by squared Euclidean distance, unlike NX, which reads them in the given
            ' colour model and matches by the given method.
            Dim best As Double = Double.MaxValue
            For i As Integer = 1 To PaletteSize
                Dim c As Double() = PaletteColor(i)
                Dim d As Double = (c(0) - values(0)) ^ 2 + (c(1) - values(1)) ^ 2 + (c(2) - values(2)) ^ 2
                If d < best Then best = d : colorIndex = i
            Next
        End Sub

        ''' <summary>
        ''' The colorModel argument is ignored, so values always come back as RGB. The name is
        ''' always COLOR followed by the index, unlike NX, which answers in the requested model and
        ''' gives the colour table's own name.
        ''' </summary>
        Public Sub [AskColor](ByVal colorIndex As Integer, ByVal colorModel As Integer, ByRef colorName As String, ByRef values As Double())
            Dim c As Double() = PaletteColor(colorIndex)
            If values Is Nothing OrElse values.Length < 3 Then values = New Double(2) {}
            values(0) = c(0) : values(1) = c(1) : values(2) = c(2)
            colorName = "COLOR" & colorIndex
        End Sub

        Public Sub [SetHighlight](ByVal objectTag As Global.NXOpen.Tag, ByVal highlight As Integer)
            Dim d As Global.NXOpen.DisplayableObject = TryCast(UFObj.Live(objectTag), Global.NXOpen.DisplayableObject)
            If d Is Nothing Then Return
            If highlight <> 0 Then d.Highlight() Else d.Unhighlight()
        End Sub
        Public Sub [Conehead](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Integer = Nothing)
        End Sub
        Public Sub [DisplayTemporaryArc](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Double = Nothing, Optional ByVal a4 As Double = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double = Nothing, Optional ByRef a7 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [DisplayTemporaryLine](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [DisplayTemporaryPoint](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFObj.DispProps = Nothing, Optional ByVal a4 As Global.NXOpen.UF.UFDisp.PolyMarker = Nothing)
        End Sub
        Public Sub [DisplayTemporaryText](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByVal a2 As String = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByVal a4 As Global.NXOpen.UF.UFDisp.TextRef = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFObj.DispProps = Nothing, Optional ByVal a6 As Double = Nothing, Optional ByVal a7 As Integer = Nothing)
        End Sub
        Public Sub [LabeledConehead](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByVal a4 As String = Nothing)
        End Sub
        Public Sub [Refresh]()
        End Sub
        Public Enum [PolyMarker]
            [Asterisk] = 0
            [Plus] = 1
            [YinYang] = 2
        End Enum
        Public Enum [TextRef]
            [Bottomleft] = 0
            [Middlecenter] = 1
            [Topright] = 2
        End Enum
        Public Enum [ViewType]
            [UseActivePlus] = 0
            [UseViewTag] = 1
            [UseWorkView] = 2
            [ViewOfLastCycle] = 3
        End Enum
    End Class

End Namespace
