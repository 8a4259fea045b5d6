' Stand-in drawing model shared by the AutoCAD and ZWCAD stand-ins (not either product): a drawing keeps the
' entities, layers, linetypes, text styles and groups the code adds, and writes them as a plain text drawing.
Option Strict On
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace CadStandIn

    ''' <summary>One entity of a plain text drawing: its kind, points, values and drawing properties.</summary>
    Public Class Entity
        Public Kind As String
        Public Points As New List(Of Double())
        Public Values As New List(Of Double)
        Public Text As String = ""
        ''' <summary>
        ''' Handles here are integers counted up from 1 in each drawing, while AutoCAD gives every
        ''' object a hexadecimal string handle.
        ''' </summary>
        Public Handle As Integer
        Private _drawing As Drawing
        Private _layer As String = "0"
        Private _linetype As String = "ByLayer"

        Public Sub New(ByVal kind As String)
            Me.Kind = kind
        End Sub

        ''' <summary>The drawing that holds the entity, Nothing once deleted or before it is added.</summary>
        Public ReadOnly Property Drawing As Drawing
            Get
                Return _drawing
            End Get
        End Property

        ''' <summary>The layer must exist in the drawing, as in the real program.</summary>
        Public Property Layer As String
            Get
                Return _layer
            End Get
            Set(value As String)
                If Drawing IsNot Nothing AndAlso Not Drawing.HasLayer(value) Then Throw New ArgumentException("Layer not found: " & value)
                _layer = value
                Drawing?.Changed()
            End Set
        End Property

        ''' <summary>The linetype must be loaded in the drawing, as in the real program.</summary>
        Public Property Linetype As String
            Get
                Return _linetype
            End Get
            Set(value As String)
                If Drawing IsNot Nothing AndAlso Not Drawing.HasLinetype(value) Then Throw New ArgumentException("Linetype not found: " & value)
                _linetype = value
                Drawing?.Changed()
            End Set
        End Property

        Private _color As Integer = 256, _ltscale As Double = 1, _lweight As Integer = -1, _scale As Double = 1

        ' Every property set is written at once, as the layer and linetype are.
        Public Property Color As Integer
            Get
                Return _color
            End Get
            Set(value As Integer)
                _color = value
                Drawing?.Changed()
            End Set
        End Property

        Public Property LinetypeScale As Double
            Get
                Return _ltscale
            End Get
            Set(value As Double)
                _ltscale = value
                Drawing?.Changed()
            End Set
        End Property

        Public Property Lineweight As Integer
            Get
                Return _lweight
            End Get
            Set(value As Integer)
                ' Any integer is kept, while AutoCAD accepts only its own set of lineweight
                ' values.
                _lweight = value
                Drawing?.Changed()
            End Set
        End Property

        Public Property ScaleFactor As Double
            Get
                Return _scale
            End Get
            Set(value As Double)
                _scale = value
                Drawing?.Changed()
            End Set
        End Property

        Public Sub Delete()
            Drawing?.Remove(Me)
            _drawing = Nothing
        End Sub

        Friend Sub SetDrawing(ByVal d As Drawing)
            _drawing = d
        End Sub

        ''' <summary>
        ''' The copy belongs to no drawing and keeps handle 0 until it is passed to Drawing.Add,
        ''' while AutoCAD's Copy puts the duplicate straight into the same drawing.
        ''' </summary>
        Public Function Copy() As Entity
            Dim e As New Entity(Kind)
            For Each p In Points
                e.Points.Add(CType(p.Clone(), Double()))
            Next
            e.Values.AddRange(Values)
            e.Text = Text
            e._layer = _layer
            e._linetype = _linetype
            e.Color = Color
            e.LinetypeScale = LinetypeScale
            e.Lineweight = Lineweight
            e.ScaleFactor = ScaleFactor
            Return e
        End Function

        Friend Function ToLine() As String
            Dim sb As New StringBuilder()
            sb.Append(Kind).Append(" handle=").Append(Handle).Append(" layer=").Append(Quote(_layer))
            sb.Append(" color=").Append(Color).Append(" linetype=").Append(Quote(_linetype))
            sb.Append(" ltscale=").Append(Num(LinetypeScale)).Append(" lweight=").Append(Lineweight)
            If Kind = "TEXT" Then sb.Append(" scale=").Append(Num(ScaleFactor)).Append(" text=").Append(Quote(Text))
            For Each p In Points
                sb.Append(" pt=").Append(String.Join(",", p.Select(Function(v) Num(v))))
            Next
            If Values.Count > 0 Then sb.Append(" val=").Append(String.Join(",", Values.Select(Function(v) Num(v))))
            Return sb.ToString()
        End Function

        Friend Shared Function Parse(ByVal line As String) As Entity
            Dim fields = SplitFields(line)
            Dim e As New Entity(fields(0))
            For i = 1 To fields.Count - 1
                Dim k = fields(i).Substring(0, fields(i).IndexOf("="c))
                Dim v = fields(i).Substring(k.Length + 1)
                Select Case k
                    Case "handle" : e.Handle = CInt(v)
                    Case "layer" : e._layer = Unquote(v)
                    Case "color" : e.Color = CInt(v)
                    Case "linetype" : e._linetype = Unquote(v)
                    Case "ltscale" : e.LinetypeScale = ToNum(v)
                    Case "lweight" : e.Lineweight = CInt(v)
                    Case "scale" : e.ScaleFactor = ToNum(v)
                    Case "text" : e.Text = Unquote(v)
                    Case "pt" : e.Points.Add(v.Split(","c).Select(Function(s) ToNum(s)).ToArray())
                    Case "val" : e.Values.AddRange(v.Split(","c).Select(Function(s) ToNum(s)))
                End Select
            Next
            Return e
        End Function

        ''' <summary>Moves, scales and rotates (about Z) the entity's points and sizes, for a block insertion.</summary>
        Public Sub Place(ByVal at() As Double, ByVal sx As Double, ByVal sy As Double, ByVal sz As Double, ByVal rot As Double)
            Dim c = Math.Cos(rot), s = Math.Sin(rot)
            Dim isVector = (Kind = "SPLINE")
            For i = 0 To Points.Count - 1
                Dim p = Points(i)
                Dim x = p(0) * sx, y = p(1) * sy, z = p(2) * sz
                Dim tangent = isVector AndAlso i >= Points.Count - 2
                p(0) = x * c - y * s + If(tangent, 0, at(0))
                p(1) = x * s + y * c + If(tangent, 0, at(1))
                p(2) = z + If(tangent, 0, at(2))
            Next
            Select Case Kind
                Case "CIRCLE" : Values(0) *= sx
                Case "ARC" : Values(0) *= sx : Values(1) += rot : Values(2) += rot
                Case "TEXT" : Values(0) *= sy
            End Select
        End Sub
    End Class

    ''' <summary>A named set of entities of one drawing.</summary>
    Public Class EntityGroup
        Public Name As String
        Public ReadOnly Items As New List(Of Entity)
    End Class

    ''' <summary>
    ''' A plain text drawing. Every change is written at once to <see cref="Path"/>, one line per layer, linetype,
    ''' text style, entity and group, so the file always shows what the code has drawn.
    ''' </summary>
    Public Class Drawing
        Public ReadOnly Product As String
        Public ReadOnly Path As String
        Public ReadOnly Entities As New List(Of Entity)
        Public ReadOnly Layers As New List(Of String) From {"0"}
        Public ReadOnly Linetypes As New List(Of String) From {"ByBlock", "ByLayer", "Continuous"}
        Public ReadOnly TextStyles As New List(Of String()) From {New String() {"Standard", "txt", "False", "False", "0", "0"}}
        Public ReadOnly Groups As New List(Of EntityGroup)
        Public ActiveTextStyle As String = "Standard"
        Private nextHandle As Integer = 1
        Private anonymousGroups As Integer = 0
        Private loading As Boolean

        Public Sub New(ByVal product As String, ByVal path As String)
            Me.Product = product
            Me.Path = path
        End Sub

        ''' <summary>The drawing a stand-in application opens: Drawing1 in its own folder under %TEMP% (the system temp folder where TEMP is unset).</summary>
        Public Shared Function NewForProduct(ByVal product As String) As Drawing
            ' The file is written as soon as the drawing is created, unlike the real program,
            ' which writes no drawing file until it is saved.
            Dim folder = IO.Path.Combine(If(Environment.GetEnvironmentVariable("TEMP"), IO.Path.GetTempPath()), product)
            Directory.CreateDirectory(folder)
            Dim d As New Drawing(product, IO.Path.Combine(folder, "Drawing1.txt"))
            d.Changed()
            Return d
        End Function

        Public Function HasLayer(ByVal name As String) As Boolean
            Return Layers.Any(Function(l) String.Equals(l, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function HasLinetype(ByVal name As String) As Boolean
            Return Linetypes.Any(Function(l) String.Equals(l, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub AddLayer(ByVal name As String)
            If Not HasLayer(name) Then Layers.Add(name)
            Changed()
        End Sub

        ''' <summary>Loads a linetype by name from a linetype file; the stand-in knows the names, not the patterns.</summary>
        Public Sub LoadLinetype(ByVal name As String, ByVal fileName As String)
            If HasLinetype(name) Then Throw New ArgumentException("Linetype already loaded: " & name)
            Linetypes.Add(name)
            Changed()
        End Sub

        Public Function AddTextStyle(ByVal name As String) As Integer
            Dim i = TextStyles.FindIndex(Function(t) String.Equals(t(0), name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then
                TextStyles.Add(New String() {name, "txt", "False", "False", "0", "0"})
                i = TextStyles.Count - 1
            End If
            Changed()
            Return i
        End Function

        Public Function AddGroup(ByVal name As String) As EntityGroup
            If name = "*" Then
                anonymousGroups += 1
                name = "*A" & anonymousGroups
            End If
            Dim g As New EntityGroup With {.Name = name}
            Groups.Add(g)
            Changed()
            Return g
        End Function

        Public Function Add(Of T As Entity)(ByVal e As T) As T
            e.SetDrawing(Me)
            e.Handle = nextHandle
            nextHandle += 1
            Entities.Add(e)
            Changed()
            Return e
        End Function

        Public Sub Remove(ByVal e As Entity)
            Entities.Remove(e)
            For Each g In Groups
                g.Items.Remove(e)
            Next
            Changed()
        End Sub

        ''' <summary>The entities of a block file (a drawing in this plain format), placed at a point.</summary>
        Public Shared Function ReadBlock(ByVal fileName As String) As List(Of Entity)
            Dim found As New List(Of Entity)
            For Each line In File.ReadAllLines(fileName, Encoding.UTF8)
                Dim t = line.Trim()
                If t.Length = 0 OrElse t.StartsWith("#") Then Continue For
                Dim kind = t.Split(" "c)(0)
                If kind = "LAYER" OrElse kind = "LINETYPE" OrElse kind = "TEXTSTYLE" OrElse kind = "GROUP" OrElse kind = "ACTIVETEXTSTYLE" Then Continue For
                found.Add(Entity.Parse(t))
            Next
            Return found
        End Function

        ''' <summary>Adds copies of block entities, keeping their layers and linetypes known to this drawing.</summary>
        Public Sub AddExploded(ByVal parts As IEnumerable(Of Entity))
            loading = True
            Try
                For Each p In parts
                    If Not HasLayer(p.Layer) Then Layers.Add(p.Layer)
                    If Not HasLinetype(p.Linetype) Then Linetypes.Add(p.Linetype)
                    Add(p.Copy())
                Next
            Finally
                loading = False
            End Try
            Changed()
        End Sub

        Public Sub Changed()
            If loading OrElse Path Is Nothing Then Return
            Dim sb As New StringBuilder()
            sb.AppendLine("# " & Product & " stand-in drawing (plain text)")
            For Each l In Layers
                sb.AppendLine("LAYER " & Quote(l))
            Next
            For Each l In Linetypes
                sb.AppendLine("LINETYPE " & Quote(l))
            Next
            For Each t In TextStyles
                sb.AppendLine("TEXTSTYLE " & String.Join(" ", t.Select(Function(s) Quote(s))))
            Next
            sb.AppendLine("ACTIVETEXTSTYLE " & Quote(ActiveTextStyle))
            For Each e In Entities
                sb.AppendLine(e.ToLine())
            Next
            For Each g In Groups
                sb.AppendLine("GROUP " & Quote(g.Name) & " " & String.Join(",", g.Items.Select(Function(i) i.Handle.ToString())))
            Next
            File.WriteAllText(Path, sb.ToString(), Encoding.UTF8)
        End Sub
    End Class

    Friend Module Fmt
        Friend Function Num(ByVal v As Double) As String
            Return v.ToString("R", CultureInfo.InvariantCulture)
        End Function

        Friend Function ToNum(ByVal s As String) As Double
            Return Double.Parse(s, CultureInfo.InvariantCulture)
        End Function

        Friend Function Quote(ByVal s As String) As String
            Return """" & s.Replace("""", "'") & """"
        End Function

        Friend Function Unquote(ByVal s As String) As String
            Return s.Trim(""""c)
        End Function

        ''' <summary>Splits on spaces outside double quotes.</summary>
        Friend Function SplitFields(ByVal line As String) As List(Of String)
            Dim result As New List(Of String)
            Dim cur As New StringBuilder()
            Dim inQuote = False
            For Each ch In line
                If ch = """"c Then inQuote = Not inQuote
                If ch = " "c AndAlso Not inQuote Then
                    If cur.Length > 0 Then result.Add(cur.ToString()) : cur.Clear()
                Else
                    cur.Append(ch)
                End If
            Next
            If cur.Length > 0 Then result.Add(cur.ToString())
            Return result
        End Function
    End Module

End Namespace
