' Stand-in for Siemens NX: the stand-in's own plain text part file (not NX's .prt format).
'
'   part <full path>
'   worklayer <n>            layer <n> <status>       wcs <tag>
'   attr S|I <title> <value> (the part's own attributes)
'   object <TypeName> <tag>
'   <key> <value> ...        (common lines, then the class's own lines)
'   end
' Values are single tokens separated by one space: text is escaped (\s space, \n, \r, \t, \\, \e empty),
' numbers are invariant culture, tags are integers.

Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Global.NXOpen

    Public NotInheritable Class PartText
        Private Shared ReadOnly Readers As New Dictionary(Of String, Func(Of NXObject))

        ''' <summary>Lets a class that has no parameterless constructor be read: factory returns an empty object.</summary>
        Public Shared Sub RegisterReader(ByVal typeName As String, ByVal factory As Func(Of NXObject))
            SyncLock Readers
                Readers(typeName) = factory
            End SyncLock
        End Sub

        Public Shared Function TypeName(ByVal o As NXObject) As String
            Dim n As String = o.GetType().FullName
            If n.StartsWith("NXOpen.") Then n = n.Substring(7)
            Return n
        End Function

        Friend Shared Function CreateObject(ByVal typeName As String) As NXObject
            Dim f As Func(Of NXObject) = Nothing
            SyncLock Readers
                Readers.TryGetValue(typeName, f)
            End SyncLock
            If f IsNot Nothing Then Return f()
            Dim t As Type = GetType(NXObject).Assembly.GetType("NXOpen." & typeName)
            If t Is Nothing Then Throw New NXException("部件文件中的对象类型未知: " & typeName)
            Return CType(Activator.CreateInstance(t, True), NXObject)
        End Function

        Public Shared Function Escape(ByVal s As String) As String
            If s Is Nothing OrElse s = "" Then Return "\e"
            Dim b As New StringBuilder
            For Each c As Char In s
                Select Case c
                    Case "\"c : b.Append("\\")
                    Case " "c : b.Append("\s")
                    Case ControlChars.Lf : b.Append("\n")
                    Case ControlChars.Cr : b.Append("\r")
                    Case ControlChars.Tab : b.Append("\t")
                    Case Else : b.Append(c)
                End Select
            Next
            Return b.ToString()
        End Function

        ''' <summary>The text of an escaped token.</summary>
        Public Shared Function Text(ByVal token As String) As String
            If token = "\e" Then Return ""
            If token.IndexOf("\"c) < 0 Then Return token
            Dim b As New StringBuilder
            Dim i As Integer = 0
            While i < token.Length
                Dim c As Char = token(i)
                If c = "\"c AndAlso i + 1 < token.Length Then
                    i += 1
                    Select Case token(i)
                        Case "s"c : b.Append(" "c)
                        Case "n"c : b.Append(ControlChars.Lf)
                        Case "r"c : b.Append(ControlChars.Cr)
                        Case "t"c : b.Append(ControlChars.Tab)
                        Case Else : b.Append(token(i))
                    End Select
                Else
                    b.Append(c)
                End If
                i += 1
            End While
            Return b.ToString()
        End Function

        Public Shared Function Number(ByVal token As String) As Double
            Return Double.Parse(token, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Doubles of values(start) .. values(start + count - 1).</summary>
        Public Shared Function Numbers(ByVal values As String(), ByVal start As Integer, ByVal count As Integer) As Double()
            Dim d(count - 1) As Double
            For i As Integer = 0 To count - 1
                d(i) = Number(values(start + i))
            Next
            Return d
        End Function

        Public Shared Function Token(ByVal v As Object) As String
            If v Is Nothing Then Return "\e"
            If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
            If TypeOf v Is Single Then Return CSng(v).ToString("R", CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
            If TypeOf v Is Tag Then Return CInt(v).ToString(CultureInfo.InvariantCulture)
            If TypeOf v Is [Enum] Then Return Convert.ToInt32(v).ToString(CultureInfo.InvariantCulture)
            If TypeOf v Is String Then Return Escape(CStr(v))
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        ' ---- whole parts ----
        Public Shared Sub Write(ByVal p As Part, ByVal tw As TextWriter)
            Dim w As New PartTextWriter(tw)
            p.WriteHeader(w)
            For Each o As NXObject In p.Objects
                WriteObject(o, w)
            Next
        End Sub

        Public Shared Sub WriteObject(ByVal o As NXObject, ByVal w As PartTextWriter)
            w.WriteLine("object", TypeName(o), o.Tag)
            o.WriteCommon(w)
            o.WriteGeometry(w)
            w.WriteLine("end")
        End Sub

        Public Shared Function ToText(ByVal p As Part) As String
            Dim sw As New StringWriter(CultureInfo.InvariantCulture)
            Write(p, sw)
            Return sw.ToString()
        End Function

        ''' <summary>Reads a part written by Write into the new (empty) part p.</summary>
        Public Shared Sub Read(ByVal p As Part, ByVal tr As TextReader)
            Dim r As New PartTextReader
            Dim header As New List(Of String())
            Dim blocks As New List(Of KeyValuePair(Of String(), List(Of String())))
            Dim current As List(Of String()) = Nothing
            Dim line As String = tr.ReadLine()
            While line IsNot Nothing
                line = line.Trim()
                If line <> "" AndAlso Not line.StartsWith("#") Then
                    Dim parts As String() = line.Split(" "c)
                    If parts(0) = "object" Then
                        current = New List(Of String())
                        blocks.Add(New KeyValuePair(Of String(), List(Of String()))(parts, current))
                    ElseIf parts(0) = "end" Then
                        current = Nothing
                    ElseIf current IsNot Nothing Then
                        current.Add(parts)
                    Else
                        header.Add(parts)
                    End If
                End If
                line = tr.ReadLine()
            End While
            ' First pass: create every object under its saved tag where that tag is free; the objects
            ' made on the way (an object's own parts) get tags above the file's.
            TaggedObject.ReserveTags(blocks.Select(Function(b) CInt(b.Key(2))).DefaultIfEmpty(0).Max())
            Dim objects As New List(Of NXObject)
            For Each b As KeyValuePair(Of String(), List(Of String())) In blocks
                Dim fileTag As Integer = CInt(b.Key(2))
                TaggedObject.PendingTag = CType(fileTag, Tag)
                Dim o As NXObject
                Try
                    o = CreateObject(b.Key(1))
                Finally
                    TaggedObject.PendingTag = Tag.Null
                End Try
                r.Map(fileTag) = o.Tag
                p.AddObject(o)
                objects.Add(o)
            Next
            ' Second pass: the lines, now that every tag an object names is known.
            For Each h As String() In header
                p.ReadHeader(h(0), h.Skip(1).ToArray(), r)
            Next
            For i As Integer = 0 To blocks.Count - 1
                ApplyLines(objects(i), blocks(i).Value, r)
            Next
        End Sub

        Friend Shared Sub ApplyLines(ByVal o As NXObject, ByVal lines As IEnumerable(Of String()), ByVal r As PartTextReader)
            For Each l As String() In lines
                Dim values As String() = l.Skip(1).ToArray()
                If Not o.ReadCommon(l(0), values, r) Then o.ReadGeometry(l(0), values, r)
            Next
        End Sub

        Public Shared Function ReadFile(ByVal path As String) As Part
            Dim p As New Part
            Using sr As New StreamReader(path, Encoding.UTF8)
                Read(p, sr)
            End Using
            p.FullPath = System.IO.Path.GetFullPath(path)
            Return p
        End Function

        Public Shared Sub WriteFile(ByVal p As Part, ByVal path As String)
            Using sw As New StreamWriter(path, False, New UTF8Encoding(False))
                Write(p, sw)
            End Using
        End Sub
    End Class

    ''' <summary>Writes lines of space-separated tokens (see PartText.Token).</summary>
    Public NotInheritable Class PartTextWriter
        Private ReadOnly tw As TextWriter
        Public Sub New(ByVal tw As TextWriter)
            Me.tw = tw
        End Sub
        Public Sub WriteLine(ByVal key As String, ByVal ParamArray values As Object())
            Dim b As New StringBuilder(key)
            For Each v As Object In values
                If TypeOf v Is Double() Then
                    For Each d As Double In CType(v, Double())
                        b.Append(" "c).Append(PartText.Token(d))
                    Next
                ElseIf TypeOf v Is Tag() Then
                    For Each t As Tag In CType(v, Tag())
                        b.Append(" "c).Append(PartText.Token(t))
                    Next
                Else
                    b.Append(" "c).Append(PartText.Token(v))
                End If
            Next
            tw.WriteLine(b.ToString())
        End Sub
    End Class

    ''' <summary>Reading context: maps the tags written in the file to the live tags.</summary>
    Public NotInheritable Class PartTextReader
        Friend ReadOnly Map As New Dictionary(Of Integer, Tag)
        Public Function ToTag(ByVal token As String) As Tag
            Dim n As Integer = CInt(token)
            If n = 0 Then Return Tag.Null
            Dim t As Tag
            If Map.TryGetValue(n, t) Then Return t
            Return CType(n, Tag)
        End Function
    End Class

End Namespace
