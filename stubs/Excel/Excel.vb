' Stand-in for Microsoft Excel's interop types (not Excel): a workbook keeps its cell values, row heights, column
' widths, merges, borders and pictures, and writes its cells as a CSV-like text file at every change.
Option Strict Off
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Global.Microsoft.Office.Core
    Public Enum MsoTriState
        msoFalse = 0
        msoCTrue = 1
    End Enum
End Namespace

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignCenter = -4108
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDouble = -4119
    End Enum

    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks()
    End Class

    Public Class Workbooks
        Private count As Integer

        ''' <summary>A new workbook saved as Book&lt;n&gt;.csv in the Excel folder under %TEMP% (the system temp folder where TEMP is unset).</summary>
        Public ReadOnly Property Add As Workbook
            Get
                ' The workbook file is written as soon as the workbook is added, unlike Excel,
                ' which writes nothing until the workbook is saved.
                count += 1
                Dim folder = Path.Combine(If(Environment.GetEnvironmentVariable("TEMP"), Path.GetTempPath()), "Excel")
                Directory.CreateDirectory(folder)
                Return New Workbook(Path.Combine(folder, "Book" & count & ".csv"))
            End Get
        End Property
    End Class

    Public Class Workbook
        Public ReadOnly FileName As String
        Private ReadOnly sheets As New List(Of Worksheet)

        Public Sub New(ByVal file As String)
            FileName = file
            For i = 1 To 3
                sheets.Add(New Worksheet(Me, "Sheet" & i))
            Next
            Save()
        End Sub

        ''' <summary>1-based, as in Excel.</summary>
        Public Function Worksheets(ByVal index As Integer) As Worksheet
            ' Only a 1-based number picks a sheet here, while Excel also takes a sheet name.
            Return sheets(index - 1)
        End Function

        ''' <summary>Writes every sheet: a [name] line, then one line per row of comma-separated quoted cells.</summary>
        Friend Sub Save()
            Dim sb As New StringBuilder()
            For Each s In sheets
                sb.AppendLine("[" & s.Name & "]")
                If s.Values.Count = 0 Then Continue For
                Dim rows = s.Values.Keys.Max(Function(k) k.Item1)
                Dim cols = s.Values.Keys.Max(Function(k) k.Item2)
                For r = 1 To rows
                    Dim cells As New List(Of String)
                    For c = 1 To cols
                        Dim v As Object = Nothing
                        s.Values.TryGetValue(Tuple.Create(r, c), v)
                        cells.Add("""" & Convert.ToString(v, CultureInfo.InvariantCulture).Replace("""", """""") & """")
                    Next
                    sb.AppendLine(String.Join(",", cells))
                Next
                For Each p In s.Pictures
                    sb.AppendLine("# picture " & p)
                Next
            Next
            File.WriteAllText(FileName, sb.ToString(), Encoding.UTF8)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Public ReadOnly Name As String
        Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Friend ReadOnly RowHeights As New Dictionary(Of Integer, Double)
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
        Friend ReadOnly Merged As New List(Of Range)
        Friend ReadOnly Pictures As New List(Of String)
        Friend Const DefaultRowHeight As Double = 15
        Friend Const DefaultColumnWidth As Double = 48

        Friend Sub New(ByVal book As Workbook, ByVal name As String)
            Me.Book = book
            Me.Name = name
        End Sub

        ''' <summary>All the cells; its default property picks one.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        Public Function Range(ByVal cell1 As Object, ByVal cell2 As Object) As Range
            Dim a As Range = cell1, b As Range = cell2
            Return New Range(Me, Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column), Math.Max(a.LastRow, b.LastRow), Math.Max(a.LastColumn, b.LastColumn))
        End Function

        Public ReadOnly Property Shapes As New Shapes(Me)

        Friend Function RowHeight(ByVal r As Integer) As Double
            Dim h As Double
            Return If(RowHeights.TryGetValue(r, h), h, DefaultRowHeight)
        End Function

        Friend Function ColumnWidth(ByVal c As Integer) As Double
            Dim w As Double
            Return If(ColumnWidths.TryGetValue(c, w), w, DefaultColumnWidth)
        End Function
    End Class

    ''' <summary>A rectangle of cells, 1-based and inclusive.</summary>
    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Public ReadOnly Row, Column, LastRow, LastColumn As Integer
        Private ReadOnly bordersByIndex As New Dictionary(Of Integer, Borders)

        Friend Sub New(ByVal s As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            Sheet = s : Row = r1 : Column = c1 : LastRow = r2 : LastColumn = c2
        End Sub

        ''' <summary>The cell at a row and column relative to this range; setting it sets that cell's value.</summary>
        Default Public Property Item(ByVal rowIndex As Object, Optional ByVal columnIndex As Object = Nothing) As Object
            Get
                ' With a single index this picks that row in the first column, while Excel's
                ' Cells(n) counts across the columns first, so Cells(2) is B1 there and A2 here.
                Dim r = Row + CInt(rowIndex) - 1, c = Column + If(columnIndex Is Nothing, 1, CInt(columnIndex)) - 1
                Return New Range(Sheet, r, c, r, c)
            End Get
            Set(value As Object)
                Dim cell As Range = Item(rowIndex, columnIndex)
                cell.Value = value
            End Set
        End Property

        Public Property Value As Object
            Get
                ' Only the top-left cell's value comes back, even for a larger range, whereas
                ' Excel returns a two-dimensional array for a range of several cells.
                Dim v As Object = Nothing
                Sheet.Values.TryGetValue(Tuple.Create(Row, Column), v)
                Return v
            End Get
            Set(v As Object)
                For r = Row To LastRow
                    For c = Column To LastColumn
                        If v Is Nothing Then Sheet.Values.Remove(Tuple.Create(r, c)) Else Sheet.Values(Tuple.Create(r, c)) = v
                    Next
                Next
                Sheet.Book.Save()
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Convert.ToString(Value, CultureInfo.InvariantCulture)
        End Function

        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object

        ''' <summary>The first row's height; setting it sets every row of the range.</summary>
        Public Property RowHeight As Double
            Get
                ' This gives the first row's height even when the rows differ, whereas Excel gives
                ' null then.
                Return Sheet.RowHeight(Row)
            End Get
            Set(value As Double)
                For r = Row To LastRow
                    Sheet.RowHeights(r) = value
                Next
            End Set
        End Property

        Public ReadOnly Property Top As Double
            Get
                Return Enumerable.Range(1, Row - 1).Sum(Function(r) Sheet.RowHeight(r))
            End Get
        End Property

        Public ReadOnly Property Left As Double
            Get
                Return Enumerable.Range(1, Column - 1).Sum(Function(c) Sheet.ColumnWidth(c))
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Return Enumerable.Range(Row, LastRow - Row + 1).Sum(Function(r) Sheet.RowHeight(r))
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Return Enumerable.Range(Column, LastColumn - Column + 1).Sum(Function(c) Sheet.ColumnWidth(c))
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, 1, Column, 1048576, LastColumn)
            End Get
        End Property

        ''' <summary>Fits each column of the range to its longest text (7 points a character, 12 for wide ones).</summary>
        Public Sub AutoFit()
            For Each key In Sheet.Values.Keys.Where(Function(k) k.Item2 >= Column AndAlso k.Item2 <= LastColumn AndAlso k.Item1 >= Row AndAlso k.Item1 <= LastRow).ToList()
                Dim text = Convert.ToString(Sheet.Values(key), CultureInfo.InvariantCulture)
                Dim w = 4 + text.Sum(Function(ch) If(AscW(ch) > 255, 12, 7))
                If w > Sheet.ColumnWidth(key.Item2) Then Sheet.ColumnWidths(key.Item2) = w
            Next
        End Sub

        Public Sub Merge()
            Sheet.Merged.Add(Me)
        End Sub

        Public Function Borders(ByVal index As Integer) As Borders
            If Not bordersByIndex.ContainsKey(index) Then bordersByIndex(index) = New Borders()
            Return bordersByIndex(index)
        End Function
    End Class

    Public Class Borders
        Public Property LineStyle As Object
    End Class

    Public Class Shapes
        Private ReadOnly sheet As Worksheet

        Friend Sub New(ByVal s As Worksheet)
            sheet = s
        End Sub

        Public Sub AddPicture(ByVal fileName As String, ByVal linkToFile As Global.Microsoft.Office.Core.MsoTriState, ByVal saveWithDocument As Global.Microsoft.Office.Core.MsoTriState, ByVal left As Single, ByVal top As Single, ByVal width As Single, ByVal height As Single)
            ' linkToFile and saveWithDocument are ignored and only a text note is kept, whereas
            ' Excel links or embeds the image as they say.
            sheet.Pictures.Add(String.Format(CultureInfo.InvariantCulture, "{0} at {1},{2} size {3}x{4}", fileName, left, top, width, height))
            sheet.Book.Save()
        End Sub
    End Class

End Namespace
