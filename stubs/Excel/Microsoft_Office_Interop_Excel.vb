' Stand-in for Microsoft Excel (Office interop): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.Microsoft.Office.Interop.Excel

    Partial Public Class [Application]
        Public Property [Visible] As Boolean
        Private _Workbooks As Global.Microsoft.Office.Interop.Excel.Workbooks
        Public Property [Workbooks] As Global.Microsoft.Office.Interop.Excel.Workbooks
            Get
                If _Workbooks Is Nothing Then _Workbooks = New Global.Microsoft.Office.Interop.Excel.Workbooks()
                Return _Workbooks
            End Get
            Set(value As Global.Microsoft.Office.Interop.Excel.Workbooks)
                _Workbooks = value
            End Set
        End Property
    End Class

    Partial Public Class [Borders]
        Public Property [LineStyle] As Global.Microsoft.Office.Interop.Excel.XlLineStyle
    End Class

    Partial Public Class [Range]
        Default Public Property Item(ByVal row As Object, Optional ByVal column As Object = Nothing) As Object
            Get
                Return New Global.Microsoft.Office.Interop.Excel.Range()
            End Get
            Set(value As Object)
            End Set
        End Property
        Public Sub [AutoFit]()
        End Sub
        Public Function [Borders](Optional ByVal a0 As Integer = Nothing) As Global.Microsoft.Office.Interop.Excel.Borders
            Return Nothing
        End Function
        Private _EntireColumn As Global.Microsoft.Office.Interop.Excel.Range
        Public Property [EntireColumn] As Global.Microsoft.Office.Interop.Excel.Range
            Get
                If _EntireColumn Is Nothing Then _EntireColumn = New Global.Microsoft.Office.Interop.Excel.Range()
                Return _EntireColumn
            End Get
            Set(value As Global.Microsoft.Office.Interop.Excel.Range)
                _EntireColumn = value
            End Set
        End Property
        Public Property [Height] As Object
        Public Property [HorizontalAlignment] As Object
        Public Property [Left] As Object
        Public Sub [Merge]()
        End Sub
        Public Property [RowHeight] As Double
        Public Property [Top] As Object
        Public Property [VerticalAlignment] As Object
        Public Property [Width] As Object
    End Class

    Partial Public Class [Shapes]
        Public Sub [AddPicture](Optional ByRef a0 As String = Nothing, Optional ByVal a1 As Global.Microsoft.Office.Core.MsoTriState = Nothing, Optional ByVal a2 As Global.Microsoft.Office.Core.MsoTriState = Nothing, Optional ByVal a3 As Single = Nothing, Optional ByVal a4 As Single = Nothing, Optional ByVal a5 As Single = Nothing, Optional ByVal a6 As Single = Nothing)
        End Sub
    End Class

    Partial Public Class [Workbook]
        Public Function [Worksheets](Optional ByVal a0 As Integer = Nothing) As Global.Microsoft.Office.Interop.Excel.Worksheet
            Return Nothing
        End Function
    End Class

    Partial Public Class [Workbooks]
        Private _Add As Global.Microsoft.Office.Interop.Excel.Workbook
        Public Property [Add] As Global.Microsoft.Office.Interop.Excel.Workbook
            Get
                If _Add Is Nothing Then _Add = New Global.Microsoft.Office.Interop.Excel.Workbook()
                Return _Add
            End Get
            Set(value As Global.Microsoft.Office.Interop.Excel.Workbook)
                _Add = value
            End Set
        End Property
    End Class

    Partial Public Class [Worksheet]
        Public Property [Cells] As Global.Microsoft.Office.Interop.Excel.Range
        Public Function [Range](Optional ByVal a0 As Object = Nothing, Optional ByVal a1 As Object = Nothing) As Global.Microsoft.Office.Interop.Excel.Range
            Return Nothing
        End Function
        Private _Shapes As Global.Microsoft.Office.Interop.Excel.Shapes
        Public Property [Shapes] As Global.Microsoft.Office.Interop.Excel.Shapes
            Get
                If _Shapes Is Nothing Then _Shapes = New Global.Microsoft.Office.Interop.Excel.Shapes()
                Return _Shapes
            End Get
            Set(value As Global.Microsoft.Office.Interop.Excel.Shapes)
                _Shapes = value
            End Set
        End Property
    End Class

    Public Enum [XlHAlign]
        [xlHAlignCenter] = 0
    End Enum

    Public Enum [XlLineStyle]
        [xlContinuous] = 0
        [xlDouble] = 1
    End Enum

End Namespace
