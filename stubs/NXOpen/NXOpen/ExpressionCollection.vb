' Stand-in for Siemens NX (NXOpen .NET API): the part's expressions. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ExpressionCollection]
        Inherits Global.NXOpen.TaggedObject

        ''' <summary>The expression of that name (names are case sensitive); throws when there is none, as NX does.</summary>
        Public Function [FindObject](ByVal journalIdentifier As String) As Global.NXOpen.Expression
            Dim e As Expression = Find(OwnerPart, journalIdentifier)
            If e Is Nothing Then Throw New NXException("找不到表达式: " & journalIdentifier)
            Return e
        End Function

        Friend Shared Function Find(ByVal p As Part, ByVal name As String) As Expression
            If p Is Nothing OrElse name Is Nothing Then Return Nothing
            name = name.Trim()
            Return p.ObjectsOf(Of Expression)().FirstOrDefault(Function(e) e.Name = name)
        End Function

        ''' <summary>Splits "name=formula//comment" (comment Nothing without "//"); a missing name or formula throws.</summary>
        Friend Shared Sub Parse(ByVal text As String, ByRef name As String, ByRef formula As String, ByRef comment As String)
            If text Is Nothing Then Throw New NXException("表达式为空")
            comment = Nothing
            Dim c As Integer = text.IndexOf("//", StringComparison.Ordinal)
            If c >= 0 Then
                comment = text.Substring(c + 2).Trim()
                text = text.Substring(0, c)
            End If
            Dim eq As Integer = text.IndexOf("="c)
            If eq <= 0 Then Throw New NXException("表达式语法错误: " & text)
            name = text.Substring(0, eq).Trim()
            formula = text.Substring(eq + 1).Trim()
            If formula = "" OrElse Not IsName(name) Then Throw New NXException("表达式语法错误: " & text)
        End Sub

        Private Shared Function IsName(ByVal s As String) As Boolean
            If s = "" OrElse Not (Char.IsLetter(s(0)) OrElse s(0) = "_"c) Then Return False
            Return s.All(Function(ch) Char.IsLetterOrDigit(ch) OrElse ch = "_"c)
        End Function
    End Class

End Namespace
