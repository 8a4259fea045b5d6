' Stand-in for Siemens NX (NXOpen .NET API): the part base class. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [BasePart]
        Inherits Global.NXOpen.NXObject

        Public Property [FullPath] As String = ""

        ''' <summary>The file name without folder and extension.</summary>
        Public ReadOnly Property [Leaf] As String
            Get
                Return System.IO.Path.GetFileNameWithoutExtension(If(FullPath, ""))
            End Get
        End Property

        Private _ScRuleFactory As Global.NXOpen.ScRuleFactory
        Public Property [ScRuleFactory] As Global.NXOpen.ScRuleFactory
            Get
                If _ScRuleFactory Is Nothing Then _ScRuleFactory = New Global.NXOpen.ScRuleFactory()
                Return _ScRuleFactory
            End Get
            Set(value As Global.NXOpen.ScRuleFactory)
                _ScRuleFactory = value
            End Set
        End Property
    End Class

End Namespace
