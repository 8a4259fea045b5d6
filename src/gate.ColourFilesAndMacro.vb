' Saves two sets of colour settings to plain text files and loads them back, and runs a macro file
' if it exists. The custom set is a list of "Key/value" lines such as "FillColorRgb_1/0.40015".
' ReadCostomColorFile loads built-in defaults into module-level RGB arrays and integer labels,
' then overrides them from matching lines, and SaveCostomColorFile writes every key the reader
' recognises in the same form. The palette set is the TheKnownColor table: ReadIniColorFile resets
' it through SetDefaultColor and then fills entries in order from consecutive R, G, B lines, while
' SaveIniColorFile writes entries 0 to 15 as bare numbers. Both writers format numbers with the
' invariant culture, which matches the period that Val expects when it reads them back.
Option Strict Off
Imports System

Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Module gate


    ''' <summary>
    ''' Defaults are assigned before reading, so any key missing from the file keeps a known value.
    ''' The TextOutSide, TextInside and TextOpen RGB arrays and the OutSide, Inside and Open labels
    ''' get no default here and keep whatever they held before the call. Every line is tested
    ''' against every key, so when a key appears more than once the last occurrence wins, and lines
    ''' that match no key are ignored.
    ''' </summary>
    Public Sub ReadCostomColorFile(ByVal ThisFile As String)
        Dim theString As String
        Dim theValue As String


        Dim Stream As IO.StreamReader = Nothing
        ' The reader uses the system default encoding, the same encoding SaveCostomColorFile
        ' writes with.
        Stream = New IO.StreamReader(ThisFile, System.Text.Encoding.Default)
        ' Default components are fractions between 0 and 1. TextColorRgb equals TheKnownColor(7)
        ' from SetDefaultColor, CenLineColorRgb equals entry 12, BoundaryColorRgb equals entry 5,
        ' Text3DColorRgb equals entry 13, and the 0.40015 grey equals entry 14.
        TextColorRgb(0) = 0.368658
        TextColorRgb(1) = 0.4745098
        TextColorRgb(2) = 0.1262837

        CenLineColorRgb(0) = 0.5490196
        CenLineColorRgb(1) = 0.0078431
        CenLineColorRgb(2) = 0.0745098


        FillColorRgb(0) = 0.40015
        FillColorRgb(1) = 0.40015
        FillColorRgb(2) = 0.40015

        BoundaryColorRgb(0) = 0.7490196
        BoundaryColorRgb(1) = 0.6823529
        BoundaryColorRgb(2) = 0.1764706

        Text3DColorRgb(0) = 0.6627451
        Text3DColorRgb(1) = 0.8901961
        Text3DColorRgb(2) = 0.0

        SinkHoleColorRgb(0) = 0.40015
        SinkHoleColorRgb(1) = 0.40015
        SinkHoleColorRgb(2) = 0.40015

        HoleColorRgb(0) = 0.40015
        HoleColorRgb(1) = 0.40015
        HoleColorRgb(2) = 0.40015

        MHoleColorRgb(0) = 0.40015
        MHoleColorRgb(1) = 0.40015
        MHoleColorRgb(2) = 0.40015

        VentHoleColorRgb(0) = 0.40015
        VentHoleColorRgb(1) = 0.40015
        VentHoleColorRgb(2) = 0.40015

        VentLineColorRgb(0) = 0.40015
        VentLineColorRgb(1) = 0.40015
        VentLineColorRgb(2) = 0.40015

        ' Each default label is one above the index of the TheKnownColor entry that holds the same
        ' RGB default. TextColorLabel 8 pairs with entry 7, CenLineColorLabel 13 with entry 12,
        ' BoundaryColorLabel 6 with entry 5, Text3DColorLabel 14 with entry 13, and each 15 with
        ' the grey entry 14.
        TextColorLabel = 8
        CenLineColorLabel = 13
        FillColorLabel = 15
        BoundaryColorLabel = 6
        Text3DColorLabel = 14
        SinkHoleColorLabel = 15
        HoleColorLabel = 15
        MHoleColorLabel = 15
        VentHoleColorLabel = 15
        VentLineColorLabel = 15

        ' An empty file skips the loop entirely, leaving only the defaults set above.
        While (Stream.EndOfStream <> True)
            theString = Stream.ReadLine
            ' Everything after the first slash is the value. For "FillColorRgb_1/0.40015" the
            ' slash is at index 14 and theValue is "0.40015". A line with no slash gives IndexOf
            ' -1, so Substring(0) returns the whole line; a blank line therefore yields an empty
            ' value and matches no key.
            theValue = theString.Substring(theString.IndexOf("/") + 1)

            ' Keys are found anywhere in the line with IndexOf. Val reads the leading number using
            ' a period as the decimal separator and returns 0 when the value does not start with a
            ' number, so "TextColorRgb_0/0.5" sets component 0 to 0.5.
            If (theString.IndexOf("TextColorRgb_0/") >= 0) Then
                TextColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("TextColorRgb_1/") >= 0) Then
                TextColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("TextColorRgb_2/") >= 0) Then
                TextColorRgb(2) = Val(theValue)
            End If

            If (theString.IndexOf("CenLineColorRgb_0/") >= 0) Then
                CenLineColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("CenLineColorRgb_1/") >= 0) Then
                CenLineColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("CenLineColorRgb_2/") >= 0) Then
                CenLineColorRgb(2) = Val(theValue)
            End If

            If (theString.IndexOf("FillColorRgb_0/") >= 0) Then
                FillColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("FillColorRgb_1/") >= 0) Then
                FillColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("FillColorRgb_2/") >= 0) Then
                FillColorRgb(2) = Val(theValue)
            End If

            If (theString.IndexOf("BoundaryColorRgb_0/") >= 0) Then
                BoundaryColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("BoundaryColorRgb_1/") >= 0) Then
                BoundaryColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("BoundaryColorRgb_2/") >= 0) Then
                BoundaryColorRgb(2) = Val(theValue)
            End If

            If (theString.IndexOf("Text3DColorRgb_0/") >= 0) Then
                Text3DColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("Text3DColorRgb_1/") >= 0) Then
                Text3DColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("Text3DColorRgb_2/") >= 0) Then
                Text3DColorRgb(2) = Val(theValue)
            End If

            ' These five labels pass through Val before CInt, so a non-numeric value becomes 0
            ' instead of raising an exception. CInt then rounds a fraction to the nearest integer
            ' with halves going to even, so "14.5" gives 14.
            If (theString.IndexOf("TextColorLabel/") >= 0) Then
                TextColorLabel = CInt(Val(theValue))
            End If
            If (theString.IndexOf("CenLineColorLabel/") >= 0) Then
                CenLineColorLabel = CInt(Val(theValue))
            End If
            If (theString.IndexOf("FillColorLabel/") >= 0) Then
                FillColorLabel = CInt(Val(theValue))
            End If
            If (theString.IndexOf("BoundaryColorLabel/") >= 0) Then
                BoundaryColorLabel = CInt(Val(theValue))
            End If
            If (theString.IndexOf("Text3DColorLabel/") >= 0) Then
                Text3DColorLabel = CInt(Val(theValue))
            End If


            ' These three arrays receive no default above, so they change only when the file
            ' contains their keys.
            If (theString.IndexOf("TextOutSideColorRgb_0/") >= 0) Then
                TextOutSideColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("TextOutSideColorRgb_1/") >= 0) Then
                TextOutSideColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("TextOutSideColorRgb_2/") >= 0) Then
                TextOutSideColorRgb(2) = Val(theValue)
            End If

            If (theString.IndexOf("TextInsideColorRgb_0/") >= 0) Then
                TextInsideColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("TextInsideColorRgb_1/") >= 0) Then
                TextInsideColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("TextInsideColorRgb_2/") >= 0) Then
                TextInsideColorRgb(2) = Val(theValue)
            End If


            If (theString.IndexOf("TextOpenColorRgb_0/") >= 0) Then
                TextOpenColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("TextOpenColorRgb_1/") >= 0) Then
                TextOpenColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("TextOpenColorRgb_2/") >= 0) Then
                TextOpenColorRgb(2) = Val(theValue)
            End If

            If (theString.IndexOf("SinkHoleColorRgb_0/") >= 0) Then
                SinkHoleColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("SinkHoleColorRgb_1/") >= 0) Then
                SinkHoleColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("SinkHoleColorRgb_2/") >= 0) Then
                SinkHoleColorRgb(2) = Val(theValue)
            End If

            ' IndexOf is enough here because no other key contains "MHoleColorRgb".
            If (theString.IndexOf("MHoleColorRgb_0/") >= 0) Then
                MHoleColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("MHoleColorRgb_1/") >= 0) Then
                MHoleColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("MHoleColorRgb_2/") >= 0) Then
                MHoleColorRgb(2) = Val(theValue)
            End If

            ' HoleColorRgb uses StartsWith because its key text is contained in the SinkHole,
            ' MHole and VentHole keys. With IndexOf, a line such as "MHoleColorRgb_0/0.8" would
            ' also overwrite HoleColorRgb(0).
            If (theString.StartsWith("HoleColorRgb_0/") = True) Then
                HoleColorRgb(0) = Val(theValue)
            End If
            If (theString.StartsWith("HoleColorRgb_1/") = True) Then
                HoleColorRgb(1) = Val(theValue)
            End If
            If (theString.StartsWith("HoleColorRgb_2/") = True) Then
                HoleColorRgb(2) = Val(theValue)
            End If

            If (theString.IndexOf("VentHoleColorRgb_0/") >= 0) Then
                VentHoleColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("VentHoleColorRgb_1/") >= 0) Then
                VentHoleColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("VentHoleColorRgb_2/") >= 0) Then
                VentHoleColorRgb(2) = Val(theValue)
            End If
            If (theString.IndexOf("VentLineColorRgb_0/") >= 0) Then
                VentLineColorRgb(0) = Val(theValue)
            End If
            If (theString.IndexOf("VentLineColorRgb_1/") >= 0) Then
                VentLineColorRgb(1) = Val(theValue)
            End If
            If (theString.IndexOf("VentLineColorRgb_2/") >= 0) Then
                VentLineColorRgb(2) = Val(theValue)
            End If

            ' From here on, labels are converted by CInt straight from the text rather than
            ' through Val. A value that is not a number therefore raises an InvalidCastException
            ' out of this method instead of becoming 0.
            If (theString.IndexOf("OutSideColorLabel/") >= 0) Then
                OutSideColorLabel = CInt(theValue)
            End If
            If (theString.IndexOf("InsideColorLabel/") >= 0) Then
                InsideColorLabel = CInt(theValue)
            End If
            If (theString.IndexOf("OpenColorLabel/") >= 0) Then
                OpenColorLabel = CInt(theValue)
            End If
            If (theString.IndexOf("SinkHoleColorLabel/") >= 0) Then
                SinkHoleColorLabel = CInt(theValue)
            End If
            ' StartsWith again keeps the SinkHole, MHole and VentHole label lines from also
            ' setting HoleColorLabel, since each of them contains "HoleColorLabel/".
            If (theString.StartsWith("HoleColorLabel/") = True) Then
                HoleColorLabel = CInt(theValue)
            End If
            If (theString.IndexOf("MHoleColorLabel/") >= 0) Then
                MHoleColorLabel = CInt(theValue)
            End If

            If (theString.IndexOf("VentHoleColorLabel/") >= 0) Then
                VentHoleColorLabel = CInt(theValue)
            End If
            If (theString.IndexOf("VentLineColorLabel/") >= 0) Then
                VentLineColorLabel = CInt(theValue)
            End If
        End While
        Stream.Close()

    End Sub
    ''' <summary>
    ''' Gives the TheKnownColor palette built-in RGB fractions for entries 0 to 10, 12 to 14 and the
    ''' entry at TheTransMATRIX_BOUNDARY; no other entry is assigned here. ReadIniColorFile calls it
    ''' first, so entries that the file does not cover keep these values.
    ''' </summary>
    Private Sub SetDefaultColor()

        TheKnownColor(0).R = 0.2392157 '3D文字
        TheKnownColor(0).G = 0.372549
        TheKnownColor(0).B = 0.7921569

        TheKnownColor(1).R = 0.2 'vent hole
        TheKnownColor(1).G = 0.6
        TheKnownColor(1).B = 0.2

        TheKnownColor(2).R = 0.2 'sink hole
        TheKnownColor(2).G = 0.6784314
        TheKnownColor(2).B = 0.7176471

        TheKnownColor(3).R = 0.8 'M hole
        TheKnownColor(3).G = 0.1568627
        TheKnownColor(3).B = 0.1411765

        TheKnownColor(4).R = 0.7803922 'CenterLineColor
        TheKnownColor(4).G = 0.2784314
        TheKnownColor(4).B = 0.654902

        TheKnownColor(5).R = 0.7490196 'Boundary
        TheKnownColor(5).G = 0.6823529
        TheKnownColor(5).B = 0.1764706

        TheKnownColor(6).R = 0.8156863
        TheKnownColor(6).G = 0.8156863
        TheKnownColor(6).B = 0.8156863

        TheKnownColor(7).R = 0.368658 '文字
        TheKnownColor(7).G = 0.4745098
        TheKnownColor(7).B = 0.1262837

        TheKnownColor(8).R = 0.827451 '孔
        TheKnownColor(8).G = 0.5137255
        TheKnownColor(8).B = 0.5058824

        TheKnownColor(9).R = 0.5803922 'HOLE
        TheKnownColor(9).G = 0.345098
        TheKnownColor(9).B = 0.1372549

        TheKnownColor(10).R = 0.8039216 'HOLE
        TheKnownColor(10).G = 0.4588235
        TheKnownColor(10).B = 0.1921569

        ' This entry is addressed through TheTransMATRIX_BOUNDARY rather than a literal index, so
        ' its slot follows that value.
        TheKnownColor(TheTransMATRIX_BOUNDARY).R = 0.5529412 'Trans2MatrixBoundaryColor
        TheKnownColor(TheTransMATRIX_BOUNDARY).G = 0.2941176
        TheKnownColor(TheTransMATRIX_BOUNDARY).B = 0.8078431

        TheKnownColor(12).R = 0.5490196
        TheKnownColor(12).G = 0.0078431
        TheKnownColor(12).B = 0.0745098

        TheKnownColor(13).R = 0.6627451
        TheKnownColor(13).G = 0.8901961
        TheKnownColor(13).B = 0.0

        ' This is the same 0.40015 grey that ReadCostomColorFile uses as the default for
        ' FillColorRgb and for the hole and vent arrays.
        TheKnownColor(14).R = 0.40015
        TheKnownColor(14).G = 0.40015
        TheKnownColor(14).B = 0.40015

    End Sub
    ''' <summary>
    ''' Loads the TheKnownColor palette from a file of three consecutive lines per entry in R, G, B
    ''' order, which is the layout SaveIniColorFile writes.
    ''' </summary>
    Public Sub ReadIniColorFile(ByVal ThisFileName As String)
        Dim theString As String
        Dim theValue As String

        ' Resetting first means a short file replaces only the leading entries. A file with two
        ' triples changes entries 0 and 1 and leaves entry 2 onward at their defaults.
        SetDefaultColor()

        Dim Stream As IO.StreamReader = Nothing

        Stream = New IO.StreamReader(ThisFileName, System.Text.Encoding.Default)

        ' temp1 is the entry index and is incremented at the top of each pass, so the first triple
        ' goes to entry 0. The loop exits when the index would reach 16, so at most entries 0 to
        ' 15 are read even from a longer file.
        Dim temp1 As Integer = -1
        While (Stream.EndOfStream <> True)
            temp1 = temp1 + 1
            If temp1 >= 16 Then
                Exit While
            End If

            ' EndOfStream is tested only once per triple, so the file is expected to hold whole
            ' groups of three lines. The slash split accepts either a bare number or Key/number:
            ' "0.2" has no slash, IndexOf gives -1, Substring(0) keeps "0.2", and Val returns 0.2.
            theString = Stream.ReadLine
            theValue = theString.Substring(theString.IndexOf("/") + 1)
            TheKnownColor(temp1).R = Val(theValue)

            theString = Stream.ReadLine
            theValue = theString.Substring(theString.IndexOf("/") + 1)
            TheKnownColor(temp1).G = Val(theValue)

            theString = Stream.ReadLine
            theValue = theString.Substring(theString.IndexOf("/") + 1)
            TheKnownColor(temp1).B = Val(theValue)


        End While

        Stream.Close()

    End Sub

    ''' <summary>
    ''' Writes every setting that ReadCostomColorFile recognises as one Key/value line, and replaces
    ''' any existing file because append is False. RGB components use the invariant culture, so the
    ''' decimal separator is always a period, matching what Val expects on reading; labels are
    ''' integers and need no culture.
    ''' </summary>
    Public Sub SaveCostomColorFile(ByVal ThisFile As String)

        Dim Stream As IO.StreamWriter = Nothing
        Stream = New IO.StreamWriter(ThisFile, False, System.Text.Encoding.Default)

        ' Line order does not matter to the reader, which tests every key on every line.
        Stream.WriteLine("TextColorRgb_0/" + TextColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextColorRgb_1/" + TextColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextColorRgb_2/" + TextColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("CenLineColorRgb_0/" + CenLineColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("CenLineColorRgb_1/" + CenLineColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("CenLineColorRgb_2/" + CenLineColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("FillColorRgb_0/" + FillColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("FillColorRgb_1/" + FillColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("FillColorRgb_2/" + FillColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("BoundaryColorRgb_0/" + BoundaryColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("BoundaryColorRgb_1/" + BoundaryColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("BoundaryColorRgb_2/" + BoundaryColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("Text3DColorRgb_0/" + Text3DColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("Text3DColorRgb_1/" + Text3DColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("Text3DColorRgb_2/" + Text3DColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))

        ' Labels are written as plain integers, so both the Val-based and the CInt-based
        ' conversions in the reader accept them.
        Stream.WriteLine("TextColorLabel/" + TextColorLabel.ToString)
        Stream.WriteLine("CenLineColorLabel/" + CenLineColorLabel.ToString)
        Stream.WriteLine("FillColorLabel/" + FillColorLabel.ToString)
        Stream.WriteLine("BoundaryColorLabel/" + BoundaryColorLabel.ToString)
        Stream.WriteLine("Text3DColorLabel/" + Text3DColorLabel.ToString)

        Stream.WriteLine("TextOutSideColorRgb_0/" + TextOutSideColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextOutSideColorRgb_1/" + TextOutSideColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextOutSideColorRgb_2/" + TextOutSideColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))

        Stream.WriteLine("TextInsideColorRgb_0/" + TextInsideColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextInsideColorRgb_1/" + TextInsideColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextInsideColorRgb_2/" + TextInsideColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))

        Stream.WriteLine("TextOpenColorRgb_0/" + TextOpenColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextOpenColorRgb_1/" + TextOpenColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("TextOpenColorRgb_2/" + TextOpenColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))


        Stream.WriteLine("SinkHoleColorRgb_0/" + SinkHoleColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("SinkHoleColorRgb_1/" + SinkHoleColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("SinkHoleColorRgb_2/" + SinkHoleColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("HoleColorRgb_0/" + HoleColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("HoleColorRgb_1/" + HoleColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("HoleColorRgb_2/" + HoleColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("MHoleColorRgb_0/" + MHoleColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("MHoleColorRgb_1/" + MHoleColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("MHoleColorRgb_2/" + MHoleColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("VentHoleColorRgb_0/" + VentHoleColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("VentHoleColorRgb_1/" + VentHoleColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("VentHoleColorRgb_2/" + VentHoleColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("VentLineColorRgb_0/" + VentLineColorRgb(0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("VentLineColorRgb_1/" + VentLineColorRgb(1).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Stream.WriteLine("VentLineColorRgb_2/" + VentLineColorRgb(2).ToString(System.Globalization.CultureInfo.InvariantCulture))


        Stream.WriteLine("OutSideColorLabel/" + OutSideColorLabel.ToString)
        Stream.WriteLine("InsideColorLabel/" + InsideColorLabel.ToString)
        Stream.WriteLine("OpenColorLabel/" + OpenColorLabel.ToString)
        Stream.WriteLine("SinkHoleColorLabel/" + SinkHoleColorLabel.ToString)
        Stream.WriteLine("HoleColorLabel/" + HoleColorLabel.ToString)
        Stream.WriteLine("MHoleColorLabel/" + MHoleColorLabel.ToString)
        Stream.WriteLine("VentHoleColorLabel/" + VentHoleColorLabel.ToString)
        Stream.WriteLine("VentLineColorLabel/" + VentLineColorLabel.ToString)


        Stream.Close()
    End Sub
    ''' <summary>
    ''' Writes palette entries 0 to 15 as 48 lines of bare invariant-culture numbers in R, G, B
    ''' order with no key, and replaces any existing file. ReadIniColorFile reads the lines back in
    ''' the same order, since it treats a line without a slash as the value itself.
    ''' </summary>
    Public Sub SaveIniColorFile(ByRef ThisFileName As String)
        Dim Stream As IO.StreamWriter = Nothing
        Stream = New IO.StreamWriter(ThisFileName, False, System.Text.Encoding.Default)

        ' The upper bound of 15 matches the 16-entry cap in ReadIniColorFile, so each saved entry
        ' reads back to the same index.
        For i As Integer = 0 To 15
            Stream.WriteLine(TheKnownColor(i).R.ToString(System.Globalization.CultureInfo.InvariantCulture))
            Stream.WriteLine(TheKnownColor(i).G.ToString(System.Globalization.CultureInfo.InvariantCulture))
            Stream.WriteLine(TheKnownColor(i).B.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        Stream.Close()
    End Sub

    Public Sub MacroPlayBack(ByVal MacroFileName As String)
        Try
            ' A missing file is skipped without notice, and any exception raised during playback
            ' is passed on to the caller.
            If System.IO.File.Exists(MacroFileName) Then
                MacroPlayBackFromUserTool(MacroFileName)
            End If
        Catch ex As Exception
            ' A bare Throw rethrows the caught exception with its original stack trace, so the Try
            ' block adds no handling of its own.
            Throw
        End Try
    End Sub
End Module
