Imports System.Reflection
Imports System.Windows.Forms
Imports NXOpen

' The workspace jobs (文件›新建/打开/保存工作空间, templates, batch export and import, link sources) and the font
' library jobs (converting a Windows font, viewing, merging, search paths, libraries from NX curves, flattening
' arc text), started as the program starts them; the draws begin behind the licence check (TakeOutOfBtnNX_Click).
<Collection("ArcText globals")>
Public Class WorkspaceAndFontTests
    Implements IDisposable

    Private ReadOnly ThePart As Part
    Private ReadOnly Main As FormMain
    Private ReadOnly Dir As String = Path.Combine(HostSession.TempFolder, "vfont_" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        ' As the host program: an exception in a window's message handling (Mono's rich text boxes throw while
        ' painting) is written out instead of ending the application.
        AddHandler Application.ThreadException, Sub(s, e) Console.Error.WriteLine(e.Exception.ToString())
    End Sub

    Public Sub New()
        ThePart = OpenPartAsTheHostDoes("vfont_" & Guid.NewGuid().ToString("N") & ".prt")
        RunAnswering(Sub() gate.Main())
        Main = Application.OpenForms.OfType(Of FormMain)().Single()
        Directory.CreateDirectory(Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    Private Shared Function Field(Of T)(ByVal target As Object, ByVal owner As Type, ByVal name As String) As T
        Return CType(owner.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target), T)
    End Function

    ''' <summary>Answers the window of a file dialog (Mono's) with a file name, as a user types it and presses Open/Save.</summary>
    Private Shared Function Answer(ByVal Dialog As FileDialog, ByVal FileName As String) As Func(Of Form, Boolean)
        Return Function(ThisForm)
                   If Field(Of Form)(Dialog, GetType(FileDialog), "form") IsNot ThisForm OrElse Not ThisForm.Visible Then Return False
                   Field(Of ComboBox)(Dialog, GetType(FileDialog), "fileNameComboBox").Text = FileName
                   Field(Of Button)(Dialog, GetType(FileDialog), "openSaveButton").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Runs Work; each message box it shows is answered with the button of that caption (Mono's: Yes, No, OK, Cancel).</summary>
    Private Shared Sub RunChoosing(ByVal Work As Action, ByVal Caption As String)
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToArray()
                                   F.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = Caption).PerformClick()
                               Next
                           End Sub
        T.Start()
        Try
            Work()
        Finally
            T.Dispose()
        End Try
    End Sub

    ''' <summary>Draws the zones (the job behind 绘制's licence check).</summary>
    Private Function Draw() As List(Of String)
        Return RunAnswering(Sub() Invoke(Main, "TakeOutOfBtnNX_Click"))
    End Function

    ''' <summary>The curve records of a glyph in a .flb: its segments ("x1,y1,x2,y2", zero length left out) and its splines (13 values).</summary>
    Private Shared Sub CountGlyph(ByVal Flb As String, ByVal C As Char, ByRef Lines As Integer, ByRef Splines As Integer)
        Dim Inside As Boolean = False
        For Each L As String In File.ReadAllLines(Flb)
            If L = "\" & C Then Inside = True : Continue For
            If L = "$" & C Then Exit For
            If Not Inside Then Continue For
            Dim V() As String = L.Split(","c)
            If V.Length = 4 AndAlso (Val(V(0)) <> Val(V(2)) OrElse Val(V(1)) <> Val(V(3))) Then Lines += 1
            If V.Length = 13 Then Splines += 1
        Next
    End Sub

    Private ReadOnly Property MyFontFlb As String
        Get
            Return Module_NX_CAM.ArcText_Temp_Dir & "\myFont.flb"
        End Get
    End Property

    <Fact>
    Public Sub DrawWithMyFontLibraryDrawsTheLettersOfTheLibrary()
        Main.RtBox1.Text = "AB"
        Main.RdbOutFont1.Checked = True
        RunAnswering(Sub() Invoke(Main, "Label_FA_Click", Nothing, EventArgs.Empty), Answer(Main.OpenFileDialog1, MyFontFlb.Replace("\", "/")))
        Assert.EndsWith("myFont.flb", Main.TextBoxLib1.Text)
        Draw()

        Dim Lines As Integer, Splines As Integer
        CountGlyph(MyFontFlb, "A"c, Lines, Splines)
        CountGlyph(MyFontFlb, "B"c, Lines, Splines)
        Dim Glyph() As Line = ThePart.ObjectsOf(Of Line)().Where(Function(l) l.Name = "").ToArray()
        Assert.True(Splines > 0)
        Assert.Equal(Lines, Glyph.Length)
        Assert.Equal(Splines, ThePart.ObjectsOf(Of Spline)().Length)
        ' The letters stand on the layout circle of the start template, radius 235 about the origin, 10 high.
        Dim Radius As Func(Of Point3d, Double) = Function(p) Math.Sqrt(p.X * p.X + p.Y * p.Y)
        For Each l As Line In Glyph
            Assert.InRange(Radius(l.StartPoint), 228.0, 242.0)
        Next
        For Each s As Spline In ThePart.ObjectsOf(Of Spline)()
            Assert.InRange(Radius(New Point3d(s.ThruPoints(0).point(0), s.ThruPoints(0).point(1), 0)), 228.0, 242.0)
        Next
    End Sub
    <Fact>
    Public Sub WorkspaceOfThreeZonesSavedAndOpenedComesBackWithTextFontsAndParameters()
        Dim Source As String = Path.Combine(Dir, "three.rtf")
        Dim BigFont As New Drawing.Font(Main.RtBox2.Font.FontFamily, 15.0F, Drawing.FontStyle.Bold)
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = "ABC"
        Main.TextBoxH1.Text = "12"
        Main.RtBox2_GotFocus(Nothing, Nothing)
        Main.RtBox2.Text = "DEF"
        Main.RtBox2.SelectAll()
        Main.RtBox2.SelectionFont = BigFont
        Main.TextBoxH1.Text = "8"
        Main.TextBoxRadius.Text = "300"
        Main.RtBox3_GotFocus(Nothing, Nothing)
        Main.RtBox3.Text = "GHI"
        Main.RdbOutFont1.Checked = True
        RunAnswering(Sub() Invoke(Main, "Label_FA_Click", Nothing, EventArgs.Empty), Answer(Main.OpenFileDialog1, MyFontFlb.Replace("\", "/")))
        Main.RtBox1_GotFocus(Nothing, Nothing)
        RunAnswering(Sub() Main.SaveToolStripMenuItem.PerformClick(), Answer(Main.SaveFileDialog1, Source))
        Assert.True(File.Exists(Source) And File.Exists(Source & "2") And File.Exists(Source & "3") And File.Exists(Path.Combine(Dir, "three.txt")))

        RunChoosing(Sub() Main.NewToolStripMenuItem.PerformClick(), "No")
        Assert.Equal("", Main.RtBox1.Text & Main.RtBox2.Text & Main.RtBox3.Text)
        RunAnswering(Sub() Main.OpenToolStripMenuItem.PerformClick(), Answer(Main.OpenFileDialog1, Source))

        Assert.Equal("ABC", Main.RtBox1.Text.TrimEnd())
        Assert.Equal("12", Main.TextBoxH1.Text)
        Main.RtBox2_GotFocus(Nothing, Nothing)
        Assert.Equal("DEF", Main.RtBox2.Text.TrimEnd())
        Main.RtBox2.Select(1, 1)
        Assert.Equal(15.0F, Main.RtBox2.SelectionFont.Size)
        Assert.True(Main.RtBox2.SelectionFont.Bold)
        Assert.Equal("8", Main.TextBoxH1.Text)
        Assert.Equal("300", Main.TextBoxRadius.Text)
        Main.RtBox3_GotFocus(Nothing, Nothing)
        Assert.Equal("GHI", Main.RtBox3.Text.TrimEnd())
        Assert.True(Main.RdbOutFont1.Checked)
        Assert.EndsWith("myFont.flb", Main.TextBoxLib1.Text)
    End Sub

    <Fact>
    Public Sub NewWorkspaceLoadsTheStartTemplateSavedFromTheMenu()
        Dim Template As String = Module_NX_CAM.IniFilePath & "\inifile\start"
        Dim Kept As New Dictionary(Of String, Byte())
        For Each Ext As String In {".rtf", ".txt"}.Concat(Enumerable.Range(2, 9).Select(Function(n) ".rtf" & n))
            Kept(Template & Ext) = File.ReadAllBytes(Template & Ext)
        Next
        Try
            Main.RtBox1_GotFocus(Nothing, Nothing)
            Main.RtBox1.Text = "TPL"
            Main.TextBoxH1.Text = "7"
            Main.SetAllTempleteToolStripMenuItem.PerformClick()
            Main.RtBox1.Text = "other"
            Main.TextBoxH1.Text = "3"
            RunChoosing(Sub() Main.NewToolStripMenuItem.PerformClick(), "No")
            Assert.Equal("TPL", Main.RtBox1.Text.TrimEnd())
            Assert.Equal("7", Main.TextBoxH1.Text)
            Assert.EndsWith("新建源文件.rtf", gate.TheMainSourcePath)
        Finally
            For Each kv In Kept
                File.WriteAllBytes(kv.Key, kv.Value)
            Next
        End Try
    End Sub
    ''' <summary>Types Text into zone 1 as characters of class 1 (一类字), in the zone's Windows font.</summary>
    Private Sub TypeClass1(ByVal Text As String)
        Main.RtBox1_GotFocus(Nothing, Nothing)
        Main.RtBox1.Text = Text
        Main.RtBox1.SelectAll()
        Main.RdBFont1_Click(Nothing, Nothing)
    End Sub

    Private Shared Function RtfText(ByVal FileName As String) As String
        Using Box As New RichTextBox
            Box.LoadFile(FileName, RichTextBoxStreamType.RichText)
            Return Box.Text.TrimEnd()
        End Using
    End Function

    <Fact>
    Public Sub BatchExportWritesOneSourceFilePerTextBlock()
        Main.LinkTextToolStripMenuItem.PerformClick()
        TypeClass1("AB")
        Draw()
        TypeClass1("CD")
        RunAnswering(Sub() Main.CopyArcTextUseByOtherModel())
        Dim Blocks() As Group = ThePart.ObjectsOf(Of Group)()
        Assert.Equal(2, Blocks.Length)

        Dim Browser As FolderBrowserDialog = Main.FolderBrowserDialog1
        RunAnswering(Sub() Main.ExportSourceToolStripMenuItem.PerformClick(),
                     Function(f)
                         If Field(Of Form)(Browser, GetType(FolderBrowserDialog), "form") IsNot f OrElse Not f.Visible Then Return False
                         GetType(FolderBrowserDialog).GetField("selectedPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Browser, Dir)
                         f.DialogResult = DialogResult.OK
                         Return True
                     End Function)
        Dim Sources() As String = Directory.GetFiles(Dir, "*.rtf")
        Assert.Equal(Blocks.Select(Function(g) g.Name & ".rtf").OrderBy(Function(n) n), Sources.Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n))
        Assert.Equal({"AB", "CD"}, Sources.Select(AddressOf RtfText).OrderBy(Function(t) t))
        Assert.True(Sources.All(Function(f) File.Exists(Path.ChangeExtension(f, ".txt"))))
    End Sub

    <Fact>
    Public Sub LinkedDrawSavesItsSourceBesideThePart()
        Comput.AutoSaveSourceFile = True
        Try
            Main.LinkTextToolStripMenuItem.PerformClick()
            TypeClass1("XY")
            Draw()
            Dim Stamp As String = ThePart.ObjectsOf(Of Group)().Single().Name.Substring(0, 14)
            Dim Source As String = Path.Combine(Path.GetDirectoryName(ThePart.FullPath), "源文件", Stamp & ".rtf")
            Assert.Equal("XY", RtfText(Source))
            Assert.Contains("*主文件：", File.ReadAllText(Path.ChangeExtension(Source, ".txt")))
        Finally
            Comput.AutoSaveSourceFile = False
        End Try
    End Sub
End Class
