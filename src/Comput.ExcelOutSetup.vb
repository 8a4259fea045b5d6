' Keeps the settings for exporting 31 numbered output items to Excel, and saves and reloads them
' through a tilde-delimited text file. IniTheHzkExcelStruct fills the working item array with
' defaults, copies them into a second array, and rebuilds two collections keyed by index.
' SaveLastExcelSetup writes the item rows, then a dashed separator, then eight subtitle/attribute
' pairs and three title strings. ReadLastExcelSetup resets the defaults first, so a missing or
' short file leaves default values in every item slot it does not overwrite.
Option Compare Text
Imports NXOpen
Imports NXOpen.UF
Partial Module Comput


    ''' <summary>
    ''' Sets slots 0 to 30 with an index equal to the slot number, a short remark, a display name
    ''' and an output flag. Slots 15, 26 and 28 are placeholders whose output flag is False.
    ''' </summary>
    Public Sub IniTheHzkExcelStruct()

         With TheHzkOutToExcelItemStruct(0)
            .ItemIndex = 0
            .ItemRem = ""
            .ItemName = "活块名称"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(1)
            .ItemIndex = 1
            .ItemRem = "(Ra)"
            .ItemName = "中心半径"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(2)
            .ItemIndex = 2
            .ItemRem = "(Cd)"
            .ItemName = "中心弦长"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(3)
            .ItemIndex = 3
            .ItemRem = "(L)"
            .ItemName = "轮廓总长"
            .ItemOutID = True
        End With


        With TheHzkOutToExcelItemStruct(4)
            .ItemIndex = 4
            .ItemRem = "(W)"
            .ItemName = "活块宽度"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(5)
            .ItemIndex = 5
            .ItemRem = "cm2"
            .ItemName = "面积"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(6)
            .ItemIndex = 6
            .ItemRem = "/长度"
            .ItemName = "螺钉参数"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(7)
            .ItemIndex = 7
            .ItemRem = "(Rs1)"
            .ItemName = "内圆角"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(8)
            .ItemIndex = 8
            .ItemRem = "(Rs2)"
            .ItemName = "外圆角"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(9)
            .ItemIndex = 9
            .ItemRem = "(Hn)"
            .ItemName = "内圈厚度"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(10)
            .ItemIndex = 10
            .ItemRem = "(Hw)"
            .ItemName = "外圈厚度"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(11)
            .ItemIndex = 11
            .ItemRem = "(B)"
            .ItemName = "配合面宽"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(12)
            .ItemIndex = 12
            .ItemRem = "(H)"
            .ItemName = "中间厚度"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(13)
            .ItemIndex = 13
            .ItemRem = "(L4)"
            .ItemName = "攻丝深度"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(14)
            .ItemIndex = 14
            .ItemRem = "(D)"
            .ItemName = "螺孔间距"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(15)
            .ItemIndex = 15
            .ItemRem = ""
            .ItemName = "(暂不使用)"
            .ItemOutID = False
        End With

        With TheHzkOutToExcelItemStruct(16)
            .ItemIndex = 16
            .ItemRem = ""
            .ItemName = "活块数量"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(17)
            .ItemIndex = 17
            .ItemRem = "(有/无)"
            .ItemName = "排气槽"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(18)
            .ItemIndex = 18
            .ItemRem = ""
            .ItemName = "上下模"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(19)
            .ItemIndex = 19
            .ItemRem = "(有/无)"
            .ItemName = "边框"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(20)
            .ItemIndex = 20
            .ItemRem = ""
            .ItemName = "形状"
            .ItemOutID = True
        End With


        With TheHzkOutToExcelItemStruct(21)
            .ItemIndex = 21
            .ItemRem = "(Dt)"
            .ItemName = "通孔直径"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(22)
            .ItemIndex = 22
            .ItemRem = "(S)"
            .ItemName = "沉孔直径"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(23)
            .ItemIndex = 23
            .ItemRem = ""
            .ItemName = "顶出孔数量"
            .ItemOutID = True
        End With


        With TheHzkOutToExcelItemStruct(24)
            .ItemIndex = 24
            .ItemRem = "(L3)"
            .ItemName = "螺纹底孔深"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(25)
            .ItemIndex = 25
            .ItemRem = "(L2)"
            .ItemName = "沉孔深度"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(26)
            .ItemIndex = 26
            .ItemRem = ""
            .ItemName = "(暂不使用)"
            .ItemOutID = False
        End With

        With TheHzkOutToExcelItemStruct(27)
            .ItemIndex = 27
            .ItemRem = "(t)"
            .ItemName = "避空数值"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(28)
            .ItemIndex = 28
            .ItemRem = ""
            .ItemName = "(暂不使用)"
            .ItemOutID = False
        End With

        With TheHzkOutToExcelItemStruct(29)
            .ItemIndex = 29
            .ItemRem = "(L1)"
            .ItemName = "通孔长度"
            .ItemOutID = True
        End With

        With TheHzkOutToExcelItemStruct(30)
            .ItemIndex = 30
            .ItemRem = "(Pr)"
            .ItemName = "周长"
            .ItemOutID = True
        End With

        ' The collections are cleared before adding because Collection.Add throws on a key that
        ' already exists. ReadLastExcelSetup calls this routine on every load, so a second call
        ' would fail without the clear.
        TheHzkOutToExcelItemNameCollect.Clear()
        TheHzkOutToExcelItemRemCollect.Clear()
        ' Copies the fields one by one into TheIniHzkOutToExcelItemStruct, so that array keeps the
        ' defaults after ReadLastExcelSetup overwrites the working array. The collections use the
        ' slot number as a string key; for example, key "5" gives the name "面积" and the remark
        ' "cm2".
        For i = 0 To 30
            TheIniHzkOutToExcelItemStruct(i).ItemIndex = TheHzkOutToExcelItemStruct(i).ItemIndex
            TheIniHzkOutToExcelItemStruct(i).ItemName = TheHzkOutToExcelItemStruct(i).ItemName
            TheIniHzkOutToExcelItemStruct(i).ItemOutID = TheHzkOutToExcelItemStruct(i).ItemOutID
            TheIniHzkOutToExcelItemStruct(i).ItemRem = TheHzkOutToExcelItemStruct(i).ItemRem
            TheHzkOutToExcelItemNameCollect.Add(TheHzkOutToExcelItemStruct(i).ItemName, CStr(i))
            TheHzkOutToExcelItemRemCollect.Add(TheHzkOutToExcelItemStruct(i).ItemRem, CStr(i))
        Next

    End Sub


    ''' <summary>
    ''' Overwrites the file (append is False) in the system default ANSI code page, which
    ''' ReadLastExcelSetup also uses. Item 5 is written as "05~True~面积~cm2".
    ''' </summary>
    Public Sub SaveLastExcelSetup(ByVal ThisExcelOutFile As String)

        Dim objStreamWriter As System.IO.StreamWriter

        objStreamWriter = New System.IO.StreamWriter(ThisExcelOutFile, False, System.Text.Encoding.Default)

        Try

            For i = 0 To 30
                ' Format "00" pads the index to two digits, so 5 becomes "05". Boolean.ToString
                ' writes "True" or "False", which the reader matches after lowercasing. A "~"
                ' inside a name or remark would shift the fields when the line is split.
                objStreamWriter.WriteLine(Format((TheHzkOutToExcelItemStruct(i).ItemIndex), "00") & "~" & TheHzkOutToExcelItemStruct(i).ItemOutID.ToString & _
                                                    "~" & TheHzkOutToExcelItemStruct(i).ItemName & "~" & TheHzkOutToExcelItemStruct(i).ItemRem)
            Next i

            ' The reader ends the item section at the first line containing sixteen dashes, so
            ' this separator must stay between the items and the subtitle block.
            objStreamWriter.WriteLine("---------------------------------------下面是标题栏部分")

            objStreamWriter.WriteLine("SubTitleStart")
            For i = 0 To 7
                ' Empty entries are written as "/" and the reader turns "/" back into an empty
                ' string. This also changes the in-memory arrays, so they hold "/" after a save.
                If TheOutToExcelItemSubTitle(i) = "" Then
                    TheOutToExcelItemSubTitle(i) = "/"
                End If
                If TheOutToExcelItemSubAttrib(i) = "" Then
                    TheOutToExcelItemSubAttrib(i) = "/"
                End If
                objStreamWriter.WriteLine(TheOutToExcelItemSubTitle(i) & "~" & TheOutToExcelItemSubAttrib(i))
            Next i
            objStreamWriter.WriteLine("SubTitleEnd")

            ' Each title is written as its variable name plus "/" and then the value. The reader
            ' finds the line by that prefix.
            objStreamWriter.WriteLine("TheOutToExcelItemHzkTitle/" & TheOutToExcelItemHzkTitle)
            objStreamWriter.WriteLine("TheOutToExcelItemDalbezoTitle/" & TheOutToExcelItemDalbezoTitle)
            objStreamWriter.WriteLine("TheOutToExcelItemHzkCompanyName/" & TheOutToExcelItemHzkCompanyName)

        Finally
            If Not objStreamWriter Is Nothing Then
                objStreamWriter.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Expects the layout that SaveLastExcelSetup writes. If the file does not exist, only the
    ''' defaults are restored, and the subtitles and titles keep their current values.
    ''' </summary>
    Public Sub ReadLastExcelSetup(ByVal ThisExcelOutFile As String)

        Dim objStreamReader As System.IO.StreamReader = Nothing
        Dim TextLine As String     '文本行
        Dim subreslt() As String
        Dim reccount As Integer = -1

        Call IniTheHzkExcelStruct()

        If My.Computer.FileSystem.FileExists(ThisExcelOutFile) Then
            objStreamReader = New System.IO.StreamReader(ThisExcelOutFile, System.Text.Encoding.Default)

            While Not objStreamReader.EndOfStream

                TextLine = objStreamReader.ReadLine()
                ' Ends the first pass at the separator. The second loop below then continues
                ' reading from the line after it.
                If TextLine.Contains("----------------") Then
                    Exit While
                End If
                ' Lines without "~" are skipped. Each line with "~" must have at least four
                ' fields, and it fills the next slot in file order, whatever index it carries.
                If TextLine.Contains("~") Then
                    subreslt = TextLine.Split("~"c)
                    reccount += 1
                    ' Val reads leading digits, so "05" gives 5. The index from the file, not the
                    ' slot position, is what the forced-False checks below test.
                    TheHzkOutToExcelItemStruct(reccount).ItemIndex = CInt(Val(subreslt(0)))
                    ' Any second field containing "true" in any case enables output. Anything
                    ' else, such as "False", disables it.
                    TheHzkOutToExcelItemStruct(reccount).ItemOutID = subreslt(1).ToLower.Contains("true")
                    TheHzkOutToExcelItemStruct(reccount).ItemName = subreslt(2)
                    TheHzkOutToExcelItemStruct(reccount).ItemRem = subreslt(3)

                    '下面的永远不输出，
                    If TheHzkOutToExcelItemStruct(reccount).ItemIndex = 15 Then
                        TheHzkOutToExcelItemStruct(reccount).ItemOutID = False
                    End If
                    If TheHzkOutToExcelItemStruct(reccount).ItemIndex = 26 Then
                        TheHzkOutToExcelItemStruct(reccount).ItemOutID = False
                    End If
                    If TheHzkOutToExcelItemStruct(reccount).ItemIndex = 28 Then
                        TheHzkOutToExcelItemStruct(reccount).ItemOutID = False
                    End If

                End If
            End While

            ' Resets the counter so subtitle pairs fill slots 0 to 7 from the start.
            reccount = -1
            While Not objStreamReader.EndOfStream
                TextLine = objStreamReader.ReadLine()
                If TextLine.StartsWith("SubTitleStart") Then
                    ' Reads pairs until "SubTitleEnd". When a ninth pair is reached, the loop
                    ' exits before storing it, and the outer loop goes on scanning from the
                    ' following line.
                    While Not TextLine.StartsWith("SubTitleEnd")
                        TextLine = objStreamReader.ReadLine()
                        If TextLine.StartsWith("SubTitleEnd") Then Exit While
                        ' A pair line needs a "~" to give two fields. A "/" in either field is
                        ' turned back into an empty string, which undoes the substitution made
                        ' when saving.
                        subreslt = TextLine.Split("~"c)
                        reccount += 1
                        If reccount > 7 Then Exit While
                        TheOutToExcelItemSubTitle(reccount) = subreslt(0)
                        If TheOutToExcelItemSubTitle(reccount) = "/" Then
                            TheOutToExcelItemSubTitle(reccount) = ""
                        End If
                        TheOutToExcelItemSubAttrib(reccount) = subreslt(1)
                        If TheOutToExcelItemSubAttrib(reccount) = "/" Then
                            TheOutToExcelItemSubAttrib(reccount) = ""
                        End If

                    End While
                End If

                ' When the subtitle block ends normally, TextLine holds "SubTitleEnd", so none of
                ' the prefix checks match on that pass. Replace removes every occurrence of the
                ' prefix, not just the leading one.
                If TextLine.StartsWith("TheOutToExcelItemHzkTitle/") Then
                    TheOutToExcelItemHzkTitle = TextLine.Replace("TheOutToExcelItemHzkTitle/", "")
                End If
                If TextLine.StartsWith("TheOutToExcelItemDalbezoTitle/") Then
                    TheOutToExcelItemDalbezoTitle = TextLine.Replace("TheOutToExcelItemDalbezoTitle/", "")
                End If
                If TextLine.StartsWith("TheOutToExcelItemHzkCompanyName/") Then
                    TheOutToExcelItemHzkCompanyName = TextLine.Replace("TheOutToExcelItemHzkCompanyName/", "")
                End If
            End While

            ' The reader is closed only on this path, where the file existed and both passes ran
            ' to the end of the stream.
            objStreamReader.Close()

        End If


    End Sub

End Module
