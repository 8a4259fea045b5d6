' Stand-in for Siemens NX (NXOpen .NET API): an expression "name=formula//comment" held by a part.
' Not the real product: a formula is evaluated when it is a number or the name of another expression.

Option Strict Off
Option Explicit On

Imports System.Globalization

Namespace Global.NXOpen

    Partial Public Class [Expression]
        Inherits Global.NXOpen.NXObject

        Public Property [RightHandSide] As String = "0"
        ''' <summary>Stand-in only: the text after "//".</summary>
        Public Property Comment As String = ""

        ''' <summary>The value of the formula; throws when the stand-in cannot evaluate it.</summary>
        Public ReadOnly Property [Value] As Double
            Get
                Return Evaluate(0)
            End Get
        End Property

        Private Function Evaluate(ByVal depth As Integer) As Double
            Dim f As String = RightHandSide.Trim()
            Dim d As Double
            If Double.TryParse(f, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            If depth > 100 Then Throw New NXException("表达式循环引用: " & Name)
            Dim other As Expression = ExpressionCollection.Find(TryCast(OwningPart, Part), f)
            If other Is Nothing Then Throw New NXException("表达式无法计算: " & Name & "=" & RightHandSide)
            Return other.Evaluate(depth + 1)
        End Function

        ''' <summary>"name=formula", with "//comment" when there is one (UFModl.AskExp).</summary>
        Public ReadOnly Property [Equation] As String
            Get
                Return Name & "=" & RightHandSide & If(Comment <> "", "//" & Comment, "")
            End Get
        End Property

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("formula", RightHandSide)
            If Comment <> "" Then w.WriteLine("comment", Comment)
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            Select Case key
                Case "formula" : RightHandSide = PartText.Text(values(0))
                Case "comment" : Comment = PartText.Text(values(0))
                Case Else : Return False
            End Select
            Return True
        End Function

        Protected Friend Overrides Sub ResetCommon()
            MyBase.ResetCommon()
            Comment = ""
        End Sub
    End Class

End Namespace
